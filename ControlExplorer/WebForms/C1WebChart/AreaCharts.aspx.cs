/*
 * Loads quarterly category sales from XML, binds them to the chart, and lets each public variant
 * method change how the first chart group draws the series. Every variant goes through
 * ConfigureChart, which sets all three of Use3D, Stacked and Is100Percent on Group0, so applying
 * one variant fully replaces the flags left by another.
 */
using System;
using System.Linq;
using System.Web;
using System.Web.UI;
using System.Web.UI.WebControls;
using System.Data;
using System.ComponentModel;
using C1.Web.C1WebChart;
using C1.Win.C1Chart;

[C1Description("Area charts draw each series as connected points of data, filled below the points. Each series is drawn \"on top\" of the preceding series, and can be drawn independently or stacked.")]
public partial class WebForms_C1WebChart_AreaCharts : C1WebPage
{
    protected C1.Web.C1WebChart.C1WebChart C1WebChart1;

    protected void Page_Load(object sender, EventArgs e)
    {
        // load the chart's data
        DataSet ds = new DataSet();
        // MapPath turns the application-relative path into a physical path; the data is reread on
        // every request because nothing checks for postbacks.
        ds.ReadXml(Page.MapPath("~/App_Data/CategorySalesByQuarter.xml"));
        C1WebChart1.DataSource = ds.Tables[0];
        C1WebChart1.DataBind();

        // rotate annotations so they fit
        C1WebChart1.ChartArea.AxisX.AnnotationRotation = -30;
    }


    void ConfigureChart(bool threed, bool stacked, bool hundred)
    {
        // The C1WebChart Control inherits some properties from the C1Chart control,
        // including a ChartGroups collection.
        ChartGroup group = C1WebChart1.ChartGroups.Group0;

        // Apply the threed, stacked, and hundred parameter values to the group.
        group.Use3D = threed;
        group.Stacked = stacked;
        // Only the variants that also pass stacked as true pass hundred as true.
        group.Is100Percent = hundred;
    }

    [DisplayName("Stacked")]
    public void Stacked()
    {
        this.ConfigureChart(false, true, false);
    }

    [DisplayName("Stacked 100%")]
    public void Hundred()
    {
        this.ConfigureChart(false, true, true);
    }

    [DisplayName("3D")]
    public void Threed()
    {
        ConfigureChart(true, false, false);
    }

    [DisplayName("3D Stacked")]
    public void ThreedStacked()
    {
        ConfigureChart(true, true, false);
    }

    [DisplayName("3D Stacked 100%")]
    public void ThreedHundred()
    {
        ConfigureChart(true, true, true);
    }
}
