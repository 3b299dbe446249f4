/*
 * Code-behind for a date-edit demo page that starts four date controls at the current time when
 * the page is first requested; the class attributes attach description and usage text to the page.
 */
using System;
using System.Web;
using System.Web.SessionState;
using System.Web.UI;
using System.Web.UI.WebControls;
using System.Web.UI.HtmlControls;

[C1Description("The C1WebDateEdit control, derived from C1WebMaskEdit, is specialized for editing date and time values in a variety of formats. Users can enter values directly into the control or use the up/down arrow keys to increment/decrement the current field.")]
[C1Instructions("Use the left/right arrow keys to move the caret within a text box, then use the up/down arrow keys to change that portion of the value. You can also use the spin buttons at the right edge of the text box.")]
public partial class DateEdit : C1WebPage
{
	protected void Page_Load(object sender, System.EventArgs e)
	{
		// Only the first request seeds the dates; on postback the controls keep what the user
		// entered, which this assignment would otherwise overwrite.
		if (!IsPostBack)
		{
			// One DateTime.Now read is shared so all four controls show the same instant, not
			// values that differ by ticks.
			DateTime now = DateTime.Now;
			C1WebDateEdit1.Date = now;
			C1WebDateEdit2.Date = now;
			C1WebDateEdit3.Date = now;
			C1WebDateEdit4.Date = now;
		}
	}
}
