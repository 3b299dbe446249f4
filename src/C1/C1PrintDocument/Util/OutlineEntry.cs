using System.Drawing;

namespace C1.C1PrintDocument.Util
{
	/// <summary>
	/// Used to define outlines for a document.
	/// </summary>
	public class OutlineEntry
	{
		/// <summary>
		/// Desired hierarchical structure of the document outline. Top level outline items
		/// are defined with Level 0, sub-outline items within the top level are defined with
		/// Level 1, and so forth.
		/// </summary>
		public int Level;

		/// <summary>
		/// Locates the outline entry in its correct place in the hierarchical structure of
		/// the document outline.
		/// </summary>
		public string Text;

		/// <summary>
		/// Desired page number for the outline.
		/// </summary>
		public int PageNo;

		/// <summary>
		/// Absolute location on the page of the outline.
		/// </summary>
		public RectangleF PageArea;

		/// <summary>
		/// Used with the OutlineEntry class to define outlines for a document.
		/// </summary>
		public OutlineEntry()
			: this(0, string.Empty, 0, RectangleF.Empty)
		{
		}

		/// <summary>
		/// Used with the OutlineEntry class to define outlines for a document.
		/// </summary>
		/// <param name="level">Hierarchical structure of the document outline.</param>
		/// <param name="text">Text to display in the document outline.</param>
		/// <param name="pageNo">Page number to return to when the user clicks the
		/// outline entry.</param>
		public OutlineEntry(int level, string text, int pageNo)
			: this(level, text, pageNo, RectangleF.Empty)
		{
		}

		/// <summary>
		/// Used with the OutlineEntry class to define outlines for a document.
		/// </summary>
		/// <param name="level">Hierarchical structure of the document outline.</param>
		/// <param name="text">Text to display in the document outline.</param>
		/// <param name="pageNo">Page number to return to when the user clicks the
		/// outline entry.</param>
		/// <param name="pageArea">Absolute location on the page of the outline.</param>
		public OutlineEntry(int level, string text, int pageNo, RectangleF pageArea)
		{
			// All four values are stored as given, with no range check on level or page number.
			this.Level = level;
			this.Text = text;
			this.PageNo = pageNo;
			this.PageArea = pageArea;
		}
	}
}
