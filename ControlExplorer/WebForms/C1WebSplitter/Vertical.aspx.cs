/*
 * Three public methods, each labelled with a DisplayName, reconfigure C1WebSplitter1's panel
 * minimum sizes or its resize mode, while Page_Load does no setup.
 */
using System;
using System.Web;
using System.Web.Security;
using System.Web.UI;
using System.Web.UI.WebControls;
using System.Web.UI.WebControls.WebParts;
using System.Web.UI.HtmlControls;
using System.ComponentModel;
using C1.Web.C1WebSplitter;

public partial class WebForms_C1WebSplitter_Vertical : C1WebPage
{
    protected void Page_Load(object sender, EventArgs e)
    {

    }

    [DisplayName("Minimum Size") ]
    public void MinimumSize()
    {
        // Panel2's floor of 300 is larger than Panel1's floor of 120.
        C1WebSplitter1.Panel1.MinSize = 120;
        C1WebSplitter1.Panel2.MinSize = 300;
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
