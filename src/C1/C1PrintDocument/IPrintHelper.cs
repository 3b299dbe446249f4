/*
 * Declares a print helper's page range, page and printer settings, scaling and rotation switches
 * and progress-dialog option. It also exposes its PrintDocument, a Print call and the current page
 * number.
 */
using C1.C1PrintDocument.DocEngine;
using System.Drawing.Printing;

using System.Windows.Forms;


namespace C1.C1PrintDocument
{
    public interface IPrintHelper
    {
        bool ShrinkOversizedPages { get; set; }
        bool ExpandSmallPages { get; set; }
        bool AutoRotatePages { get; set; }
        PrintPageRange PageRange { get; set; }
        PageSettings DefaultPageSettings { get; set; }
        PrinterSettings PrinterSettings { get; set; }
        string DocumentName { get; set; }
        bool ShowProgressDialog { get; set; }
        PrintDocument PrintDocument { get; }

        void Print();
        int CurrPageNo { get; }
    }
}
