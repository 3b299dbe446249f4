/*
 * Code-behind for the fixed-column scrolling demo page, holding fields for a grid and its SQL data
 * source. Scrolling, fixed columns and sorting are all grid settings, so this class has nothing to
 * do at run time.
 */
using System;
using System.Linq;
using System.Web;
using System.Web.Security;
using System.Web.UI;
using System.Web.UI.HtmlControls;
using System.Web.UI.WebControls;
using System.Web.UI.WebControls.WebParts;

namespace ControlExplorer.C1WebGrid {
	[C1Description("This example demonstrates horizontal scrolling with fixed columns.")]
	[C1Instructions("At design time, set the grid's Width property to a specific unit (such as 500px), then set the HScrollBar property to either Always or Automatic. You can also set the Fixed property of individual columns to True to exclude them from the horizontal scrolling region. Click a column header to change the sort order. Note that sorting is performed via AJAX callbacks even when the grid is scrollable.")]
	public class FixedColumns : C1WebPage {
		protected C1.Web.C1WebGrid.C1WebGrid C1WebGrid1;
		protected SqlDataSource SqlDataSource1;

		/// <summary>
		/// No load-time work is done here, so changes to scrolling or fixed columns belong in the
		/// grid's settings, not in this handler.
		/// </summary>
		protected void Page_Load(object sender, EventArgs e) {
		}
	}
}
