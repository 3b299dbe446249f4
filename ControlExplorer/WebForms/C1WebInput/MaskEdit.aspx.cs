/*
 * Code-behind for a masked-input demo page; the class only attaches description and instructions
 * text through attributes, and does no server-side work of its own when the page loads.
 */
using System;
using System.Web;
using System.Web.SessionState;
using System.Web.UI;
using System.Web.UI.WebControls;
using System.Web.UI.HtmlControls;

[C1Description("The C1WebMaskEdit control is an enhanced TextBox control that uses an input mask to distinguish between proper and improper user input.")]
[C1Instructions("Give focus to a control to see its prompt characters, then try entering different combinations of valid and invalid data. Note that the text flashes in red when an invalid character is typed. The last text box (Language) uses a mask to present a predefined set of options.")]
public partial class MaskEdit : C1WebPage
{
	/// <summary>
	/// Left empty: nothing is set up on first load or on postback.
	/// </summary>
	protected void Page_Load(object sender, System.EventArgs e)
	{

	}
}
