// Stand-in for the vendor's web grid: the rows of its data source control in a plain HTML table,
// with a numeric pager, sorting by a header, editing of a row updated through the data source,
// grouping by columns (group header rows with sums) that post back links move and remove, and fixed
// columns that stay at the left while the grid scrolls.
using System;
using System.Collections;
using System.Collections.Generic;
using System.Collections.ObjectModel;
using System.Collections.Specialized;
using System.Linq;
using System.Web;
using System.Web.UI;
using System.Web.UI.WebControls;

namespace C1.Web.C1WebGrid
{
    public enum C1ListItemType
    {
        Header,
        Item,
        AlternatingItem,
        EditItem,
        GroupHeader,
        Pager
    }

    /// <summary>Where a grouped column shows its group's row; None leaves the column ungrouped.</summary>
    public enum C1GroupPosition
    {
        None,
        Header
    }

    /// <summary>What a column shows in the group header rows.</summary>
    public enum C1AggregateEnum
    {
        None,
        Sum
    }

    public enum C1ScrollBar
    {
        None,
        Automatic,
        Always
    }

    /// <summary>A row of the grid.</summary>
    public class C1GridItem : TableRow
    {
        public C1GridItem(C1ListItemType itemType)
        {
            ItemType = itemType;
        }

        public C1ListItemType ItemType { get; private set; }
    }

    public class C1ItemEventArgs : EventArgs
    {
        public C1ItemEventArgs(C1GridItem item)
        {
            Item = item;
        }

        public C1GridItem Item { get; private set; }
    }

    public delegate void C1ItemEventHandler(object sender, C1ItemEventArgs e);

    public class C1GroupColMovedEventArgs : EventArgs
    {
    }

    public delegate void C1GroupColMovedEventHandler(object sender, C1GroupColMovedEventArgs e);

    public class C1GroupInfo
    {
        readonly TableItemStyle headerStyle = new TableItemStyle();

        public C1GroupPosition Position { get; set; }

        public TableItemStyle HeaderStyle { get { return headerStyle; } }
    }

    /// <summary>A column; Visible and the group header's style are kept in the grid's view state.</summary>
    public class C1Column : IStateManager
    {
        readonly StateBag state = new StateBag();
        readonly C1GroupInfo groupInfo = new C1GroupInfo();

        public string HeaderText { get; set; }

        /// <summary>Kept out of horizontal scrolling: its cells are sticky, placed by a script.</summary>
        public bool Fixed { get; set; }

        public C1AggregateEnum Aggregate { get; set; }

        public bool Visible
        {
            get { return (bool?)state["Visible"] ?? true; }
            set { state["Visible"] = value; }
        }

        public C1GroupInfo GroupInfo { get { return groupInfo; } }

        /// <summary>Fills the column's cell in the row of a data item (row: its index on the page).</summary>
        internal virtual void InitializeCell(TableCell cell, object dataItem, int row, bool editing)
        {
        }

        bool IStateManager.IsTrackingViewState { get { return ((IStateManager)state).IsTrackingViewState; } }

        void IStateManager.TrackViewState()
        {
            ((IStateManager)state).TrackViewState();
            ((IStateManager)groupInfo.HeaderStyle).TrackViewState();
        }

        object IStateManager.SaveViewState()
        {
            return new Pair(((IStateManager)state).SaveViewState(), ((IStateManager)groupInfo.HeaderStyle).SaveViewState());
        }

        void IStateManager.LoadViewState(object savedState)
        {
            Pair pair = (Pair)savedState;
            ((IStateManager)state).LoadViewState(pair.First);
            ((IStateManager)groupInfo.HeaderStyle).LoadViewState(pair.Second);
        }
    }

    /// <summary>A column showing a field of the data, a text box in the row being edited.</summary>
    public class C1BoundColumn : C1Column
    {
        public string DataField { get; set; }
        public string DataFormatString { get; set; }
        public bool ReadOnly { get; set; }

        internal string Format(object value)
        {
            return string.IsNullOrEmpty(DataFormatString) ? Convert.ToString(value) : string.Format(DataFormatString, value);
        }

        internal object Value(object dataItem)
        {
            return DataBinder.Eval(dataItem, DataField);
        }

        internal override void InitializeCell(TableCell cell, object dataItem, int row, bool editing)
        {
            if (editing && !ReadOnly)
                cell.Controls.Add(new TextBox { ID = DataField, Text = Convert.ToString(Value(dataItem)) });
            else
                cell.Text = HttpUtility.HtmlEncode(Format(Value(dataItem)));
        }
    }

    /// <summary>A column of Edit links, and Update and Cancel in the row being edited.</summary>
    public class C1EditCommandColumn : C1Column
    {
        public C1EditCommandColumn()
        {
            EditText = "Edit";
            UpdateText = "Update";
            CancelText = "Cancel";
        }

        public string EditText { get; set; }
        public string UpdateText { get; set; }
        public string CancelText { get; set; }

        internal override void InitializeCell(TableCell cell, object dataItem, int row, bool editing)
        {
            if (editing)
            {
                cell.Controls.Add(C1WebGrid.Command("Update", 0, UpdateText));
                cell.Controls.Add(new LiteralControl(" "));
                cell.Controls.Add(C1WebGrid.Command("Cancel", 0, CancelText));
            }
            else
                cell.Controls.Add(C1WebGrid.Command("Edit", row, EditText));
        }
    }

    /// <summary>
    /// The grid. Its rows are made from the data at PreRender, and on a post back also before its
    /// events (links bubble their commands to the grid), from the state kept in view state.
    /// </summary>
    public class C1WebGrid : DataBoundControl, INamingContainer
    {
        static readonly object ItemCreatedEvent = new object();
        static readonly object GroupColumnMovedEvent = new object();
        readonly List<C1Column> columns = new List<C1Column>();
        readonly TableItemStyle headerStyle = new TableItemStyle();
        readonly TableItemStyle itemStyle = new TableItemStyle();
        readonly TableItemStyle alternatingItemStyle = new TableItemStyle();
        readonly TableItemStyle pagerStyle = new TableItemStyle();
        C1GridItem editItem;
        object editKey;

        // Each cell of a fixed column stands right of the fixed cells before it in its row.
        const string FixScript = @"(function (rows) {
  for (var i = 0; i < rows.length; i++)
    for (var j = 0, left = 0, c; c = rows[i].cells[j]; j++)
      if (c.style.position == 'sticky') { c.style.left = left + 'px'; left += c.offsetWidth; }
})(document.getElementById('{0}').getElementsByTagName('tr'));";

        public C1WebGrid()
        {
            PageSize = 10;
        }

        [PersistenceMode(PersistenceMode.InnerProperty)]
        public List<C1Column> Columns { get { return columns; } }

        public TableItemStyle HeaderStyle { get { return headerStyle; } }
        public TableItemStyle ItemStyle { get { return itemStyle; } }
        public TableItemStyle AlternatingItemStyle { get { return alternatingItemStyle; } }
        public TableItemStyle PagerStyle { get { return pagerStyle; } }

        public bool AllowPaging { get; set; }
        public int PageSize { get; set; }
        public bool AllowSorting { get; set; }
        public bool AllowGrouping { get; set; }
        public bool AllowColMoving { get; set; }
        public string DataKeyField { get; set; }
        public C1ScrollBar HScrollBar { get; set; }
        public C1ScrollBar VScrollBar { get; set; }

        /// <summary>
        /// CurrentPageIndex is private here and changed only by the grid's own pager links, unlike
        /// the vendor's grid, where it is a public property that the page sets.
        /// </summary>
        int CurrentPageIndex
        {
            get { return (int?)ViewState["CurrentPageIndex"] ?? 0; }
            set { ViewState["CurrentPageIndex"] = value; }
        }

        /// <summary>
        /// EditItemIndex is private here and changed only by the grid's own Edit, Update, Cancel
        /// and Page links, unlike the vendor's grid, where page code sets this public property, for
        /// example in an EditCommand handler.
        /// </summary>
        int EditItemIndex
        {
            get { return (int?)ViewState["EditItemIndex"] ?? -1; }
            set { ViewState["EditItemIndex"] = value; }
        }

        /// <summary>"[Field]" or "[Field] DESC", set by a click on a header.</summary>
        string SortExpression
        {
            get { return (string)ViewState["SortExpression"]; }
            set { ViewState["SortExpression"] = value; }
        }

        /// <summary>The grouped columns in order: at first those whose GroupInfo has a Position.</summary>
        public ReadOnlyCollection<C1BoundColumn> GroupedColumns
        {
            get
            {
                string grouped = (string)ViewState["GroupedColumns"];
                IEnumerable<C1Column> list = grouped == null
                    ? columns.Where(c => c.GroupInfo.Position != C1GroupPosition.None)
                    : grouped.Split(new[] { ',' }, StringSplitOptions.RemoveEmptyEntries).Select(i => columns[int.Parse(i)]);
                return list.Cast<C1BoundColumn>().ToList().AsReadOnly();
            }
        }

        public event C1ItemEventHandler ItemCreated
        {
            add { Events.AddHandler(ItemCreatedEvent, value); }
            remove { Events.RemoveHandler(ItemCreatedEvent, value); }
        }

        public event C1GroupColMovedEventHandler GroupColumnMoved
        {
            add { Events.AddHandler(GroupColumnMovedEvent, value); }
            remove { Events.RemoveHandler(GroupColumnMovedEvent, value); }
        }

        protected override HtmlTextWriterTag TagKey { get { return HtmlTextWriterTag.Div; } }

        internal static LinkButton Command(string name, int argument, string text)
        {
            return new LinkButton { ID = name + argument, CommandName = name, CommandArgument = argument.ToString(), Text = text };
        }

        protected override void CreateChildControls()
        {
            if (Page.IsPostBack)
                DataBind();
        }

        protected override void OnPreRender(EventArgs e)
        {
            // Made again, so that what the events changed shows.
            RequiresDataBinding = true;
            base.OnPreRender(e);
            if (columns.Any(c => c.Fixed))
                Page.ClientScript.RegisterStartupScript(typeof(C1WebGrid), ClientID, FixScript.Replace("{0}", ClientID), true);
        }

        protected override DataSourceSelectArguments CreateDataSourceSelectArguments()
        {
            // The groups' rows stand together: sorted by the grouped columns first.
            List<string> sort = GroupedColumns.Select(c => "[" + c.DataField + "]").ToList();
            if (SortExpression != null && !sort.Any(SortExpression.StartsWith))
                sort.Add(SortExpression);
            return new DataSourceSelectArguments(string.Join(", ", sort));
        }

        protected override void PerformDataBinding(IEnumerable data)
        {
            Controls.Clear();
            editItem = null;
            List<object> rows = data.Cast<object>().ToList();
            List<C1Column> visible = columns.Where(c => c.Visible).ToList();
            List<C1BoundColumn> groups = GroupedColumns.ToList();
            int pages = (rows.Count + PageSize - 1) / PageSize;
            if (AllowPaging)
                rows = rows.Skip(CurrentPageIndex * PageSize).Take(PageSize).ToList();
            if (AllowGrouping)
                Controls.Add(GroupArea(groups));
            // The rows are made anew each time: their own view state is not kept.
            Table table = new Table { EnableViewState = false };
            Controls.Add(table);

            C1GridItem header = new C1GridItem(C1ListItemType.Header);
            foreach (C1Column column in visible)
            {
                TableHeaderCell cell = new TableHeaderCell();
                header.Cells.Add(cell);
                Fix(cell, column);
                int index = columns.IndexOf(column);
                bool bound = column is C1BoundColumn;
                if (AllowSorting && bound)
                    cell.Controls.Add(Command("Sort", index, column.HeaderText));
                else
                    cell.Controls.Add(new LiteralControl(HttpUtility.HtmlEncode(column.HeaderText)));
                if (AllowGrouping && AllowColMoving && bound && !groups.Contains(column))
                    cell.Controls.Add(Command("Group", index, " [group]"));
            }
            Add(table, header, headerStyle);

            for (int row = 0; row < rows.Count; row++)
            {
                for (int level = 0; level < groups.Count; level++)
                    if (row == 0 || !SameGroup(rows[row - 1], rows[row], groups, level))
                        AddGroupHeader(table, rows, row, groups, level, visible);
                bool editing = row == EditItemIndex;
                C1GridItem item = new C1GridItem(editing ? C1ListItemType.EditItem : row % 2 == 0 ? C1ListItemType.Item : C1ListItemType.AlternatingItem);
                foreach (C1Column column in visible)
                {
                    TableCell cell = new TableCell();
                    item.Cells.Add(cell);
                    Fix(cell, column);
                    column.InitializeCell(cell, rows[row], row, editing);
                }
                if (editing)
                {
                    editItem = item;
                    editKey = DataBinder.Eval(rows[row], DataKeyField);
                }
                Add(table, item, row % 2 == 0 ? itemStyle : alternatingItemStyle);
            }

            if (AllowPaging)
            {
                // Numbers of the pages, separated by a space; the current page is a Label.
                C1GridItem pager = new C1GridItem(C1ListItemType.Pager);
                TableCell cell = new TableCell { ColumnSpan = visible.Count };
                pager.Cells.Add(cell);
                for (int page = 0; page < pages; page++)
                {
                    if (page > 0)
                        cell.Controls.Add(new LiteralControl(" "));
                    string number = (page + 1).ToString();
                    cell.Controls.Add(page == CurrentPageIndex ? new Label { Text = number } : (Control)Command("Page", page, number));
                }
                Add(table, pager, pagerStyle);
            }
        }

        // A fixed column's cell keeps its place and covers, with its row's background, what scrolls under it.
        static void Fix(TableCell cell, C1Column column)
        {
            if (!column.Fixed)
                return;
            cell.Style["position"] = "sticky";
            cell.Style["background-color"] = "inherit";
        }

        void Add(Table table, C1GridItem item, TableItemStyle style)
        {
            item.MergeStyle(style);
            C1ItemEventHandler handler = (C1ItemEventHandler)Events[ItemCreatedEvent];
            if (handler != null)
                handler(this, new C1ItemEventArgs(item));
            table.Rows.Add(item);
        }

        static bool SameGroup(object a, object b, List<C1BoundColumn> groups, int level)
        {
            for (int i = 0; i <= level; i++)
                if (!Equals(groups[i].Value(a), groups[i].Value(b)))
                    return false;
            return true;
        }

        // The row that opens a group: the column's name and value, then the sums of its rows.
        void AddGroupHeader(Table table, List<object> rows, int first, List<C1BoundColumn> groups, int level, List<C1Column> visible)
        {
            C1BoundColumn column = groups[level];
            List<object> group = rows.Skip(first).TakeWhile(row => SameGroup(rows[first], row, groups, level)).ToList();
            C1GridItem item = new C1GridItem(C1ListItemType.GroupHeader);
            List<C1BoundColumn> sums = visible.OfType<C1BoundColumn>().Where(c => c.Aggregate == C1AggregateEnum.Sum).ToList();
            item.Cells.Add(new TableCell
            {
                ColumnSpan = visible.Count - sums.Count,
                Text = HttpUtility.HtmlEncode(column.HeaderText + ": " + column.Format(column.Value(rows[first])))
            });
            foreach (C1BoundColumn sum in sums)
                item.Cells.Add(new TableCell { Text = HttpUtility.HtmlEncode(sum.Format(group.Sum(row => Convert.ToDecimal(sum.Value(row))))) });
            Add(table, item, column.GroupInfo.HeaderStyle);
        }

        // The grouped columns above the table; moving a column in or out raises GroupColumnMoved.
        Panel GroupArea(List<C1BoundColumn> groups)
        {
            Panel area = new Panel { CssClass = "gridGroupArea", EnableViewState = false };
            area.Controls.Add(new LiteralControl(groups.Count == 0 ? "Group by: click [group] in a column's header" : "Group by:"));
            for (int i = 0; i < groups.Count; i++)
            {
                area.Controls.Add(new LiteralControl(" " + HttpUtility.HtmlEncode(groups[i].HeaderText) + " "));
                if (!AllowColMoving)
                    continue;
                if (i > 0)
                    area.Controls.Add(Command("MoveLeft", i, "&laquo;"));
                area.Controls.Add(Command("Ungroup", i, "[x]"));
            }
            return area;
        }

        /// <summary>
        /// This stub acts on the Sort, Page, Edit, Update and Cancel commands itself and raises no
        /// event for them. The vendor's grid raises command events such as EditCommand,
        /// UpdateCommand and CancelCommand, and the page's handlers change the edited row or update
        /// the data.
        /// </summary>
        protected override bool OnBubbleEvent(object source, EventArgs args)
        {
            CommandEventArgs command = args as CommandEventArgs;
            if (command == null)
                return false;
            int argument = int.Parse((string)command.CommandArgument);
            List<C1BoundColumn> groups = GroupedColumns.ToList();
            switch (command.CommandName)
            {
                case "Sort":
                    string field = "[" + ((C1BoundColumn)columns[argument]).DataField + "]";
                    SortExpression = SortExpression == field ? field + " DESC" : field;
                    return true;
                case "Page":
                    CurrentPageIndex = argument;
                    EditItemIndex = -1;
                    return true;
                case "Edit":
                    EditItemIndex = argument;
                    return true;
                case "Update":
                    Update();
                    EditItemIndex = -1;
                    return true;
                case "Cancel":
                    EditItemIndex = -1;
                    return true;
                case "Group":
                    groups.Add((C1BoundColumn)columns[argument]);
                    break;
                case "MoveLeft":
                    groups.Reverse(argument - 1, 2);
                    break;
                case "Ungroup":
                    groups.RemoveAt(argument);
                    break;
            }
            ViewState["GroupedColumns"] = string.Join(",", groups.Select(c => columns.IndexOf(c)));
            C1GroupColMovedEventHandler handler = (C1GroupColMovedEventHandler)Events[GroupColumnMovedEvent];
            if (handler != null)
                handler(this, new C1GroupColMovedEventArgs());
            return true;
        }

        // The edited row's text boxes (named by their fields) through the data source's Update.
        void Update()
        {
            OrderedDictionary keys = new OrderedDictionary();
            OrderedDictionary values = new OrderedDictionary();
            keys[DataKeyField] = editKey;
            foreach (TableCell cell in editItem.Cells)
                foreach (TextBox box in cell.Controls.OfType<TextBox>())
                    values[box.ID] = box.Text;
            GetData().Update(keys, values, null, delegate { return false; });
        }

        protected override void AddAttributesToRender(HtmlTextWriter writer)
        {
            base.AddAttributesToRender(writer);
            if (HScrollBar != C1ScrollBar.None)
                writer.AddStyleAttribute("overflow-x", HScrollBar == C1ScrollBar.Always ? "scroll" : "auto");
            if (VScrollBar != C1ScrollBar.None)
                writer.AddStyleAttribute("overflow-y", VScrollBar == C1ScrollBar.Always ? "scroll" : "auto");
        }

        protected override void TrackViewState()
        {
            base.TrackViewState();
            foreach (IStateManager column in columns)
                column.TrackViewState();
        }

        protected override object SaveViewState()
        {
            return new Pair(base.SaveViewState(), columns.Select(c => ((IStateManager)c).SaveViewState()).ToArray());
        }

        protected override void LoadViewState(object savedState)
        {
            Pair pair = (Pair)savedState;
            base.LoadViewState(pair.First);
            object[] states = (object[])pair.Second;
            for (int i = 0; i < states.Length; i++)
                ((IStateManager)columns[i]).LoadViewState(states[i]);
        }
    }
}
