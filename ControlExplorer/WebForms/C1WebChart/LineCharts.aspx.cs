using System;
using System.Linq;
using System.Web;
using System.Web.UI;
using System.Web.UI.WebControls;
using System.Data;
using System.Drawing;
using System.ComponentModel;
using C1.Web.C1WebChart;
using C1.Win.C1Chart;

[C1Description("Line and XY-Plot charts draw each series as connected points of data. By customizing line and symbol styles for each series, the connecting lines can be removed to emphasize the data values themselves, or the points can be removed to emphasize the relationship between points. Data series can be drawn independently or stacked.")]
public partial class WebForms_C1WebChart_LineCharts : C1WebPage
{
    protected C1.Web.C1WebChart.C1WebChart C1WebChart1;

    protected void Page_Load(object sender, EventArgs e)
    {
        // load the chart's data
        DataSet ds = new DataSet();
        ds.ReadXml(Page.MapPath("~/App_Data/CategorySalesByQuarter.xml"));
        C1WebChart1.DataSource = ds.Tables[0];
        // Page_Load runs on every request, so the data is rebound each time. Only the first table
        // of the file is charted.
        C1WebChart1.DataBind();

        // rotate annotations so they fit
        C1WebChart1.ChartArea.AxisX.AnnotationRotation = -30;
    }

    /// <summary>
    /// The fit type goes to each series instead of the group, so every series in the list gets the
    /// same curve type.
    /// </summary>
    void ConfigureChart(bool threed, bool stacked, C1.Win.C1Chart.FitTypeEnum fit)
    {
        // The C1WebChart Control inherits some properties from the C1Chart control,
        // including a ChartGroups collection.
        ChartGroup group = C1WebChart1.ChartGroups.Group0;

        // Apply the threed and stacked parameter values to the ChartGroup.
        group.Use3D = threed;
        group.Stacked = stacked;

        // The inherited ChartGroup.ChartData.SeriesList collection contains the series
        // that C1WebChart will display.
        ChartDataSeriesCollection seriesList = group.ChartData.SeriesList;
        foreach (ChartDataSeries series in seriesList)
        {
            // Apply the fit parameter value to the series.
            series.FitType = fit;
        }
    }

    // helper method to configure series according to a number of symbols
    void ConfigureSymbols(bool lines)
    {
        ChartGroup group = C1WebChart1.ChartGroups.Group0;
        ChartDataSeriesCollection seriesList = group.ChartData.SeriesList;
        int n = 0; // counter
        // There are only four shapes, so a fifth series would make shapes[n++] throw
        // IndexOutOfRangeException.
        SymbolShapeEnum[] shapes = new SymbolShapeEnum[4] {
			SymbolShapeEnum.Dot, SymbolShapeEnum.Box,
			SymbolShapeEnum.Diamond, SymbolShapeEnum.Tri };
        foreach (ChartDataSeries series in seriesList)
        {
            // Assign a symbol to this series.
            series.SymbolStyle.Shape = shapes[n++];

            // Keeping lines sets a thin gray line so the symbols stand out. Removing them sets
            // only the pattern to None and leaves the symbols.
            if(lines) // keep lines
            {
                series.LineStyle.Color = System.Drawing.Color.Gray;
                series.LineStyle.Thickness = 1;
            }
            else // remove lines
            {
                series.LineStyle.Pattern = C1.Win.C1Chart.LinePatternEnum.None;
            }
        }
    }

    [DisplayName("Stacked")]
    public void Stacked()
    {
        this.ConfigureChart(false, true, FitTypeEnum.Line);
    }

    [DisplayName("Bezier")]
    public void Bezier()
    {
        ConfigureChart(false, false, FitTypeEnum.Beziers);
    }

    [DisplayName("Spline")]
    public void Spline()
    {
        ConfigureChart(false, false, FitTypeEnum.Spline);
    }

    [DisplayName("Spline Stacked")]
    public void SplineStacked()
    {
        ConfigureChart(false, true, FitTypeEnum.Spline);
    }

    [DisplayName("3D")]
    public void Threed()
    {
        ConfigureChart(true, false, FitTypeEnum.Line);
    }

    [DisplayName("3D Stacked")]
    public void ThreedStacked()
    {
        ConfigureChart(true, true, FitTypeEnum.Line);
    }

    [DisplayName("Lines and Symbols")]
    public void LinesAndSymbols()
    {
        // configure chart to stack lines with symbols
        this.ConfigureChart(false, true, FitTypeEnum.Line);
        // ConfigureChart has to run first because it sets stacking and the line fit, and
        // ConfigureSymbols changes only the series styles.
        this.ConfigureSymbols(true);
    }

    [DisplayName("Symbols Only")]
    public void SymbolsOnly()
    {
        // configure chart to stack the series and just show symbols
        this.ConfigureChart(false, true, FitTypeEnum.Line);
        this.ConfigureSymbols(false);
    }
}
