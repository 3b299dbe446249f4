using System;
using System.Collections;
using System.ComponentModel;
using C1.C1PrintDocument.DocEngine.Render;

namespace C1.C1PrintDocument.DocEngine
{
	/// <summary>
	/// Encapsulates the arguments passed to the <see cref="PageAdded"/> event.
	/// </summary>
	/// <remarks>
	/// Document engine users will only use these classes. You can ignore
	/// the rest of the namespace.
	/// </remarks>
	[EditorBrowsable(EditorBrowsableState.Advanced)]
	public class PageAddedArgs : EventArgs
	{
		/// <summary>
		/// The page that was added.
		/// </summary>
		public IPage		RenderPage;

		/// <summary>
		/// Indicates whether the contents of the page can change in the future.
		/// </summary>
		public bool			PageCanChangeLater;
	}

	/// <summary>
	/// Encapsulates the arguments passed to the <see cref="PageChanged"/> event.
	/// </summary>
	/// <remarks>
	/// Document engine users will only use these classes. You can ignore
	/// the rest of the namespace.
	/// </remarks>
	[EditorBrowsable(EditorBrowsableState.Advanced)]
	public class PageChangedArgs : PageAddedArgs
	{
		/// <summary>
		/// The page number of the page that was changed.
		/// </summary>
		public int				PageNo;

		/// <summary>
		/// Indicates whether the changed page looks like the previous version of the page.
		/// </summary>
		public bool				SimilarPage;

		/// <summary>
		///sequence of Drawels that were changed;
		/// </summary>
		public IEnumerable		ChangedDrawels;
	}

	/// <summary>
	/// Encapsulates the arguments passed to the <see cref="PageRemoved"/> event.
	/// </summary>
	/// <remarks>
	/// Document engine users will only use these classes. You can ignore
	/// the rest of the namespace.
	/// </remarks>
	[EditorBrowsable(EditorBrowsableState.Advanced)]
	public class PageRemovedArgs
	{
		/// <summary>
		/// The page number of the page that was lost.
		/// </summary>
		public int				PageNo;
	}

	/// <summary>
	/// Encapsulates the arguments passed to the <see cref="PageInserted"/> event.
	/// </summary>
	/// <remarks>
	/// Document engine users will only use these classes. You can ignore
	/// the rest of the namespace.
	/// </remarks>
	[EditorBrowsable(EditorBrowsableState.Advanced)]
	public class PageInsertedArgs : PageAddedArgs
	{
		/// <summary>
		/// The page number of the page that was inserted.
		/// </summary>
		public int				PageNo;
	}
}
