/*
 * Code-behind for the editable-grid demo page, holding the grid and SQL data source fields. The
 * class adds no logic, so the grid's editing behavior comes only from how the grid itself is
 * configured.
 */
using System;
using System.Web;
using System.Web.Security;
using System.Web.UI;
using System.Web.UI.HtmlControls;
using System.Web.UI.WebControls;
using System.Web.UI.WebControls.WebParts;

namespace ControlExplorer.C1WebGrid {
	[C1Description("This example demonstrates an editable grid.")]
	[C1Instructions("At design time, check the Editing option in the grid's CallbackOptions property to enter/exit edit mode without performing a full postback. For demo purposes, database updating has been turned off.")]
	public class Editing : C1WebPage {
		protected C1.Web.C1WebGrid.C1WebGrid C1WebGrid1;
		protected SqlDataSource SqlDataSource1;

		/// <summary>
		/// Left empty on purpose: nothing runs at load, and no edit events are handled here.
		/// </summary>
		protected void Page_Load(object sender, EventArgs e) {
		}
	}
}
