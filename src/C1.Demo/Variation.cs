/*
 * Wraps a reflected member as a demo variation: its attributes supply a display name, description
 * and instructions at construction, with the member name and empty strings as fallbacks, and
 * Invoke later calls the member by name on a target object.
 */
using System;
using System.Reflection;

namespace C1.Demo
{
	public class Variation
	{
		private string _name;
		private string _disp;
		private string _desc;
		private string _inst;
		/// <summary>
		/// Set once an InstructionsAttribute is found, even with empty text, so InheritInstructions
		/// then returns an empty string instead of the form's instructions.
		/// </summary>
		private bool _hasinst = false;

		public Variation(MemberInfo mi)
		{
			System.Diagnostics.Debug.Assert(mi != null);
			_name = mi.Name;
			_disp = _name;
			_desc = "";
			_inst = "";

			// DisplayName
			object[] lst = mi.GetCustomAttributes(typeof(System.ComponentModel.DisplayNameAttribute), false);
			if (lst.Length > 0)
			{
				System.ComponentModel.DisplayNameAttribute dp = lst[0] as System.ComponentModel.DisplayNameAttribute;
				// An empty DisplayName keeps the member name as the display text.
				if (dp.DisplayName.Length > 0) _disp = dp.DisplayName;
			}

			// Description
			// InstructionsAttribute derives from DescriptionAttribute, so it is left out here.
			lst = Array.FindAll(mi.GetCustomAttributes(typeof(System.ComponentModel.DescriptionAttribute), false), a => !(a is InstructionsAttribute));
			if (lst.Length > 0)
			{
				System.ComponentModel.DescriptionAttribute dp = lst[0] as System.ComponentModel.DescriptionAttribute;
				if (dp.Description.Length > 0) _desc = dp.Description;
			}

			// Instructions
			lst = mi.GetCustomAttributes(typeof(InstructionsAttribute), false);
			if (lst.Length > 0)
			{
				InstructionsAttribute dp = lst[0] as InstructionsAttribute;
				if (dp.Description.Length > 0) _inst = dp.Description;
				_hasinst = true;
			}
		}

		public string Name
		{
			get { return _name; }
		}

		public string DisplayName
		{
			get { return _disp; }
		}

		public string Description
		{
			get { return _desc; }
		}

		public string Instructions
		{
			get { return _inst; }
		}

		public string InheritInstructions(C1DemoForm d)
		{
			return (_hasinst) ? _inst : d.DemoInstructions;
		}

        public void Invoke(object o)
        {
            Type t = o.GetType();
            // Calls a method named _name with no arguments on o's runtime type; o must not be
            // null.
            t.InvokeMember(_name, BindingFlags.InvokeMethod, null, o, null);
        }
    }
}
