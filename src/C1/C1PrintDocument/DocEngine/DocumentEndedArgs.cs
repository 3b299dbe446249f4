using System;
using System.ComponentModel;

namespace C1.C1PrintDocument.DocEngine
{
	/// <summary>
	/// Encapsulates the arguments passed to the <see cref="DocumentEnded"/> event.
	/// </summary>
	/// <remarks>
	/// Document engine users will only use these classes. You can ignore
	/// the rest of the namespace.
	/// </remarks>
	[EditorBrowsable(EditorBrowsableState.Advanced)]
	public class DocumentEndedArgs : EventArgs
	{
	}
}
