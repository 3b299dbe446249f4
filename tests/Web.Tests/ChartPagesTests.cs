using System;
using System.Drawing;
using System.IO;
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

    // The picture of the page's chart control (C1WebChart1 or C1WebChart3D1), as the page shows it.
    static Bitmap Chart(string html, string id)
    {
        string png = Regex.Match(html, "<img id=\"ctl00_ContentPlaceHolder1_" + id + "\" src=\"data:image/png;base64,([^\"]*)\"").Groups[1].Value;
        return new Bitmap(new MemoryStream(Convert.FromBase64String(png)));
    }

    static bool Same(Bitmap a, Bitmap b)
    {
        for (int x = 0; x < a.Width; x++)
            for (int y = 0; y < a.Height; y++)
                if (a.GetPixel(x, y) != b.GetPixel(x, y)) return false;
        return true;
    }

    [Theory]
    [InlineData("BarCharts", "3D bar charts display each data point")]
    [InlineData("ScatterCharts", "Scatter plots consist of")]
    [InlineData("SurfaceCharts", "3D surface charts display the data")]
    public void Every3DPageShowsItsChartAndDescription(string page, string description)
    {
        string html = site.Get("WebForms/C1WebChart3D/" + page + ".aspx");
        Assert.Contains(description, html);
        Assert.Equal(new Size(520, 400), Chart(html, "C1WebChart3D1").Size);
    }

    [Theory]
    [InlineData("C1WebChart3D/ScatterCharts", "DropLines")]
    [InlineData("C1WebChart3D/SurfaceCharts", "TopView")]
    public void VariationsChangeThePicture(string page, string variation)
    {
        string id = page.StartsWith("C1WebChart3D") ? "C1WebChart3D1" : "C1WebChart1";
        Bitmap plain = Chart(site.Get("WebForms/" + page + ".aspx"), id);
        Assert.False(Same(plain, Chart(site.Get("WebForms/" + page + ".aspx?Variation=" + variation), id)));
    }
}
