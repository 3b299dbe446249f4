/*
 * Code-behind for a password-input demo where each of three masked edit controls has a TextChanged
 * handler that writes that control's real text into its matching label. The entered value then
 * shows after a submit. The handlers differ only in which control and label they pair.
 */
using System;
using System.Web;
using System.Web.SessionState;
using System.Web.UI;
using System.Web.UI.WebControls;
using System.Web.UI.HtmlControls;

[C1Description("The C1WebMaskEdit control also supports password-style input using the default system password character or a custom one.")]
[C1Instructions("Type into any text box and observe that the actual character is not displayed. Click the Submit button to see the actual value.")]
public partial class Passwords : C1WebPage
{
	protected void Page_Load(object sender, System.EventArgs e)
	{
		
	}

	protected void C1WebMaskEdit1_TextChanged(object sender, System.EventArgs e)
	{
		// The text is HTML-encoded before going into the label, so characters such as < or & show
		// as typed rather than being read as markup; a zero-length value yields "Password is
		// empty" instead.
		Label1.Text = "Password is " + ((C1WebMaskEdit1.Text.Length > 0) ? HttpUtility.HtmlEncode(C1WebMaskEdit1.Text) : "empty");
	}

	protected void C1WebMaskEdit2_TextChanged(object sender, System.EventArgs e)
	{
		// Same pattern for the second control and its label.
		Label2.Text = "Password is " + ((C1WebMaskEdit2.Text.Length > 0) ? HttpUtility.HtmlEncode(C1WebMaskEdit2.Text) : "empty");
	}

	protected void C1WebMaskEdit3_TextChanged(object sender, System.EventArgs e)
	{
		// Same pattern for the third control and its label.
		Label3.Text = "Password is " + ((C1WebMaskEdit3.Text.Length > 0) ? HttpUtility.HtmlEncode(C1WebMaskEdit3.Text) : "empty");
	}
}
