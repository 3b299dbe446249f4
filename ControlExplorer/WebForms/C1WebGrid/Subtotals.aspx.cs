/*
 * Code-behind for the grouped-subtotals demo page. Its one piece of logic links a checkbox to the
 * visibility of the grid's first three columns.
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
	[C1Description("This example demonstrates AJAX-enabled hierarchical grouping with subtotals.")]
	[C1Instructions("Expand an employee record to retrieve yearly sales totals via AJAX callbacks, then expand a year to show a breakdown by country. Finally, expand a country row to show sales amounts for individual products. C1WebGrid also supports other aggregate functions in addition to summations.")]
	public class Subtotals : C1WebPage {
		protected CheckBox _checkShowAll;
		protected C1.Web.C1WebGrid.C1WebGrid C1WebGrid1;
		protected SqlDataSource SqlDataSource1;

		protected void Page_Load(object sender, EventArgs e) {
		}

		protected void _checkShowAll_CheckedChanged(object sender, EventArgs e) {
			// Needs at least three columns, each a C1Column. A shorter grid makes the index fail,
			// and any other column type turns the `as` cast into null, so the Visible assignment
			// throws.
			for (int i = 0; i < 3; i++) {
				C1.Web.C1WebGrid.C1Column col = C1WebGrid1.Columns[i] as C1.Web.C1WebGrid.C1Column;
				// Each of the three columns follows the checkbox: checked shows them and unchecked
				// hides them.
				col.Visible = _checkShowAll.Checked;
			}
		}
	}
}
