// The control of OnDemand.aspx that its code uses; compiled with the page into the site assembly.
public partial class WebForms_C1WebReport_OnDemand
{
    protected C1.Web.C1WebReport.C1WebReport C1WebReport1;
}
