// Stand-in for the vendor's command controls (tab strip, topic bar, tree view): groups and items
// kept as child controls, rendered as plain HTML with a line of script to switch and fold them.
using System;
using System.Collections.Generic;
using System.Collections.ObjectModel;
using System.Collections.Specialized;
using System.ComponentModel;
using System.Linq;
using System.Web;
using System.Web.UI;
using System.Web.UI.WebControls;
using System.Xml;

namespace C1.Web.Command
{
    /// <summary>The image and label padding of an item or a group header.</summary>
    public class C1WebItemStyle
    {
        public string ImageUrl { get; set; }
        public int LabelPaddingLeft { get; set; }
    }

    /// <summary>A client event of an item and the script it runs.</summary>
    public class ScriptDef
    {
        public ScriptDef(string eventName, string script)
        {
            EventName = eventName;
            Script = script;
        }

        public string EventName { get; private set; }
        public string Script { get; private set; }
    }

    static class Html
    {
        // The script that shows, hides or (with no second argument) toggles an element.
        public static void RegisterShowScript(Page page)
        {
            page.ClientScript.RegisterClientScriptBlock(typeof(Html), "show",
                "function C1WebCommand_Show(id, show) { var s = document.getElementById(id).style; s.display = show === undefined ? (s.display == 'none' ? '' : 'none') : (show ? '' : 'none'); }", true);
        }

        public static void RenderCaption(HtmlTextWriter writer, Control owner, string text, C1WebItemStyle style)
        {
            if (!string.IsNullOrEmpty(style.ImageUrl))
            {
                writer.AddAttribute(HtmlTextWriterAttribute.Src, owner.ResolveUrl(style.ImageUrl));
                writer.AddAttribute(HtmlTextWriterAttribute.Alt, "");
                writer.RenderBeginTag(HtmlTextWriterTag.Img);
                writer.RenderEndTag();
            }
            writer.AddStyleAttribute(HtmlTextWriterStyle.PaddingLeft, style.LabelPaddingLeft + "px");
            writer.RenderBeginTag(HtmlTextWriterTag.Span);
            writer.WriteEncodedText(text);
            writer.RenderEndTag();
        }

        // The items in a list (a div or ul) that a caption's script shows or hides.
        public static void RenderItems(HtmlTextWriter writer, IEnumerable<C1WebCustomItem> items, string id, bool visible, HtmlTextWriterTag list, HtmlTextWriterTag entry)
        {
            writer.AddAttribute(HtmlTextWriterAttribute.Id, id);
            if (!visible)
                writer.AddStyleAttribute(HtmlTextWriterStyle.Display, "none");
            writer.RenderBeginTag(list);
            foreach (C1WebCustomItem item in items)
            {
                writer.RenderBeginTag(entry);
                item.RenderControl(writer);
                writer.RenderEndTag();
            }
            writer.RenderEndTag();
        }
    }

    /// <summary>Groups or items: each one added is also a child control of the owner.</summary>
    public class C1WebCollection<T> : Collection<T> where T : Control
    {
        readonly Control owner;

        public C1WebCollection(Control owner)
        {
            this.owner = owner;
        }

        protected override void InsertItem(int index, T item)
        {
            base.InsertItem(index, item);
            owner.Controls.Add(item);
        }

        protected override void RemoveItem(int index)
        {
            owner.Controls.Remove(this[index]);
            base.RemoveItem(index);
        }
    }

    /// <summary>An entry of a group: a caption with an image, linked when it has a NavigateUrl.</summary>
    [ParseChildren(true)]
    public class C1WebCustomItem : Control
    {
        readonly C1WebItemStyle itemStyle = new C1WebItemStyle();
        readonly List<ScriptDef> clientScripts = new List<ScriptDef>();

        public C1WebCustomItem()
        {
        }

        public C1WebCustomItem(string text, string navigateUrl, string imageUrl)
        {
            Text = text;
            NavigateUrl = navigateUrl;
            itemStyle.ImageUrl = imageUrl;
        }

        public string Text
        {
            get { return (string)ViewState["Text"] ?? ""; }
            set { ViewState["Text"] = value; }
        }

        public string NavigateUrl
        {
            get { return (string)ViewState["NavigateUrl"] ?? ""; }
            set { ViewState["NavigateUrl"] = value; }
        }

        public string Target
        {
            get { return (string)ViewState["Target"]; }
            set { ViewState["Target"] = value; }
        }

        public C1WebItemStyle ItemStyle { get { return itemStyle; } }

        public List<ScriptDef> ClientScripts { get { return clientScripts; } }

        protected override void Render(HtmlTextWriter writer)
        {
            if (NavigateUrl.Length > 0)
                writer.AddAttribute(HtmlTextWriterAttribute.Href, ResolveUrl(NavigateUrl));
            if (!string.IsNullOrEmpty(Target))
                writer.AddAttribute(HtmlTextWriterAttribute.Target, Target);
            foreach (ScriptDef script in clientScripts)
                writer.AddAttribute(script.EventName, script.Script);
            writer.RenderBeginTag(HtmlTextWriterTag.A);
            Html.RenderCaption(writer, this, Text, itemStyle);
            writer.RenderEndTag();
        }
    }

    /// <summary>A group of items with a caption.</summary>
    [ParseChildren(true, "Items")]
    public class C1WebCustomGroup : Control
    {
        readonly C1WebCollection<C1WebCustomItem> items;

        public C1WebCustomGroup()
        {
            items = new C1WebCollection<C1WebCustomItem>(this);
        }

        public string Text
        {
            get { return (string)ViewState["Text"] ?? ""; }
            set { ViewState["Text"] = value; }
        }

        [PersistenceMode(PersistenceMode.InnerDefaultProperty)]
        public C1WebCollection<C1WebCustomItem> Items { get { return items; } }

        /// <summary>The position of the group among its owner's groups.</summary>
        public int Index
        {
            get { return Parent == null ? -1 : Parent.Controls.IndexOf(this); }
        }

        internal void RenderItems(HtmlTextWriter writer, string id, bool visible)
        {
            Html.RenderItems(writer, items, id, visible, HtmlTextWriterTag.Div, HtmlTextWriterTag.Div);
        }

        /// <summary>Keeps the items that GroupPopulate added (type, text, link, image) for later post backs.</summary>
        internal void KeepItems()
        {
            ViewState["Populated"] = items.SelectMany(item => new[] { item.GetType().FullName, item.Text, item.NavigateUrl, item.ItemStyle.ImageUrl }).ToArray();
        }

        protected override void LoadViewState(object savedState)
        {
            base.LoadViewState(savedState);
            string[] kept = (string[])ViewState["Populated"] ?? new string[0];
            for (int i = 0; i < kept.Length; i += 4)
                items.Add((C1WebCustomItem)Activator.CreateInstance(typeof(C1WebCustomItem).Assembly.GetType(kept[i]), kept[i + 1], kept[i + 2], kept[i + 3]));
        }
    }

    /// <summary>An item that holds controls.</summary>
    [ParseChildren(false)]
    public class C1WebContentItem : C1WebCustomItem
    {
        public void Add(Control control)
        {
            Controls.Add(control);
        }

        protected override void Render(HtmlTextWriter writer)
        {
            RenderChildren(writer);
        }
    }

    public class C1WebGroupEventArgs : EventArgs
    {
        public C1WebGroupEventArgs(C1WebCustomGroup group)
        {
            Group = group;
        }

        public C1WebCustomGroup Group { get; private set; }
    }

    public delegate void C1WebGroupEventHandler(object sender, C1WebGroupEventArgs e);

    /// <summary>
    /// The base of the tab strip and the topic bar: a control made of groups. Opening a group that
    /// has no items posts back and raises GroupPopulate when the page handles that event.
    /// </summary>
    [ParseChildren(true, "Groups")]
    public abstract class C1WebGroupControl : WebControl
    {
        static readonly object GroupPopulateEvent = new object();
        readonly C1WebCollection<C1WebCustomGroup> groups;

        protected C1WebGroupControl()
            : base(HtmlTextWriterTag.Div)
        {
            groups = new C1WebCollection<C1WebCustomGroup>(this);
        }

        [PersistenceMode(PersistenceMode.InnerDefaultProperty)]
        public C1WebCollection<C1WebCustomGroup> Groups { get { return groups; } }

        public event C1WebGroupEventHandler GroupPopulate
        {
            add { Events.AddHandler(GroupPopulateEvent, value); }
            remove { Events.RemoveHandler(GroupPopulateEvent, value); }
        }

        /// <summary>What opening a group runs: a post back to populate it, else the given script.</summary>
        protected string OpenScript(int index, string script)
        {
            return Groups[index].Items.Count == 0 && Events[GroupPopulateEvent] != null ? Page.ClientScript.GetPostBackEventReference(this, index.ToString()) : script;
        }

        protected void Populate(C1WebCustomGroup group)
        {
            C1WebGroupEventHandler handler = (C1WebGroupEventHandler)Events[GroupPopulateEvent];
            if (group.Items.Count > 0 || handler == null)
                return;
            handler(this, new C1WebGroupEventArgs(group));
            group.KeepItems();
        }

        protected override void OnPreRender(EventArgs e)
        {
            base.OnPreRender(e);
            Html.RegisterShowScript(Page);
        }
    }

    public class C1WebTabStripItem : C1WebCustomItem
    {
        public C1WebTabStripItem()
        {
        }

        public C1WebTabStripItem(string text, string navigateUrl, string imageUrl)
            : base(text, navigateUrl, imageUrl)
        {
        }
    }

    public class C1WebTabStripGroup : C1WebCustomGroup
    {
        public C1WebTabStripGroup()
        {
            ActiveHeaderStyle = new C1WebItemStyle();
            InactiveHeaderStyle = new C1WebItemStyle();
            MouseOverActiveHeaderStyle = new C1WebItemStyle();
            MouseOverInactiveHeaderStyle = new C1WebItemStyle();
        }

        public C1WebItemStyle ActiveHeaderStyle { get; private set; }
        public C1WebItemStyle InactiveHeaderStyle { get; private set; }
        public C1WebItemStyle MouseOverActiveHeaderStyle { get; private set; }
        public C1WebItemStyle MouseOverInactiveHeaderStyle { get; private set; }
    }

    /// <summary>
    /// Tabs: a header per group, the chosen group's items below. Choosing a tab switches on the
    /// client, or posts back and raises TabChanged when the page handles that event. A hidden field
    /// brings the chosen tab back on any post back.
    /// </summary>
    public class C1WebTabStrip : C1WebGroupControl, IPostBackEventHandler, IPostBackDataHandler
    {
        static readonly object TabChangedEvent = new object();

        public event C1WebGroupEventHandler TabChanged
        {
            add { Events.AddHandler(TabChangedEvent, value); }
            remove { Events.RemoveHandler(TabChangedEvent, value); }
        }

        public int SelectedIndex
        {
            get { return (int?)ViewState["SelectedIndex"] ?? 0; }
            set { ViewState["SelectedIndex"] = value; }
        }

        public void RaisePostBackEvent(string eventArgument)
        {
            SelectedIndex = int.Parse(eventArgument);
            Populate(Groups[SelectedIndex]);
            C1WebGroupEventHandler handler = (C1WebGroupEventHandler)Events[TabChangedEvent];
            if (handler != null)
                handler(this, new C1WebGroupEventArgs(Groups[SelectedIndex]));
        }

        public bool LoadPostData(string postDataKey, NameValueCollection postCollection)
        {
            SelectedIndex = int.Parse(postCollection[postDataKey]);
            return false;
        }

        public void RaisePostDataChangedEvent()
        {
        }

        protected override void OnPreRender(EventArgs e)
        {
            base.OnPreRender(e);
            Page.ClientScript.RegisterHiddenField(UniqueID, SelectedIndex.ToString());
        }

        protected override void RenderContents(HtmlTextWriter writer)
        {
            bool postBack = Events[TabChangedEvent] != null;
            for (int i = 0; i < Groups.Count; i++)
            {
                C1WebTabStripGroup group = (C1WebTabStripGroup)Groups[i];
                string script = "";
                for (int j = 0; j < Groups.Count; j++)
                    script += string.Format("C1WebCommand_Show('{0}_{1}', {2});", ClientID, j, i == j ? "true" : "false");
                script += string.Format("document.getElementById('{0}').value = {1};", UniqueID, i);
                writer.AddAttribute(HtmlTextWriterAttribute.Href, "javascript:void(0)");
                writer.AddAttribute(HtmlTextWriterAttribute.Onclick, postBack ? Page.ClientScript.GetPostBackEventReference(this, i.ToString()) : OpenScript(i, script));
                writer.RenderBeginTag(HtmlTextWriterTag.A);
                Html.RenderCaption(writer, this, group.Text, i == SelectedIndex ? group.ActiveHeaderStyle : group.InactiveHeaderStyle);
                writer.RenderEndTag();
                writer.Write(" ");
            }
            for (int i = 0; i < Groups.Count; i++)
                Groups[i].RenderItems(writer, ClientID + "_" + i, i == SelectedIndex);
        }
    }

    public class C1WebTopicBarItem : C1WebCustomItem
    {
        public C1WebTopicBarItem()
        {
        }

        public C1WebTopicBarItem(string text, string navigateUrl, string imageUrl)
            : base(text, navigateUrl, imageUrl)
        {
        }
    }

    public class C1WebTopicBarGroup : C1WebCustomGroup
    {
        public C1WebTopicBarGroup()
        {
        }

        public C1WebTopicBarGroup(string text)
        {
            Text = text;
        }

        public Unit CaptionImageHeight { get; set; }
    }

    /// <summary>Groups one under another, each caption showing or hiding its items.</summary>
    public class C1WebTopicBar : C1WebGroupControl, IPostBackEventHandler
    {
        public void RaisePostBackEvent(string eventArgument)
        {
            Populate(Groups[int.Parse(eventArgument)]);
        }

        protected override void RenderContents(HtmlTextWriter writer)
        {
            for (int i = 0; i < Groups.Count; i++)
            {
                C1WebTopicBarGroup group = (C1WebTopicBarGroup)Groups[i];
                string id = ClientID + "_" + i;
                writer.AddAttribute(HtmlTextWriterAttribute.Onclick, OpenScript(i, string.Format("C1WebCommand_Show('{0}')", id)));
                if (!group.CaptionImageHeight.IsEmpty)
                    writer.AddStyleAttribute(HtmlTextWriterStyle.Height, group.CaptionImageHeight.ToString());
                writer.AddAttribute(HtmlTextWriterAttribute.Class, "caption");
                writer.RenderBeginTag(HtmlTextWriterTag.Div);
                writer.WriteEncodedText(group.Text);
                writer.RenderEndTag();
                group.RenderItems(writer, id, true);
            }
        }
    }

    public class C1WebTreeViewGroup : C1WebCustomGroup
    {
    }

    /// <summary>A node of the tree: its caption and, once CreateChildGroup is called, child nodes.</summary>
    public class C1WebTreeViewItem : C1WebCustomItem
    {
        public C1WebTreeViewItem()
        {
        }

        public C1WebTreeViewItem(string text)
        {
            Text = text;
        }

        public bool Expanded
        {
            get { return (bool?)ViewState["Expanded"] ?? true; }
            set { ViewState["Expanded"] = value; }
        }

        public C1WebTreeViewGroup ChildGroup { get; private set; }

        public bool HasChildGroup { get { return ChildGroup != null; } }

        public void CreateChildGroup()
        {
            ChildGroup = new C1WebTreeViewGroup();
            Controls.Add(ChildGroup);
        }

        public void Collapse()
        {
            Expanded = false;
        }

        internal void CollapseAll()
        {
            Expanded = false;
            if (HasChildGroup)
                foreach (C1WebTreeViewItem item in ChildGroup.Items)
                    item.CollapseAll();
        }

        protected override void Render(HtmlTextWriter writer)
        {
            string id = ClientID + "_items";
            if (HasChildGroup)
                writer.Write("<a href=\"javascript:void(0)\" onclick=\"C1WebCommand_Show('{0}')\">&plusmn;</a> ", id);
            base.Render(writer);
            if (HasChildGroup)
                Html.RenderItems(writer, ChildGroup.Items, id, Expanded, HtmlTextWriterTag.Ul, HtmlTextWriterTag.Li);
        }
    }

    /// <summary>A tree of items in nested lists; LoadLayout applies the settings of a layout file.</summary>
    [ParseChildren(true, "Items")]
    public class C1WebTreeView : WebControl
    {
        readonly C1WebCollection<C1WebTreeViewItem> items;

        public C1WebTreeView()
            : base(HtmlTextWriterTag.Div)
        {
            items = new C1WebCollection<C1WebTreeViewItem>(this);
        }

        [PersistenceMode(PersistenceMode.InnerDefaultProperty)]
        public C1WebCollection<C1WebTreeViewItem> Items { get { return items; } }

        /// <summary>Sets the tree's properties from the attributes of the file's root element.</summary>
        public void LoadLayout(string fileName)
        {
            XmlDocument layout = new XmlDocument();
            layout.Load(fileName);
            foreach (XmlAttribute setting in layout.DocumentElement.Attributes)
            {
                PropertyDescriptor property = TypeDescriptor.GetProperties(this)[setting.Name];
                property.SetValue(this, property.Converter.ConvertFromInvariantString(setting.Value));
            }
        }

        public void CollapseAll()
        {
            foreach (C1WebTreeViewItem item in items)
                item.CollapseAll();
        }

        protected override void OnPreRender(EventArgs e)
        {
            base.OnPreRender(e);
            Html.RegisterShowScript(Page);
        }

        protected override void RenderContents(HtmlTextWriter writer)
        {
            Html.RenderItems(writer, items, ClientID + "_items", true, HtmlTextWriterTag.Ul, HtmlTextWriterTag.Li);
        }
    }
}
