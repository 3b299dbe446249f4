/*
 * Drives the input editor pages and the dynamic tab strip and topic bar pages of the shared site
 * through GETs and postbacks, then checks the returned HTML. Each postback starts from the
 * previous response, so hidden state carries over from step to step. Controls are posted by their
 * form names built from Prefix and read back by their rendered IDs.
 */
using System;
using System.Text.RegularExpressions;
using Xunit;

[Collection("Site")]
public class InputAndDynamicTests
{
    const string Prefix = "ctl00$ContentPlaceHolder1$";
    readonly SiteServer site;

    public InputAndDynamicTests(SiteServer site)
    {
        this.site = site;
    }

    // The value the input ID renders, or null when it renders none.
    static string Value(string html, string id)
    {
        Match input = Regex.Match(html, "<input id=\"ctl00_ContentPlaceHolder1_" + id + "\"[^>]*>");
        // Fails with the ID as its message when the input is absent, so a null result only means
        // the tag has no value attribute.
        Assert.True(input.Success, id);
        Match value = Regex.Match(input.Value, "value=\"([^\"]*)\"");
        return value.Success ? value.Groups[1].Value : null;
    }

    static string Label(string html, string id)
    {
        // A failed match yields an empty group value, so a missing span reads the same as an empty
        // one.
        return Regex.Match(html, "<span id=\"ctl00_ContentPlaceHolder1_" + id + "\">([^<]*)</span>").Groups[1].Value;
    }

    [Fact]
    public void DateEditSetsNowOnTheFirstRequestOnlyAndReadsDates()
    {
        const string page = "WebForms/C1WebInput/DateEdit.aspx";
        string html = site.Get(page);
        // The expected texts use the test process's culture, so they assume the server formats
        // dates the same way.
        Assert.Equal(DateTime.Today.ToString("D"), Value(html, "C1WebDateEdit2"));
        string now = Value(html, "C1WebDateEdit4");
        // C1WebDateEdit4 gets a day that no calendar has, so it must keep the value it rendered on
        // the first request.
        html = site.PostBack(page, html, Prefix + "C1WebDateEdit1", "2003-01-02", Prefix + "C1WebDateEdit4", "02/30/2021 10:00", Prefix + "Button1", "Submit");
        Assert.Equal(new DateTime(2003, 1, 2).ToString("d"), Value(html, "C1WebDateEdit1"));
        Assert.Equal(DateTime.Today.ToString("D"), Value(html, "C1WebDateEdit2"));
        Assert.Equal(now, Value(html, "C1WebDateEdit4"));
    }

    [Fact]
    public void MaskAndNumericEditsShowTheirEditorsWithinTheirRange()
    {
        const string masks = "WebForms/C1WebInput/MaskEdit.aspx";
        string html = site.Get(masks);
        Assert.Contains(@"placeholder=""(999) 000-0000"" pattern=""\([\d ][\d ][\d ]\) \d\d\d-\d\d\d\d""", html);
        html = site.PostBack(masks, html, Prefix + "C1WebMaskEdit2", "12345-    ", Prefix + "C1WebMaskEdit4", "French");
        // This second postback sends values the editors should refuse, so the values from the
        // first postback must remain.
        html = site.PostBack(masks, html, Prefix + "C1WebMaskEdit2", "ABCDE", Prefix + "C1WebMaskEdit4", "Klingon");
        Assert.Equal("12345-    ", Value(html, "C1WebMaskEdit2"));
        Assert.Equal("French", Value(html, "C1WebMaskEdit4"));
        const string page = "WebForms/C1WebInput/NumericEdit.aspx";
        html = site.Get(page);
        Assert.Equal("12,50 %", Value(html, "C1WebPercentEdit1"));
        Assert.Equal("£1,234.56", Value(html, "C1WebCurrencyEdit1"));
        html = site.PostBack(page, html, Prefix + "C1WebNumericEdit1", "5000", Prefix + "C1WebCurrencyEdit1", "£99.5", Prefix + "Button1", "Submit");
        // 5000 is posted but 1000.00 comes back, so the editor holds the value to its upper bound.
        Assert.Equal(1000.0.ToString("N2"), Value(html, "C1WebNumericEdit1"));
        Assert.Equal("£99.50", Value(html, "C1WebCurrencyEdit1"));
    }

    [Fact]
    public void PasswordsShowTheirTextEncodedOrEmptyOnSubmit()
    {
        const string page = "WebForms/C1WebInput/Passwords.aspx";
        string html = site.PostBack(page, site.Get(page), Prefix + "C1WebMaskEdit1", "<b>x", Prefix + "C1WebMaskEdit3", "z", Prefix + "Button1", "Submit");
        // No value attribute is rendered for the password, while the label echoes the text
        // HTML-encoded.
        Assert.Null(Value(html, "C1WebMaskEdit1"));
        Assert.Equal("Password is &lt;b&gt;x", Label(html, "Label1"));
        Assert.Equal("", Label(html, "Label2"));
        html = site.PostBack(page, html, Prefix + "C1WebMaskEdit1", "", Prefix + "C1WebMaskEdit3", "z", Prefix + "Button1", "Submit");
        Assert.Equal("Password is empty", Label(html, "Label1"));
        Assert.Equal("Password is z", Label(html, "Label3"));
    }

    [Theory]
    [InlineData("C1WebTabStrip", "C1WebTabStrip1", 1)]
    [InlineData("C1WebTopicBar", "C1WebTopicBar1", 0)]
    public void DynamicPagesFillAGroupOnceWhenOpened(string control, string id, int folders)
    {
        string page = "WebForms/" + control + "/Dynamic.aspx";
        string html = site.Get(page);
        Assert.DoesNotContain(">Inbox<", html);
        // The event argument names the group to open, and only that group is filled, so Books
        // stays absent.
        html = site.PostBack(page, html, "__EVENTTARGET", Prefix + id, "__EVENTARGUMENT", folders.ToString());
        Assert.Contains(">Drafts<", html);
        Assert.DoesNotContain(">Books<", html);
        html = site.PostBack(page, html, "__EVENTTARGET", Prefix + id, "__EVENTARGUMENT", (folders + 1).ToString());
        Assert.Contains(">Music<", html);
        // Opening the next group must not fill the first group a second time.
        Assert.Single(Regex.Matches(html, ">Inbox<"));
    }

    [Fact]
    public void TabStripKeepsTheTabChosenInTheBrowserOnOtherPostBacks()
    {
        const string page = "WebForms/C1WebTabStrip/Dynamic.aspx";
        string html = site.PostBack(page, site.Get(page), "__EVENTTARGET", Prefix + "C1WebTabStrip1", "__EVENTARGUMENT", "1");
        // The tab chosen in the browser arrives as the C1WebTabStrip1 field while Calendar1 raises
        // the postback, and tab 0 must win over the tab 1 opened earlier.
        html = site.PostBack(page, html, Prefix + "C1WebTabStrip1", "0", "__EVENTTARGET", Prefix + "Calendar1", "__EVENTARGUMENT", "9840");
        Assert.Contains("<div id=\"ctl00_ContentPlaceHolder1_C1WebTabStrip1_0\">", html);
    }
}
