/*
 * Declares two exceptions for the document engine: a parameterless general one, and one built from
 * an IDrawel that is passed on to SrcDrawelException.
 */
namespace C1.C1PrintDocument.DocEngine {
	using System;
    using System.Drawing.Imaging;
	using System.Drawing.Drawing2D;
	using System.Drawing.Text;
	using System.Windows.Forms;


	using C1.C1PrintDocument;
	using C1.C1PrintDocument.DocEngine.Src;
	using C1.C1PrintDocument.Html.Src;

	public class DocEngineException : Exception {
		public DocEngineException() : base() {}
	}
	public class CannotResolveDrawelException : SrcDrawelException {
        public CannotResolveDrawelException(IDrawel drawel) : base(drawel) {}
	}
}
