public partial class WebForms_C1WebReport_OnDemand : C1WebPage
{
    /// <summary>
    /// Direct cast, so an InvalidCastException is thrown if the request's profile is of another
    /// type.
    /// </summary>
    protected global::System.Web.Profile.DefaultProfile Profile {
        get {
            return ((global::System.Web.Profile.DefaultProfile)(this.Context.Profile));
        }
    }

    protected global::System.Web.HttpApplication ApplicationInstance {
        get {
            return this.Context.ApplicationInstance;
        }
    }

    /// <summary>
    /// Hides the base Master property so callers get the MasterPage type without casting.
    /// </summary>
    public new global::MasterPage Master {
        get {
            return ((global::MasterPage)(base.Master));
        }
    }
    
    protected void Page_Load(object sender, System.EventArgs e)
    {
        // Reads the root web.config on every page load.
        System.Configuration.Configuration cfg = 
            System.Web.Configuration.WebConfigurationManager.OpenWebConfiguration("~"); 

        // If no entry has this name, connString is null.
        System.Configuration.ConnectionStringSettings connString =
            cfg.ConnectionStrings.ConnectionStrings["WebGridDemoConnectionString"];

        // Maps the layout file beside this page to a physical path.
        C1WebReport1.ReportSource.FileName = this.Page.MapPath("OnDemand.xml");
        C1WebReport1.Report.DataSource.ConnectionString = connString.ConnectionString;
    }
}
