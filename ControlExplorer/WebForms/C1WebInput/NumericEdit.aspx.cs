/*
 * Code-behind for a numeric-input demo page; the class attaches description and instructions text
 * through attributes and adds no server-side logic when the page loads.
 */
using System;
using System.Web;
using System.Web.SessionState;
using System.Web.UI;
using System.Web.UI.WebControls;
using System.Web.UI.HtmlControls;

[C1Description("There are three controls derived from C1WebMaskEdit that handle numeric input: C1WebNumericEdit, C1WebPercentEdit, and C1WebCurrencyEdit. Each control supports a Culture property for overriding the default thousands separator, currency symbol, and other culture-specific formatting.")]
[C1Instructions("Try entering different combinations of valid and invalid data. Note that the first text box enforces a range from 1 to 1000, inclusive.")]
public partial class NumericEdit : C1WebPage
{
	/// <summary>
	/// Empty handler: no values or ranges are assigned here on any request.
	/// </summary>
	protected void Page_Load(object sender, System.EventArgs e)
	{

	}
}
