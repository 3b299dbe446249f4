/*
 * Holds what a tree node refers to: a demo type together with either a variation or a URL. Values
 * are fixed at construction and exposed read-only.
 */
using System;
using C1.Demo;

namespace PritaDex
{
    public class DemoTag
    {
        private System.Type _type;
        private Variation _var;
		private string _url;

		/// <summary>
		/// A type-only tag has a null variation and an empty URL.
		/// </summary>
		public DemoTag(System.Type t)
        {
            _type = t;
            _var = null;
			_url = "";
        }

		public DemoTag(System.Type t, string url)
		{
			_type = t;
			_var = null;
			_url = url;
		}
        /// <summary>
        /// A variation tag has no URL, so Url returns an empty string.
        /// </summary>
        public DemoTag(System.Type t, Variation v)
        {
            _type = t;
            _var = v;
			_url = "";
        }

        public System.Type Type { get { return _type; } }
        public Variation Variation { get { return _var; } }
		public string Url { get { return _url; } }
    }
}
