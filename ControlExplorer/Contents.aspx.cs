/*
 * Builds the demo navigation from App_Data/PritaDex.xml on the first load. Each ASP.NET product
 * becomes a topic-bar group holding a tree, and feature, demo and variation rows are placed
 * beneath it. Every table gets an extra "node" column that holds the control made for each row. A
 * child row's parent id then finds that control in the parent table. Tables must therefore be
 * walked parent-first, and collapsing waits until every node exists.
 */
using System;
using System.IO;
using System.Data;
using System.Web;
using System.Web.Security;
using System.Web.UI;
using System.Web.UI.HtmlControls;
using System.Web.UI.WebControls;
using System.Web.UI.WebControls.WebParts;

using C1.Web.Command;

public class Contents : System.Web.UI.Page
{
    protected C1WebTopicBar C1WebTopicBar1;
    protected HtmlForm form1;

    private DataTable GetNodeTable(DataSet ds, string name)
    {
        // The indexer returns null for a missing table name, so the Columns call would then throw.
        DataTable table = ds.Tables[name];
        table.Columns.Add("node", typeof(object));
        return table;
    }

    private C1WebTreeViewItem AddChildNode(DataRow row, DataTable table, string field, string image)
    {
        // A row without this parent field yields null, which lets a demo try its product first and
        // then its feature.
        if (DBNull.Value == row[field]) { return null; }
        int pid = (int)row[field];
        string name = row["name"].ToString();

        // The parent id is used directly as a row index; for example, product_id 2 selects the
        // third product row and the control stored for it.
        object parent = table.Rows[pid]["node"];
        C1.Web.Command.C1WebTreeViewItem child = null;

        // The icon passed in is overridden for AJAX items; for example, a demo named "AJAX Paging"
        // gets ~/images/ajax.gif.
        if (name.StartsWith("AJAX")) { image = "ajax"; }

        // If the parent row has no control, such as a product filtered out by platform, neither
        // branch runs and child stays null.
        if (parent is C1WebTreeView)
        {
            C1WebTreeView tree = parent as C1WebTreeView;
            child = new C1WebTreeViewItem(name);
            child.ItemStyle.ImageUrl = string.Format("~/images/{0}.gif", image);
            tree.Items.Add(child);
        }
        else if (parent is C1WebTreeViewItem)
        {
            C1WebTreeViewItem item = parent as C1WebTreeViewItem;
            // A child group must exist before items can be added under an item.
            if (!item.HasChildGroup) { item.CreateChildGroup(); }
            child = new C1WebTreeViewItem(name);
            child.ItemStyle.ImageUrl = string.Format("~/images/{0}.gif", image);
            item.ChildGroup.Items.Add(child);

	        try
	        {
		        // Variation rows link to their demo's URL plus ?Variation=method, which the master
		        // pages read to choose the method to run. The demo's URL is already set because
		        // demos are added before variations.
		        if (row["method"]!=DBNull.Value)
		        {
    			    child.ClientScripts.Add(new ScriptDef("onclick",
	    				    string.Format("javascript:SetTitle(this, '{0} ({1})');", item.Text, child.Text)));
			        child.NavigateUrl = item.NavigateUrl + "?Variation=" + row["method"].ToString();
                    child.Target = "right";
		        }
	        }
	        catch { }
        }

	    try
	    {
		    if (row["url"]!=DBNull.Value)
		    {
                child.ClientScripts.Add(new ScriptDef("onclick",
					    string.Format("javascript:SetTitle(this, '{0}');", child.Text)));
			    // Replacing the "/PritaDex" prefix with "~" turns the stored path into an
			    // application-relative URL.
			    child.NavigateUrl = row["url"].ToString().Replace("/PritaDex","~");
                child.Target = "right";
		    }
	    }
	    catch { }

        // Storing the control lets rows of the next table level find it as their parent.
        row["node"] = child;
        return child;
    }

    private C1.Web.Command.C1WebTreeView AddRootNode(DataRow row, C1WebTopicBar bar)
    {
        // The " for ASP.NET" suffix is dropped from the group caption.
        string name = row["name"].ToString().Replace(" for ASP.NET", "");
        C1WebTopicBarGroup group = new C1WebTopicBarGroup(name);
        group.CaptionImageHeight = Unit.Pixel(29);
        bar.Groups.Add(group);
        C1.Web.Command.C1WebTreeView tree = new C1.Web.Command.C1WebTreeView();
        // Each product tree loads the same layout file.
        tree.LoadLayout(this.Page.MapPath("~/App_Data/C1WebTreeView.xml"));

        C1.Web.Command.C1WebContentItem contentItem = new C1.Web.Command.C1WebContentItem();
        group.Items.Add(contentItem);
        contentItem.Add(tree);

        row["node"] = tree;
        return tree;
    }

    private bool PopulateDemoTreeFromXml()
    {
        string filepath = this.Page.MapPath("~/App_Data/PritaDex.xml");
        if (!File.Exists(filepath)) return false;

        StringReader sr = new StringReader(File.ReadAllText(filepath));

        DataSet ds = new DataSet();
        ds.ReadXml(sr);

        DataTable productTable = GetNodeTable(ds, "product");
        DataTable featureTable = GetNodeTable(ds, "feature");
        DataTable demoTable = GetNodeTable(ds, "demo");
        DataTable variationTable = GetNodeTable(ds, "variation");

        DataView view = productTable.DefaultView;
        // Only products for this platform get a group, and their children attach beneath them.
        view.RowFilter = "Platform = 'ASP.NET'";

        foreach (DataRowView drv in view)
        {
            AddRootNode(drv.Row, C1WebTopicBar1);
        }
        foreach (DataRow row in featureTable.Rows)
        {
            AddChildNode(row, productTable, "product_id", "feature");
        }
        foreach (DataRow row in demoTable.Rows)
        {
            // A demo sits either directly under a product or under a feature.
            C1WebTreeViewItem item = AddChildNode(row, productTable, "product_id", "demo");
            if (item == null)
            {
                item = AddChildNode(row, featureTable, "feature_id", "demo");
            }
        }
        foreach (DataRow row in variationTable.Rows)
        {
            AddChildNode(row, demoTable, "demo_id", "variation");
        }
        // All trees are collapsed only after every node exists, and demo items are collapsed too.
        foreach (DataRowView drv in view)
        {
            C1WebTreeView tree = drv["node"] as C1WebTreeView;
            if (tree != null)
            {
                tree.CollapseAll();
            }
        }
        foreach (DataRow row in demoTable.Rows)
        {
            C1WebTreeViewItem item = row["node"] as C1WebTreeViewItem;
            if (item != null)
            {
                item.Collapse();
            }
        }

        return true;
    }

    protected void Page_Load(object sender, EventArgs e)
    {
		if (!IsPostBack)
		{
			// The tree is built only on the first request, not on postbacks.
			PopulateDemoTreeFromXml();
		}
    }
}
