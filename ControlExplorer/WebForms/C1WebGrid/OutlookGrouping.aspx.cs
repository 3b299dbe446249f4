/*
 * Gives the headers of grouped columns alternating CSS classes whenever a column is dragged into
 * or within the grouping area. The style follows each column's position in the grouped list, so it
 * is worked out again after every move.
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
	[C1Description("This example shows Outlook-style grouping using drag-and-drop on the client.")]
	[C1Instructions("By setting the AllowGrouping and AllowColMoving properties, the grid automatically handles everything needed to display grouped items.")]
	public class OutlookGrouping : C1WebPage {
		protected C1.Web.C1WebGrid.C1WebGrid C1WebGrid1;
		protected SqlDataSource SqlDataSource1;

		protected void Page_Load(object sender, EventArgs e) {
		}

		/// <summary>
		/// Runs after a group column moves. It restyles every grouped column, not just the moved
		/// one, because a move can change the position of the others.
		/// </summary>
		protected void C1WebGrid1_GroupColumnMoved(object sender, C1GroupColMovedEventArgs e) {
			for (int i = 0; i < C1WebGrid1.GroupedColumns.Count; i++) {
				// Even positions get the outline class and odd ones the alternate class. For three
				// groups, positions 0, 1 and 2 get gridOutline, gridAltOutline and gridOutline.
				string cssClass = (i%2 == 0) ? "gridOutline" : "gridAltOutline";
				C1WebGrid1.GroupedColumns[i].GroupInfo.HeaderStyle.CssClass = cssClass;
			}

		}
	}
}
