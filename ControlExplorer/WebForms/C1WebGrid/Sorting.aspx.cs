/*
 * Changes the text of the grid's pager row as the row is created. Link and hyperlink page numbers
 * get brackets around them, and the plain label gets a "Page" prefix. The grid calls this handler
 * for every item it creates, so the check on item type limits the change to pager rows.
 */
using System;
using System.Web;
using System.Web.Security;
using System.Web.UI;
using System.Web.UI.HtmlControls;
using System.Web.UI.WebControls;
using System.Web.UI.WebControls.WebParts;
using C1.Web.C1WebGrid;

namespace ControlExplorer.C1WebGrid {
	[C1Description("This example demonstrates automatic sorting in conjunction with a custom pager row.")]
	[C1Instructions("Click a column header to change the sort order, or click a link in the pager row to display the appropriate page for the current sort order. After clicking, note the brief appearance of an animated icon, which indicates that a callback is in progress. Without AJAX, the functionality is the same, but a full postback is required.")]
	public class Sorting : C1WebPage {
		protected C1.Web.C1WebGrid.C1WebGrid C1WebGrid1;
		protected SqlDataSource SqlDataSource1;

		protected void Page_Load(object sender, EventArgs e) {
		}

		protected void C1WebGrid1_ItemCreated(object sender, C1ItemEventArgs e) {
			// Only pager rows are changed. Header, data and other rows pass through unchanged.
			if(e.Item.ItemType == C1ListItemType.Pager) {
				// Treats the pager row's first control as the cell that holds every pager entry.
				TableCell cell = e.Item.Controls[0] as TableCell;
				// Steps by two, so only controls at even positions are changed and those at odd
				// positions are left as they are.
				for (int i = 0; i < cell.Controls.Count; i += 2)
				{
					object control = cell.Controls[i];
					
					if (control is LinkButton)
					{
						LinkButton btn = (LinkButton)control;
						// For example, a link showing "2" becomes "[ 2 ]".
						btn.Text = "[ " + btn.Text + " ]";
					} else if (control is HyperLink) {
						HyperLink link = (HyperLink)control;
						link.Text = "[ " + link.Text + " ]";
					} else {
						// Any control at an even position that is neither kind of link must be a
						// Label, or this direct cast throws. A label showing "3" becomes "Page 3".
						Label label = (Label) control;
						label.Text = "Page " + label.Text;	
					}
					
				}
			}
		}
	}
}
