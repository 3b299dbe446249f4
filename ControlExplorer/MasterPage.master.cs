/*
 * Master page for framed demo pages. On the first load it gives each tab-strip group header an
 * icon named after its text. It fills the first item of the first two groups with the content
 * page's description and instructions. It then runs an optional Variation method chosen by query
 * string. Finally it loads the page's markup and its code-behind source into two syntax
 * highlighters, so readers can see the code behind each demo.
 */
using System;
using System.IO;
using System.Web.UI;
using System.Web.UI.HtmlControls;
using System.Web.UI.WebControls;

using C1.Web.Command;
using C1.Web.C1WebSplitter;
using Wilco.Web.SyntaxHighlighting;

public class MasterPage : System.Web.UI.MasterPage 
{
    protected ContentPlaceHolder ContentPlaceHolder1;
    protected C1WebPanel C1WebSplitter0_Panel1;
    protected C1WebTabStrip C1WebTabStrip1;
    protected C1WebPanel C1WebSplitter0_Panel2;
    protected C1WebSplitter C1WebSplitter0;
    protected HtmlForm form1;

    private static System.Reflection.MethodInfo FindVariationMethod(Control ctl, string name)
    {
        System.Reflection.MethodInfo method = ctl.GetType().GetMethod(name,
            System.Reflection.BindingFlags.Public | System.Reflection.BindingFlags.Instance | System.Reflection.BindingFlags.Static,
            null, Type.EmptyTypes, null);
        // Methods declared on Page or its base types are refused, so only methods the page class
        // adds can be chosen.
        if (method == null || method.GetBaseDefinition().DeclaringType.IsAssignableFrom(typeof(System.Web.UI.Page)))
        {
            return null;
        }
        return method;
    }

    private void AdjustItemStyle(C1.Web.Command.C1WebItemStyle style, string url)
    {
        style.ImageUrl = url;
    	style.LabelPaddingLeft = 2;
    }

    protected void Page_Load(object sender, EventArgs e)
    {
        if (!Page.ClientScript.IsClientScriptIncludeRegistered("C1WebExamples"))
        {
            Page.ClientScript.RegisterClientScriptInclude("C1WebExamples", ResolveClientUrl("scripts/C1WebExamples.js"));
        }

        if (IsPostBack) return;


        // Ensure there is an image for each group
        foreach (C1WebTabStripGroup group in C1WebTabStrip1.Groups)
        {
            // Spaces are removed and the text is lower-cased; for example, a group named "Source
            // Code" uses ~/images/sourcecode.gif.
            string image = string.Format("~/images/{0}.gif", group.Text.Replace(" ", "").ToLower());
            AdjustItemStyle(group.ActiveHeaderStyle, image);
            AdjustItemStyle(group.InactiveHeaderStyle, image);
            AdjustItemStyle(group.MouseOverActiveHeaderStyle, image);
            AdjustItemStyle(group.MouseOverInactiveHeaderStyle, image);
        }

        // This expects groups 0 and 1 to each hold an item. The cast yields null when the item is
        // not a C1WebTabStripItem.
        C1WebTabStripItem descriptionItem = C1WebTabStrip1.Groups[0].Items[0] as C1WebTabStripItem;
        C1WebTabStripItem instructionsItem = C1WebTabStrip1.Groups[1].Items[0] as C1WebTabStripItem;

        C1WebAttributes.GetDescription(this, descriptionItem);
        C1WebAttributes.GetInstructions(this, instructionsItem);

        string variation = Request.QueryString["Variation"];
        if (variation != null && variation.Length > 0)
        {
            try
            {
                //get current page to access C1WebTabStrip items
                Control ctl = this.BindingContainer;
                System.Reflection.MethodInfo method = FindVariationMethod(ctl, variation);
                if (method != null)
                {
                    // The variation's attributes replace the page's text that was set just above.
                    C1WebAttributes.GetDescription(method, descriptionItem);
                    C1WebAttributes.GetInstructions(method, instructionsItem);
                    method.Invoke(ctl, null);
                }
            }
            catch
            {
                // do nothing in case of error. The page reverts to its default settings.
            }
        }				
		
		// The physical file of the requested page is shown as markup, and the file with ".cs"
		// appended is shown as its code. Both reads run outside the try block, so their exceptions
		// are not caught here.
		string filepath = Page.MapPath(Request.Url.AbsolutePath);
        string codeFilepath = filepath + ".cs";
		
        // FindControl searches inside the tab strip's naming container for the highlighters placed
        // in its tabs.
        SyntaxHighlighter pageHighlighter = C1WebTabStrip1.FindControl("SyntaxHighlighterPage") as SyntaxHighlighter;
        pageHighlighter.Text= File.ReadAllText(filepath);
        SyntaxHighlighter codeHighlighter = C1WebTabStrip1.FindControl("SyntaxHighlighterCode") as SyntaxHighlighter;
        codeHighlighter.Text = System.IO.File.ReadAllText(codeFilepath);
    }
}
