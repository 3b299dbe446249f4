/*
 * Code-behind for a page derived from C1WebPage whose Page_Load handler runs no code.
 */
using System;
using System.Web.UI;
using System.Web.UI.WebControls;
using System.Web.UI.WebControls.WebParts;
using System.Web.UI.HtmlControls;
using C1.Web.C1WebSplitter;

public partial class WebForms_C1WebSplitter_HorizontalCollapse : C1WebPage
{
    protected void Page_Load(object sender, EventArgs e)
    {
    }
}
