/*
 * Defines the callback delegate types a print helper can be built from; the class holds no state.
 */
using System.Drawing;
using System.Drawing.Printing;

namespace C1.C1PrintDocument
{
    public class PrintHelperBase
    {
        public delegate Image GetPageImage(int pageNumber);
        public delegate int GetMaxPageNo();
        public delegate string GetDocumentName();

        public PrintHelperBase()
		{
		}
	}
}
