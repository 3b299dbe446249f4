/*
 * Each test fetches a page through the shared SiteServer fixture. For interaction, it posts the
 * page back from the previous response's HTML with a new __EVENTTARGET and optional field pairs.
 * It then checks the markup with substrings or regular expressions. Pager and FirstCell cut out
 * the pager row and the first data cell. An edit that is posted back shows up in a later plain Get
 * of the same page.
 */
using System.IO;
using System.Net;
using System.Text.RegularExpressions;
using Xunit;

// The grid pages, the tab strip's SharedContent and the report page on the Northwind database.
[Collection("Site")]
public class DataPagesTests
{
    /// <summary>
    /// Prefix of the grid's posted names. A command such as Page2, Sort2 or Edit1 is appended to it
    /// to form the event target.
    /// </summary>
    const string Grid = "ctl00$ContentPlaceHolder1$C1WebGrid1$";
    readonly SiteServer site;

    public DataPagesTests(SiteServer site)
    {
        this.site = site;
    }

    static string Pager(string html)
    {
        // Singleline lets .*? run across line breaks, and the lazy match stops at the first
        // closing tr.
        return Regex.Match(html, "<tr class=\"gridPager\">.*?</tr>", RegexOptions.Singleline).Value;
    }

    static string FirstCell(string html)
    {
        // Text of the first cell in the first gridItem row, or empty when there is no such row.
        return Regex.Match(html, "<tr class=\"gridItem\">\\s*<td>([^<]*)<").Groups[1].Value;
    }

    /// <summary>
    /// Each case lists one or more fragments, and every one of them must appear in the page.
    /// </summary>
    [Theory]
    [InlineData("C1WebGrid/Editing.aspx", ">Edit</a>")]
    [InlineData("C1WebGrid/FixedColumns.aspx", "style=\"width:500px;overflow-x:auto;\"",
        "<td style=\"position:sticky;background-color:inherit;\">ALFKI</td><td style=\"position:sticky;background-color:inherit;\">Alfreds Futterkiste</td><td>Maria Anders</td>",
        "getElementById('ctl00_ContentPlaceHolder1_C1WebGrid1').getElementsByTagName('tr')")]
    [InlineData("C1WebGrid/OutlookGrouping.aspx", "<td colspan=\"5\">Category: Beverages</td>")]
    [InlineData("C1WebGrid/Sorting.aspx", "<td>Chai</td>")]
    [InlineData("C1WebGrid/Subtotals.aspx", "<td>Nancy Davolio</td><td>1996</td><td>Germany</td><td>Chai</td><td>144.00</td>")]
    [InlineData("C1WebGrid/VerticalScrolling.aspx", "style=\"height:200px;overflow-y:auto;\"")]
    [InlineData("C1WebReport/OnDemand.aspx", "<td>Seafood</td><td>Carnarvon Tigers</td><td>16 kg pkg.</td><td>42</td>")]
    public void PagesShowTheDatabase(string page, params string[] expected)
    {
        string html = site.Get("WebForms/" + page);
        foreach (string part in expected)
            Assert.Contains(part, html);
    }

    [Fact]
    public void SortingPagerShowsBracketedLinksAndTheCurrentPage()
    {
        string page = "WebForms/C1WebGrid/Sorting.aspx";
        string html = site.Get(page);
        Assert.Matches("<td colspan=\"4\"><span>Page 1</span> <a [^>]*>\\[ 2 \\]</a> <a [^>]*>\\[ 3 \\]</a></td>", Pager(html));

        // Target Page2 shows "Page 3" as the current page, so page numbers in event targets count
        // from 0.
        html = site.PostBack(page, html, "__EVENTTARGET", Grid + "Page2");
        Assert.Matches(">\\[ 1 \\]</a> <a [^>]*>\\[ 2 \\]</a> <span>Page 3</span>", Pager(html));

        // A header sorts by its column, a second click the other way.
        html = site.PostBack(page, html, "__EVENTTARGET", Grid + "Sort2");
        // Each post builds on the previous response's HTML, so both Sort2 clicks apply to the page
        // reached above.
        html = site.PostBack(page, html, "__EVENTTARGET", Grid + "Sort2");
        Assert.Equal("Teatime Chocolate Biscuits", FirstCell(html));
        html = site.PostBack(page, html, "__EVENTTARGET", Grid + "Page0");
        Assert.Equal("Mishi Kobe Niku", FirstCell(html));
    }

    [Fact]
    public void EditingUpdatesTheRowInTheDatabase()
    {
        string page = "WebForms/C1WebGrid/Editing.aspx";
        // Edit1 opens product 2 for editing, with text inputs named by the prefix plus the column
        // name.
        string html = site.PostBack(page, site.Get(page), "__EVENTTARGET", Grid + "Edit1");
        Assert.Contains("<input type=\"text\" value=\"24 - 12 oz bottles\" name=\"" + Grid + "QuantityPerUnit\"", html);

        // The update posts all four field values, and a fresh Get afterwards shows the changed
        // row.
        html = site.PostBack(page, html, "__EVENTTARGET", Grid + "Update0", Grid + "ProductName", "Chang",
            Grid + "QuantityPerUnit", "24 bottles", Grid + "UnitPrice", "19", Grid + "UnitsInStock", "16");
        Assert.DoesNotContain("type=\"text\"", html);
        Assert.Contains("<td>2</td><td>Chang</td><td>24 bottles</td><td>19.00</td><td>16</td>", site.Get(page));
    }

    [Fact]
    public void GroupHeadersAlternateOutlineClassesAfterEachMove()
    {
        string page = "WebForms/C1WebGrid/OutlookGrouping.aspx";
        // The page starts grouped by Category. Group3 and Group2 add Country and Supplier levels,
        // and the header rows alternate between gridOutline and gridAltOutline by level.
        string html = site.PostBack(page, site.Get(page), "__EVENTTARGET", Grid + "Group3");
        html = site.PostBack(page, html, "__EVENTTARGET", Grid + "Group2");
        Assert.Matches("gridOutline\">\\s*<td colspan=\"5\">Category: Beverages</td>\\s*</tr><tr class=\"gridAltOutline\">\\s*<td colspan=\"5\">Country: Brazil</td>\\s*</tr><tr class=\"gridOutline\">\\s*<td colspan=\"5\">Supplier: Refrescos", html);

        // Without the first group the others move up and change class.
        html = site.PostBack(page, html, "__EVENTTARGET", Grid + "Ungroup0");
        Assert.Matches("gridOutline\">\\s*<td colspan=\"5\">Country: Australia</td>\\s*</tr><tr class=\"gridAltOutline\">\\s*<td colspan=\"5\">Supplier: Pavlova, Ltd.</td>", html);
    }

    [Fact]
    public void SubtotalsCheckBoxHidesTheFirstThreeColumnsButNotTheSums()
    {
        string page = "WebForms/C1WebGrid/Subtotals.aspx";
        string box = "ctl00$ContentPlaceHolder1$_checkShowAll";
        // Posting the box as event target without its value unchecks it. That hides Employee, Year
        // and Country, and the group rows then span one column next to their sums.
        string html = site.PostBack(page, site.Get(page), "__EVENTTARGET", box);
        Assert.Contains("<th>Product</th><th>Sales</th>", html);
        Assert.Contains("<td colspan=\"1\">Employee: Nancy Davolio</td><td>5040.96</td>", html);
        Assert.Contains("<td colspan=\"1\">Year: 1997</td><td>2561.56</td>", html);

        // Posted with value "on", the box is checked again and the three columns come back.
        html = site.PostBack(page, html, "__EVENTTARGET", box, box, "on");
        Assert.Contains("<th>Employee</th><th>Year</th><th>Country</th><th>Product</th>", html);
    }

    [Fact]
    public void SharedContentMovesTheGridIntoTheChosenTabFilteredByItsCategory()
    {
        string page = "WebForms/C1WebTabStrip/SharedContent.aspx";
        string html = site.Get(page);
        // At first the grid sits in tab 0 and lists Chai but not Ikura. Event argument 7 moves it
        // into tab 7, with the opposite rows.
        Assert.Matches("C1WebTabStrip1_0\">\\s*<div>\\s*<div id=\"ctl00_ContentPlaceHolder1_C1WebGrid1\"", html);
        Assert.Contains("<td>Chai</td>", html);
        Assert.DoesNotContain("<td>Ikura</td>", html);

        html = site.PostBack(page, html, "__EVENTTARGET", "ctl00$ContentPlaceHolder1$C1WebTabStrip1", "__EVENTARGUMENT", "7");
        Assert.Matches("C1WebTabStrip1_7\">\\s*<div>\\s*<div id=\"ctl00_ContentPlaceHolder1_C1WebGrid1\"", html);
        Assert.Contains("<td>Ikura</td>", html);
        Assert.DoesNotContain("<td>Chai</td>", html);
    }

    [Fact]
    public void OnDemandFailsWithoutTheConnectionString()
    {
        // The WebGridDemoConnectionString add element is read from the site's web.config and
        // passed to a second SiteServer. The using block disposes that server after the check.
        string line = Regex.Match(File.ReadAllText(Path.Combine(SiteServer.Root, "ControlExplorer/web.config")), "<add name=\"WebGridDemoConnectionString\"[^>]*>").Value;
        using (SiteServer bare = new SiteServer(false, line))
        {
            // The 500 response surfaces as a WebException whose Response carries the status code
            // and the error page body.
            WebException error = Assert.Throws<WebException>(() => bare.Get("WebForms/C1WebReport/OnDemand.aspx"));
            Assert.Equal(HttpStatusCode.InternalServerError, ((HttpWebResponse)error.Response).StatusCode);
            using (StreamReader reader = new StreamReader(error.Response.GetResponseStream()))
                Assert.Contains("NullReferenceException", reader.ReadToEnd());
        }
    }
}
