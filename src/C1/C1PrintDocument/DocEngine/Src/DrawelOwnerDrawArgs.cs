namespace C1.C1PrintDocument.DocEngine.Src {
	using System;
	using System.ComponentModel;
	using System.Drawing;

	/// <summary>
	/// Contains event data provided for drawel owner draw event.
	/// </summary>
	[EditorBrowsable(EditorBrowsableState.Advanced)]
	public class DrawelOwnerDrawArgs : System.EventArgs {
		public Graphics Graphics;
		/// <summary>
		/// Defaults mark values that are not filled in: an empty rectangle and -1 page numbers.
		/// </summary>
		public RectangleF Rect = RectangleF.Empty;
		public int PageNo = -1;
		public int TotalPages = -1;

		public DrawelOwnerDrawArgs() {}
	}
}
