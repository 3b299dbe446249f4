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

[C1Description("Hi-Lo charts combine two independent values to supply high and low data for each point in a series. These charts are used primarily in financial applications to show the high and low price for a given stock. The elements of the Y and Y1 arrays in each series represent the high and low values, respectively.")]
public partial class WebForms_C1WebChart_StockCharts : C1WebPage
{
    protected C1.Web.C1WebChart.C1WebChart C1WebChart1;

    protected void Page_Load(object sender, EventArgs e)
    {
        // load the chart's data
        DataSet ds = new DataSet();
        ds.ReadXml(Page.MapPath("~/App_Data/StockData.xml"));
        C1WebChart1.DataSource = ds.Tables[0];
        // The chart type is not set here, so the page keeps the default type from its markup until
        // a variant changes it.
        C1WebChart1.DataBind();

        // add an image to the header
        C1WebChart1.Header.Image = System.Drawing.Image.FromFile(Page.MapPath("~/images/ni_blue.gif"));
    }

    // hi-lo-open-close charts are like hi-lo except they provide an
    // openY and closeY values in addition to the hiY and loY
    [C1Description("Hi-Lo-Open-Close charts are similar to Hi-Lo charts except that they combine four independent values to supply high, low, open, and close data for each point in a series. In addition to showing the high and low value of a stock, the Y2 and Y3 array elements represent the stock's opening and closing price, respectively.")]
    [DisplayName("Hi-Lo-Open-Close")]
    public void HiLoOpenClose()
    {
        // The Y2 and Y3 arrays of each series have to hold the open and close values, or this type
        // has nothing to draw.
        C1WebChart1.ChartGroups.Group0.ChartType = Chart2DTypeEnum.HiLoOpenClose;
    }

    // candle charts are a special case of hi-lo-open-close charts.
    // in the simple candle chart shown here, a hollow candle indicates
    // a rising stock price (higher close), a filled candle indicates a
    // falling stock price (higher open), and the range bar shows the
    // high and low values for the day. complex candle charts can use
    // color: the series's symbol style color represents a rising stock
    // price, while its line style color represents a falling stock price.
    [C1Description("Candle charts are a special case of Hi-Lo-Open-Close charts. The \"candle\" (the solid bar between the opening and closing values) represents the change in stock price from opening to closing. In a simple candle chart, a hollow candle indicates a rising stock price (close was higher than open), and a filled candle indicates a falling stock price (open was higher than close). In a complex candle chart, the SymbolStyle color represents a rising stock price, and the LineStyle color represents a falling stock price.")]
    public void Candle()
    {
        ChartGroup group = C1WebChart1.ChartGroups.Group0;
        group.ChartType = Chart2DTypeEnum.Candle;
        // Only the first series gets a thicker line, and that line draws the high-low range bar.
        group.ChartData.SeriesList[0].LineStyle.Thickness = 2;
    }

    // multi-group charts can display different kinds of charts.
    [C1Description("You can use multiple chart groups to display different kinds of charts within the same plot area. In this example, the first chart group displays stock prices in a candle chart, while the second chart group displays the share volume in a column chart. A second Y-axis (on the right) indicates the number of shares, in millions.")]
    [DisplayName("Multiple Groups")]
    public void MultipleGroups()
    {
        // Candle is called first so the first group is already a candle chart when the second
        // group is shown.
        this.Candle();
        // The second group plots volume against the right axis, so AxisY2 has to be shown along
        // with it, or its values have no scale.
        C1WebChart1.ChartGroups.Group1.Visible = true;
        C1WebChart1.ChartArea.AxisY2.Visible = true;
        C1WebChart1.Legend.Visible = true;
    }
}
