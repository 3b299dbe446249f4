/*
 * Tests PrintPageRange built from text, from a page count and from PrinterSettings, by listing
 * which of pages 1 to 12 it reports as in range.
 */
using System;
using System.Drawing.Printing;
using C1.C1PrintDocument;
using Xunit;

public class PrintPageRangeTests
{
	/// <summary>
	/// Only pages 1 to 12 are probed, so an open end such as "9-" shows up as 9 to 12.
	/// </summary>
	static string InRange(PrintPageRange r)
	{
		string s = "";
		for (int p = 1; p <= 12; p++)
			if (r.IsPageInRange(p)) s += p + " ";
		return s.Trim();
	}

	[Fact]
	public void ParsesSinglePagesSpansAndOpenEnd()
	{
		PrintPageRange r = new PrintPageRange("1,3-5,9-");
		Assert.Equal("1 3 4 5 9 10 11 12", InRange(r));
		Assert.Equal(1, r.MinPage);
		// MaxPage is the start of the open span "9-", not the last probed page.
		Assert.Equal(9, r.MaxPage);
		// Open at the start, the range begins where a range of every page does.
		Assert.Equal(0, new PrintPageRange("-5").MinPage);
	}

	[Theory]
	[InlineData("-5", "1 2 3 4 5")]
	[InlineData("2 7,,11", "2 7 11")]
	public void OtherForms(string text, string pages)
	{
		Assert.Equal(pages, InRange(new PrintPageRange(text)));
	}

	[Fact]
	public void WithoutPagesEveryPageIsInRange()
	{
		// The count constructor still reports every probed page, even those above 3.
		Assert.Equal("1 2 3 4 5 6 7 8 9 10 11 12", InRange(new PrintPageRange(3)));
		Assert.Equal(0, new PrintPageRange(3).MinPage);
	}

	[Theory]
	[InlineData("x")]
	[InlineData("1-y")]
	[InlineData("3,4.5")]
	public void BadInputThrows(string text)
	{
		Assert.Throws<FormatException>(() => new PrintPageRange(text));
	}

	[Fact]
	public void FromPrinterSettings()
	{
		PrinterSettings ps = new PrinterSettings { PrintRange = PrintRange.SomePages, FromPage = 2, ToPage = 4 };
		Assert.Equal("2 3 4", InRange(new PrintPageRange(ps)));
		ps.PrintRange = PrintRange.Selection;
		// Selection is expected to be rejected as out of range.
		Assert.Throws<ArgumentOutOfRangeException>(() => new PrintPageRange(ps));
	}
}
