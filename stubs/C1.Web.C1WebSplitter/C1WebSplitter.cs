// Stand-in for the vendor's splitter control: two panels beside (Vertical) or above one another
// (Horizontal), a bar between them that a small script drags, within the panels' minimum sizes.
using System;
using System.Linq;
using System.Web.UI;
using System.Web.UI.WebControls;

namespace C1.Web.C1WebSplitter
{
    /// <summary>How the panels follow the bar: when it is dropped, as it moves, or in steps of Increment.</summary>
    public enum ResizeMode
    {
        Proxy,
        Continuous,
        Incremental
    }

    /// <summary>One side of the splitter; a collapsible panel gets a button on the bar that folds it away.</summary>
    public class C1WebPanel : Panel
    {
        public int MinSize
        {
            get { return (int?)ViewState["MinSize"] ?? 0; }
            set { ViewState["MinSize"] = value; }
        }

        public bool Collapsible
        {
            get { return (bool?)ViewState["Collapsible"] ?? false; }
            set { ViewState["Collapsible"] = value; }
        }

        public bool Collapsed
        {
            get { return (bool?)ViewState["Collapsed"] ?? false; }
            set { ViewState["Collapsed"] = value; }
        }
    }

    /// <summary>
    /// The splitter: its first two C1WebPanel children are Panel1 and Panel2. OnClientResizing and
    /// OnClientResized name client functions called with the splitter and the bar's position.
    /// </summary>
    [ParseChildren(false)]
    public class C1WebSplitter : WebControl
    {
        const int BarSize = 6;

        const string Script = @"function C1WebSplitter_Place(s, x) {
  var d = s.dataset, v = d.orientation == 'Vertical', p = s.children;
  p[0].style.display = x <= 0 ? 'none' : ''; p[2].style.display = x >= (v ? s.clientWidth : s.clientHeight) - 6 ? 'none' : '';
  p[0].style[v ? 'width' : 'height'] = x + 'px'; p[1].style[v ? 'left' : 'top'] = x + 'px'; p[2].style[v ? 'left' : 'top'] = (x + 6) + 'px';
}
function C1WebSplitter_Drag(e, id) {
  var s = document.getElementById(id), d = s.dataset, v = d.orientation == 'Vertical';
  var start = v ? e.clientX : e.clientY, from = +d.distance, to = from, size = (v ? s.clientWidth : s.clientHeight) - 6;
  document.onmousemove = function (m) {
    var x = from + (v ? m.clientX : m.clientY) - start;
    if (d.resizemode == 'Incremental') x = from + Math.round((x - from) / d.increment) * d.increment;
    to = x = Math.max(+d.min1, Math.min(x, size - d.min2));
    if (d.resizemode == 'Proxy') s.children[1].style[v ? 'left' : 'top'] = x + 'px'; else C1WebSplitter_Place(s, x);
    if (d.onresizing) window[d.onresizing](s, x);
  };
  document.onmouseup = function () {
    document.onmousemove = document.onmouseup = null;
    C1WebSplitter_Place(s, to); d.distance = to;
    if (d.onresized) window[d.onresized](s, to);
  };
  return false;
}
function C1WebSplitter_Collapse(e, id, panel) {
  var s = document.getElementById(id), d = s.dataset, v = d.orientation == 'Vertical';
  var folded = s.children[panel == 1 ? 0 : 2].style.display == 'none';
  C1WebSplitter_Place(s, folded ? +d.distance : panel == 1 ? 0 : (v ? s.clientWidth : s.clientHeight) - 6);
  e.stopPropagation();
}";

        public Orientation Orientation
        {
            get { return (Orientation?)ViewState["Orientation"] ?? Orientation.Vertical; }
            set { ViewState["Orientation"] = value; }
        }

        /// <summary>The size of Panel1 in pixels: where the bar stands.</summary>
        public int SplitterDistance
        {
            get { return (int?)ViewState["SplitterDistance"] ?? 100; }
            set { ViewState["SplitterDistance"] = value; }
        }

        public int Increment
        {
            get { return (int?)ViewState["Increment"] ?? 10; }
            set { ViewState["Increment"] = value; }
        }

        public ResizeMode ResizeMode
        {
            get { return (ResizeMode?)ViewState["ResizeMode"] ?? ResizeMode.Proxy; }
            set { ViewState["ResizeMode"] = value; }
        }

        public string OnClientResizing
        {
            get { return (string)ViewState["OnClientResizing"] ?? ""; }
            set { ViewState["OnClientResizing"] = value; }
        }

        public string OnClientResized
        {
            get { return (string)ViewState["OnClientResized"] ?? ""; }
            set { ViewState["OnClientResized"] = value; }
        }

        public C1WebPanel Panel1 { get { return Controls.OfType<C1WebPanel>().ElementAt(0); } }
        public C1WebPanel Panel2 { get { return Controls.OfType<C1WebPanel>().ElementAt(1); } }

        protected override void OnPreRender(EventArgs e)
        {
            base.OnPreRender(e);
            Page.ClientScript.RegisterClientScriptBlock(typeof(C1WebSplitter), "splitter", Script, true);
        }

        protected override void AddAttributesToRender(HtmlTextWriter writer)
        {
            base.AddAttributesToRender(writer);
            writer.AddStyleAttribute(HtmlTextWriterStyle.Position, "relative");
            writer.AddAttribute("data-orientation", Orientation.ToString());
            writer.AddAttribute("data-distance", SplitterDistance.ToString());
            writer.AddAttribute("data-increment", Increment.ToString());
            writer.AddAttribute("data-resizemode", ResizeMode.ToString());
            writer.AddAttribute("data-min1", Panel1.MinSize.ToString());
            writer.AddAttribute("data-min2", Panel2.MinSize.ToString());
            writer.AddAttribute("data-onresizing", OnClientResizing);
            writer.AddAttribute("data-onresized", OnClientResized);
        }

        protected override HtmlTextWriterTag TagKey
        {
            get { return HtmlTextWriterTag.Div; }
        }

        protected override void RenderContents(HtmlTextWriter writer)
        {
            bool vertical = Orientation == Orientation.Vertical;
            string start = vertical ? "left" : "top", end = vertical ? "right" : "bottom", size = vertical ? "width" : "height";
            string across = vertical ? "top:0;bottom:0;" : "left:0;right:0;";
            int distance = Panel1.Collapsed ? 0 : SplitterDistance;

            Panel1.Attributes["style"] = string.Format("position:absolute;overflow:auto;{0}{1}:0;{2}:{3}px;{4}", across, start, size, distance, Panel1.Collapsed ? "display:none;" : "");
            Panel1.RenderControl(writer);

            writer.Write("<div style=\"position:absolute;{0}{1}:{2}px;{3}:{4}px;background:#ccc;z-index:1;cursor:{5}\" onmousedown=\"return C1WebSplitter_Drag(event, '{6}')\">",
                across, start, distance, size, BarSize, vertical ? "col-resize" : "row-resize", ClientID);
            for (int panel = 1; panel <= 2; panel++)
                if ((panel == 1 ? Panel1 : Panel2).Collapsible)
                    writer.Write("<button type=\"button\" style=\"padding:0;font-size:8px\" onmousedown=\"C1WebSplitter_Collapse(event, '{0}', {1})\">{2}</button>",
                        ClientID, panel, panel == 1 ? (vertical ? "&lt;" : "^") : (vertical ? "&gt;" : "v"));
            writer.Write("</div>");

            Panel2.Attributes["style"] = string.Format("position:absolute;overflow:auto;{0}{1}:{2}px;{3}:0;{4}", across, start, distance + BarSize, end, Panel2.Collapsed ? "display:none;" : "");
            Panel2.RenderControl(writer);
        }
    }
}
