/*
 * Checks that each splitter page renders C1WebSplitter1 with the data attributes its script reads,
 * and that variations change those attributes.
 */
using System.Text.RegularExpressions;
using Xunit;

[Collection("Site")]
public class SplitterTests
{
    readonly SiteServer site;

    public SplitterTests(SiteServer site)
    {
        this.site = site;
    }

    // The data attributes of the page's splitter C1WebSplitter1, as its script reads them.
    static string Splitter(string html)
    {
        // Only the opening tag is returned, and an absent splitter gives an empty string that
        // fails the Contains checks.
        return Regex.Match(html, "<div id=\"ctl00_ContentPlaceHolder1_C1WebSplitter1\"[^>]*>").Value;
    }

    [Fact]
    public void EverySplitterPageShowsItsSplitter()
    {
        foreach (string page in new[] { "Compound", "FullSize", "Horizontal", "HorizontalCollapse", "HorizontalEvents", "Vertical", "VerticalCollapse", "VerticalEvents" })
            Assert.Contains("data-orientation=", Splitter(site.Get("WebForms/C1WebSplitter/" + page + ".aspx")));
        // Only the events page is checked for a resize handler.
        Assert.Contains("data-onresized=\"SplitterResized\"", Splitter(site.Get("WebForms/C1WebSplitter/VerticalEvents.aspx")));
        // The collapse page wires a script call that takes the splitter's client ID and 1.
        Assert.Contains("C1WebSplitter_Collapse(event, 'ctl00_ContentPlaceHolder1_C1WebSplitter1', 1)", site.Get("WebForms/C1WebSplitter/HorizontalCollapse.aspx"));
    }

    /// <summary>
    /// Each expected string is checked as one substring, so the attributes must render adjacent and
    /// in this order; the resize-mode rows leave min2 unchecked.
    /// </summary>
    [Theory]
    [InlineData("Horizontal", "", "data-increment=\"10\" data-resizemode=\"Proxy\" data-min1=\"0\" data-min2=\"0\"")]
    [InlineData("Horizontal", "MinimumSize", "data-increment=\"10\" data-resizemode=\"Proxy\" data-min1=\"90\" data-min2=\"120\"")]
    [InlineData("Vertical", "MinimumSize", "data-increment=\"10\" data-resizemode=\"Proxy\" data-min1=\"120\" data-min2=\"300\"")]
    [InlineData("Vertical", "IncrementalResizing", "data-increment=\"30\" data-resizemode=\"Incremental\" data-min1=\"0\"")]
    [InlineData("Horizontal", "ContinuousResizing", "data-increment=\"10\" data-resizemode=\"Continuous\" data-min1=\"0\"")]
    public void VariationsChangeTheSplitter(string page, string variation, string expected)
    {
        Assert.Contains(expected, Splitter(site.Get("WebForms/C1WebSplitter/" + page + ".aspx?Variation=" + variation)));
    }
}
