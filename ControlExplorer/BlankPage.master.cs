/*
 * Master page for example pages. On every request it registers the shared client script, and on
 * the first load only it fills the description and instructions literals from the content page's
 * attributes. A Variation value in the query string names a public method that takes no
 * parameters; when one is found, its own attributes replace that text and the method is then run
 * on the page.
 */
using System;
using System.Web;
using System.Web.Security;
using System.Web.UI;
using System.Web.UI.WebControls;
using System.Web.UI.WebControls.WebParts;
using System.Web.UI.HtmlControls;

using C1.Web.Command;

public class BlankPage : System.Web.UI.MasterPage
{
	protected ContentPlaceHolder ContentPlaceHolder1;
	protected Literal __C1Description;
	protected Literal __C1Instructions;
	protected HtmlForm form1;

	private static System.Reflection.MethodInfo FindVariationMethod(Control ctl, string name)
	{
		System.Reflection.MethodInfo method = ctl.GetType().GetMethod(name,
			System.Reflection.BindingFlags.Public | System.Reflection.BindingFlags.Instance | System.Reflection.BindingFlags.Static,
			null, Type.EmptyTypes, null);
		// Methods whose base definition is declared on Page or one of its base types are refused,
		// so only methods added by the page's own class can be chosen.
		if (method == null || method.GetBaseDefinition().DeclaringType.IsAssignableFrom(typeof(System.Web.UI.Page)))
		{
			return null;
		}
		return method;
	}

	protected void Page_Load(object sender, EventArgs e)
	{
		if (!Page.ClientScript.IsClientScriptIncludeRegistered("C1WebExamples"))
		{
			Page.ClientScript.RegisterClientScriptInclude("C1WebExamples", ResolveClientUrl("scripts/C1WebExamples.js"));
		}

		if (IsPostBack) return;


		C1WebAttributes.GetDescription(this, __C1Description);
		C1WebAttributes.GetInstructions(this, __C1Instructions);

		string variation = Request.QueryString["Variation"];
		if (variation != null && variation.Length > 0)
		{
			try
			{
				//get current page
				Control ctl = this.BindingContainer;
				System.Reflection.MethodInfo method = FindVariationMethod(ctl, variation);
				if (method != null)
				{
					C1WebAttributes.GetDescription(method, __C1Description);
					C1WebAttributes.GetInstructions(method, __C1Instructions);
					method.Invoke(ctl, null);
				}
			}
			catch
			{
				// do nothing in case of error. The page reverts to its default settings.
			}
		}
	}
}
