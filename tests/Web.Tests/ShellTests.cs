/*
 * Checks the site's shell: the frameset, the contents list built from App_Data/PritaDex.xml, and
 * the master page's tab strip with description, instructions and source. It also checks how a
 * Variation query string picks a public page method whose C1Description replaces the page's. Most
 * tests read the shared server's site copy. One test builds its own server with the desktop host
 * setting, and one checks PritaDex.xml against the source pages.
 */
using System.IO;
using System.Linq;
using System.Text.RegularExpressions;
using System.Web;
using System.Xml.Linq;
using Xunit;

[Collection("Site")]
public class ShellTests
{
    readonly SiteServer site;

    public ShellTests(SiteServer site)
    {
        this.site = site;
    }

    // The contents of the master page's tab: 0 description, 1 instructions, 2 page, 3 code.
    static string Tab(string html, int index)
    {
        // Singleline lets the lazy match run across lines, and it stops at the first closing div
        // after the tab's ID.
        return Regex.Match(html, "id=\"ctl00_C1WebTabStrip1_" + index + "\".*?</div>", RegexOptions.Singleline).Value;
    }

    static string Result(string html)
    {
        return Regex.Match(html, "id=\"ctl00_ContentPlaceHolder1_Result\">([^<]*)<").Groups[1].Value;
    }

    [Fact]
    public void ContentsListsTheProductsDemosAndVariationsIntoTheRightFrame()
    {
        Assert.Matches("<frame name=\"contents\" src=\"Contents.aspx\" />\\s*<frame name=\"right\"", site.Get("Default.aspx"));
        string html = site.Get("Contents.aspx");
        Assert.Matches(">\\s*WebSplitter\\s*<", html);
        // A variation link adds its method as Variation and sets the title to the demo name with
        // the variation's name in parentheses.
        Assert.Contains("<a href=\"/PritaDex/WebForms/C1WebSplitter/Horizontal.aspx?Variation=MinimumSize\" target=\"right\" onclick=\"javascript:SetTitle(this, &#39;Horizontal (Minimum Size)&#39;);\">", html);
        Assert.Contains("<a href=\"/PritaDex/WebForms/C1WebSplitter/Compound.aspx\" target=\"right\"", html);

        // Once a variation has a url of its own, the variations without one keep their links.
        string data = Path.Combine(site.Site, "App_Data/PritaDex.xml"), xml = File.ReadAllText(data);
        // Editing the shared site copy affects every test in the collection, which is why finally
        // restores the file.
        File.WriteAllText(data, xml.Replace("method=\"Stacked\" />", "method=\"Stacked\" url=\"/PritaDex/WebForms/C1WebChart/AreaCharts.aspx?Variation=Stacked\" />"));
        try
        {
            html = site.Get("Contents.aspx");
            Assert.Contains("<a href=\"/PritaDex/WebForms/C1WebChart/AreaCharts.aspx?Variation=Stacked\" target=\"right\"", html);
            Assert.Contains("<a href=\"/PritaDex/WebForms/C1WebSplitter/Horizontal.aspx?Variation=MinimumSize\" target=\"right\"", html);
        }
        finally
        {
            File.WriteAllText(data, xml);
        }
    }

    [Fact]
    public void PritaDexXmlListsEveryPageWithTheVariationsItsCodeNames()
    {
        // Reads the source ControlExplorer rather than the server's copy; this local shadows the
        // field.
        string site = Path.Combine(SiteServer.Root, "ControlExplorer");
        XElement[] demos = XDocument.Load(Path.Combine(site, "App_Data/PritaDex.xml")).Descendants("demo").ToArray();
        foreach (string page in Directory.GetFiles(Path.Combine(site, "WebForms"), "*.aspx", SearchOption.AllDirectories))
        {
            // The demo url is the page's path below the site, placed under the /PritaDex virtual
            // path.
            string url = "/PritaDex" + page.Substring(site.Length);
            XElement demo = demos.FirstOrDefault(d => (string)d.Attribute("url") == url);
            Assert.True(demo != null, url + " is not in PritaDex.xml");
            string code = File.ReadAllText(page + ".cs");
            foreach (XElement variation in demo.Elements("variation"))
            {
                // Each variation's method must be declared public void with no parameters and
                // preceded by [DisplayName(name)]. When name and method match, the lookbehind
                // alternative also accepts the bare declaration, but only if no other DisplayName
                // precedes it.
                string name = (string)variation.Attribute("name"), method = (string)variation.Attribute("method");
                // A method without a DisplayName is listed under its own name.
                Assert.Matches("(\\[DisplayName\\(\"" + Regex.Escape(name) + "\"\\)\\s*\\]\\s*" + (name == method ? "|(?<!\\[DisplayName\\(\"[^\"]*\"\\)\\s*\\]\\s*)" : "") + ")public void " + method + "\\(\\)", code);
            }
        }
    }

    [Fact]
    public void MasterPageShowsThePageTextsAndAVariationItsOwn()
    {
        string html = site.Get("WebForms/Tests/Attributes.aspx");
        Assert.Contains(">Page description<", Tab(html, 0));
        Assert.Contains(">Page instructions<", Tab(html, 1));
        // Without a variation no method runs, and Result keeps the text default.
        Assert.Equal("default", Result(html));

        html = site.Get("WebForms/Tests/Attributes.aspx?Variation=Shown");
        // The variation's description replaces the page's, while the instructions still come from
        // the page.
        Assert.Contains(">Shown description<", Tab(html, 0));
        Assert.Contains(">Page instructions<", Tab(html, 1));
        Assert.Equal("Shown ran", Result(html));
    }

    [Fact]
    public void OnlyTheExactAttributeTypeCounts()
    {
        // Plain carries System.ComponentModel.Description rather than C1Description, so the method
        // runs but tab 0 keeps the page description.
        string html = site.Get("WebForms/Tests/Attributes.aspx?Variation=Plain");
        Assert.Equal("Plain ran", Result(html));
        Assert.Contains(">Page description<", Tab(html, 0));
        Assert.DoesNotContain("Plain", Tab(html, 0));
    }

    [Theory]
    [InlineData("Hidden")]
    [InlineData("Missing")]
    public void AVariationThatIsNoPublicMethodLeavesThePageAsItIs(string variation)
    {
        // Hidden is private and Missing does not exist, so neither one runs.
        string html = site.Get("WebForms/Tests/Attributes.aspx?Variation=" + variation);
        Assert.Equal("default", Result(html));
        Assert.Contains(">Page description<", Tab(html, 0));
    }

    [Fact]
    public void SourceTabsShowThePageAndItsCode()
    {
        string html = site.Get("WebForms/C1WebSplitter/Horizontal.aspx");
        string page = Path.Combine(SiteServer.Root, "ControlExplorer/WebForms/C1WebSplitter/Horizontal.aspx");
        // Tabs 2 and 3 must hold the HTML-encoded text of the source .aspx and of its code file.
        Assert.Contains(HttpUtility.HtmlEncode(File.ReadAllText(page)), Tab(html, 2));
        Assert.Contains(HttpUtility.HtmlEncode(File.ReadAllText(page + ".cs")), Tab(html, 3));
    }

    [Fact]
    public void TextsSetOnTheFirstRequestSurviveAPostBack()
    {
        string html = site.Get("WebForms/Tests/Attributes.aspx?Variation=Shown");
        // The query string is kept on the postback, and the texts must stay without being set
        // again.
        html = site.PostBack("WebForms/Tests/Attributes.aspx?Variation=Shown", html);
        Assert.Contains(">Shown description<", Tab(html, 0));
        Assert.Contains("Attributes.aspx.cs", Tab(html, 2));
        Assert.Equal("Shown ran", Result(html));
    }

    [Fact]
    public void InTheDesktopHostPagesWriteTheirTextsIntoHiddenInputs()
    {
        // This is a separate server whose web.config sets WinFormsHost to true; disposing it stops
        // the process and deletes its copy.
        using (SiteServer host = new SiteServer(true))
        {
            string html = host.Get("WebForms/Tests/Attributes.aspx");
            Assert.Contains("<input type=\"hidden\" id=\"__C1Description\" value=\"Page description\"/>", html);
            Assert.Contains("<input type=\"hidden\" id=\"__C1Instructions\" value=\"Page instructions\"/>", html);
            // In this host the master page renders no tab strip.
            Assert.DoesNotContain("C1WebTabStrip1", html);

            html = host.Get("WebForms/Tests/Attributes.aspx?Variation=Shown");
            Assert.Contains("<input type=\"hidden\" id=\"__C1Description\" value=\"Shown description\"/>", html);
            Assert.Equal("Shown ran", Result(html));
        }
    }
}
