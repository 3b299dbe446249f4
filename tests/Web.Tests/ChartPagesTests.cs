/*
 * Checks the chart pages of the site run by the shared SiteServer fixture. Chart pulls the base64
 * PNG out of a page's chart img tag. Each page must show its description and a 520 by 400 picture,
 * and a Variation query must change the picture. PieData reads the pie series and labels from a
 * test page's Result element.
 */
using System;
using System.Drawing;
using System.IO;
using System.Linq;
using System.Text.RegularExpressions;
using Xunit;

[Collection("Site")]
public class ChartPagesTests
{
    readonly SiteServer site;

    public ChartPagesTests(SiteServer site)
    {
        this.site = site;
    }

    // The picture (PNG, base64) of the page's chart, C1WebChart1 or C1WebChart3D1.
    string Chart(string page)
    {
        // Group 2 is the base64 text. With no matching img tag it is empty, and the picture tests
        // then fail on it.
        return Regex.Match(site.Get("WebForms/" + page), "<img id=\"ctl00_ContentPlaceHolder1_C1WebChart(3D)?1\" src=\"data:image/png;base64,([^\"]*)\"").Groups[2].Value;
    }

    [Theory]
    [InlineData("C1WebChart/AreaCharts", "Area charts draw each series")]
    [InlineData("C1WebChart/BarCharts", "Bar charts draw each series")]
    [InlineData("C1WebChart/ColumnCharts", "Column charts are bar charts")]
    [InlineData("C1WebChart/LineCharts", "Line and XY-Plot charts draw")]
    [InlineData("C1WebChart/PieCharts", "Pie charts draw each series")]
    [InlineData("C1WebChart/StockCharts", "Hi-Lo charts combine two")]
    [InlineData("C1WebChart3D/BarCharts", "3D bar charts display each data point")]
    [InlineData("C1WebChart3D/ScatterCharts", "Scatter plots consist of")]
    [InlineData("C1WebChart3D/SurfaceCharts", "3D surface charts display the data")]
    public void EveryChartPageShowsItsChartAndDescription(string page, string description)
    {
        Assert.Contains(description, site.Get("WebForms/" + page + ".aspx"));
        using (Bitmap chart = new Bitmap(new MemoryStream(Convert.FromBase64String(Chart(page + ".aspx")))))
            Assert.Equal(new Size(520, 400), chart.Size);
    }

    [Theory]
    [InlineData("C1WebChart/AreaCharts", "Stacked")]
    [InlineData("C1WebChart/BarCharts", "Cone")]
    [InlineData("C1WebChart/ColumnCharts", "Hundred")]
    [InlineData("C1WebChart/LineCharts", "SymbolsOnly")]
    [InlineData("C1WebChart/PieCharts", "Donut")]
    [InlineData("C1WebChart/StockCharts", "HiLoOpenClose")]
    [InlineData("C1WebChart3D/ScatterCharts", "DropLines")]
    [InlineData("C1WebChart3D/SurfaceCharts", "TopView")]
    public void VariationsChangeThePicture(string page, string variation)
    {
        // Only a difference in the encoded bytes is checked, not what changes in the picture.
        Assert.NotEqual(Chart(page + ".aspx"), Chart(page + ".aspx?Variation=" + variation));
    }

    // The series and labels of the pie chart page as Pages/PieData writes them out.
    string PieData(string variation)
    {
        // Group 1 is the Result element's text up to the next tag. HtmlDecode turns entities back
        // into characters such as currency symbols.
        return System.Net.WebUtility.HtmlDecode(Regex.Match(site.Get("WebForms/Tests/PieData.aspx?Variation=" + variation), "id=\"ctl00_ContentPlaceHolder1_Result\">([^<]*)<").Groups[1].Value);
    }

    [Fact]
    public void EveryCategoryColumnIsASeriesWhoseSliceIsLabelledWithItsValueAsCurrency()
    {
        string[] categories = { "Beverages", "Condiments", "Confections", "Dairy", "Grains", "Meat", "Produce", "Seafood" };
        double[] sales = { 102074, 55277, 80894, 114749, 55948, 81338, 53019, 65544 };
        // The expected text first lists each category as name=sales/offset with offset 0, such as
        // Beverages=102074/0. It then gives every sales value in brackets as currency with no
        // decimals, in the current culture's format.
        Assert.Equal(string.Concat(categories.Select((c, i) => c + "=" + sales[i] + "/0 ")) + string.Concat(sales.Select(v => string.Format("[{0:C0}]", v))),
            PieData(""));
    }

    [Fact]
    public void ImageLabelsHideTheValueLabelsAndExplodeTheFirstAndFourthSlices()
    {
        string data = PieData("ImageLabels");
        // Beverages and Dairy get offset 10. The labels end with Seafood's value hidden and image
        // labels for 102074 and 114749.
        Assert.StartsWith("Beverages=102074/10 Condiments=55277/0 Confections=80894/0 Dairy=114749/10 Grains=55948/0 ", data);
        Assert.EndsWith(string.Format("[{0:C0} hidden][{1:C0} image][{2:C0} image]", 65544, 102074, 114749), data);
    }
}
