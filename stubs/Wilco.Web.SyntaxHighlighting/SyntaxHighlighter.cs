// Stand-in for the Wilco syntax highlighter control: shows its Text as encoded source, uncoloured.
using System.Web.UI;

namespace Wilco.Web.SyntaxHighlighting
{
    public class SyntaxHighlighter : Control
    {
        public string Text
        {
            get { return (string)ViewState["Text"] ?? ""; }
            set { ViewState["Text"] = value; }
        }

        // Written by hand: the writer would indent the first line inside the pre.
        protected override void Render(HtmlTextWriter writer)
        {
            writer.Write("<pre id=\"{0}\">", ClientID);
            writer.WriteEncodedText(Text);
            writer.Write("</pre>");
        }
    }
}
