/*
 * Groups source-tree enumerations as nested types of Names, which has no other members. They are
 * therefore referenced as Names.X, as in ICommonAgent.GetStringFormat.
 */
using System;
using System.ComponentModel;
using System.Windows.Forms;
using System.ComponentModel.Design.Serialization;
using System.CodeDom;
using System.CodeDom.Compiler;

using Microsoft.CSharp;
using Spr = System.ComponentModel.PropertyTabAttribute;

namespace C1.C1PrintDocument.DocEngine.Src
{
    [System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)]
    public class Names

	{
		#region // -------------- Enum stuff ------------------
		
        /// <summary>
        /// PageBreak, StackDirection, StackStrategy, RefSource and RefDim each start with none, so
        /// their zero value means none.
        /// </summary>
        public enum PageBreak
		{
			none,
			normal,
			extended
		}

		public enum StackDirection
		{
			none,
			ttb,
			btt,
			ltr,
			rtl
		}

		public enum StackStrategy	// "Display"
		{
			none,
			block,
			inline
		}

		public enum HorzTextAlignment
		{
			left,
			center,
			right,
			justify
		}

		public enum VertTextAlignment
		{
			top,
			center,
			bottom,
			justify
		}

		/// <summary>
		/// Horizontal and vertical positions plus stretch share one enum, so a single value cannot
		/// name both axes.
		/// </summary>
		public enum ImageAlignment
		{
			left,
			top,
			center,
			right,
			bottom,
			stretch
		}

		// ----------------------------------------

		public enum RefSource
		{
			none,
			parent,
			prev,
			next,
			self,
			name,
			id,
			up,
			page,       // measure current page extent...
			refParent,  // derived from nested table where row and col is "derived" from page itself!
			refOther    // reference any other page element by name
		}

		public enum RefDim
		{
			none,
			left,
			top,
			right,
			bottom,
			width,
			height
		}
		#endregion
	}

}
