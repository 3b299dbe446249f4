/*
 * Three public methods, each labelled with a DisplayName, reconfigure C1WebSplitter1's panel
 * minimum sizes or its resize mode, while Page_Load does no setup.
 */
using System;
using System.Web;
using System.Web.UI;
using System.Web.UI.WebControls;
using System.Web.UI.WebControls.WebParts;
using System.Web.UI.HtmlControls;
using System.ComponentModel;
using C1.Web.C1WebSplitter;

public partial class WebForms_C1WebSplitter_Horizontal : C1WebPage
{
    protected void Page_Load(object sender, EventArgs e)
    {
    }

    [DisplayName("Minimum Size")]
    public void MinimumSize()
    {
        // Each panel gets its own floor, 90 for Panel1 and 120 for Panel2.
        C1WebSplitter1.Panel1.MinSize = 90;
        C1WebSplitter1.Panel2.MinSize = 120;
    }

    [DisplayName("Incremental Resizing")]
    public void IncrementalResizing()
    {
        // A later call to ContinuousResizing switches the mode but leaves this Increment of 30
        // set.
        C1WebSplitter1.Increment = 30;
        C1WebSplitter1.ResizeMode = ResizeMode.Incremental;
    }

    [DisplayName("Continuous Resizing")]
    public void ContinuousResizing()
    {
        C1WebSplitter1.ResizeMode = ResizeMode.Continuous;
    }
}
