/*
 * Code-behind for the vertical-scrolling demo page, holding fields for a grid and its SQL data
 * source. Scrolling and sorting are handled by the grid's settings.
 */
using System;
using System.Web;
using System.Web.Security;
using System.Web.UI;
using System.Web.UI.HtmlControls;
using System.Web.UI.WebControls;
using System.Web.UI.WebControls.WebParts;

namespace ControlExplorer.C1WebGrid {
	[C1Description("This example demonstrates vertical scrolling in lieu of paging.")]
	[C1Instructions("At design time, set the grid's Height property to a specific unit (such as 200px), then set the VScrollBar property to either Always or Automatic. Click a column header to change the sort order. Note that sorting is performed via AJAX callbacks even when the grid is scrollable.")]
	public class VerticalScrolling : C1WebPage {
		protected C1.Web.C1WebGrid.C1WebGrid C1WebGrid1;
		protected SqlDataSource SqlDataSource1;

		/// <summary>
		/// Empty by design: the page adds no logic at load.
		/// </summary>
		protected void Page_Load(object sender, EventArgs e) {
		}
	}
}
