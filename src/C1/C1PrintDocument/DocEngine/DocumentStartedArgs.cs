using System;
using System.ComponentModel;
using C1.C1PrintDocument.DocEngine.Render;

namespace C1.C1PrintDocument.DocEngine
{
	/// <summary>
	/// Encapsulates the arguments passed to the <see cref="DocumentStarted"/> event.
	/// </summary>
	/// <remarks>
	/// Document engine users will only use these classes. You can ignore
	/// the rest of the namespace.
	/// </remarks>
	[EditorBrowsable(EditorBrowsableState.Advanced)]
	public class DocumentStartedArgs : EventArgs
	{
		/// <summary>
		/// Indicates the document started operation that occurred.
		/// </summary>
		public DocumentStartedOpEnum	DocumentStartedOp;

		/// <summary>
		/// Gets the name of the document. Depends on the document started operation value.
		/// </summary>
		public string					DocumentName;
	}
}
