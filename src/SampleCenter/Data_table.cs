namespace SampleCenter
{
	using C1.Win.C1Chart;
	using System;
	using System.Data;
	using System.Drawing;
	using System.Windows.Forms;

    /// <title>Bind To DataTable</title> 
    /// 
    /// <description>
    /// Illustrates data binding by binding C1Chart to DataTable or DataView.
    /// To setup the datasource at design-time, in the tasks pane, click on the Choose Data Source
    /// task to display the drop down list of available data sources.
    /// </description>
    /// 
    /// <summary>
    /// Illustrates Data Binding to a DataTable.
	/// </summary>
	public class Data_table : ChartSample
	{

		/// <summary>
		/// Binds one series to a seven-row table where y = x², from (0,0) to (6,36).
		/// </summary>
		public override void Load(C1Chart c1chart1)
		{
			c1chart1.Reset();

			// Create a datatable with two columns (series)
			DataTable dataTable = new DataTable("dt");
			DataColumn col = new DataColumn("x", System.Type.GetType("System.Double"));
			DataColumn col2 = new DataColumn("y", System.Type.GetType("System.Double"));

			// add the columns to the datatable
			dataTable.Columns.Add(col);
			dataTable.Columns.Add(col2);

			// add data
			DataRow dr;
			// Inclusive bound, so the table holds seven rows, x = 0 to 6.
			for (int i = 0; i <= 6; i++)
			{
				dr = dataTable.NewRow();
				dr["x"] = i;
				dr["y"] = i * i;
				dataTable.Rows.Add(dr);
			}

			dataTable.AcceptChanges();

			ChartDataSeries series2 = c1chart1.ChartGroups[0].ChartData.SeriesList.AddNewSeries();
			series2.LineStyle.Color = Palette.Dark2;
			series2.SymbolStyle.Color = Palette.Light1;
			series2.SymbolStyle.OutlineColor = Palette.Dark1;

			// point the ChartData at the datatable
			c1chart1.DataSource = dataTable;

			// bind the chart series to column data
			series2.X.DataField = "x";
			// Field names must match the column names "x" and "y".
			series2.Y.DataField = "y";
		}
	}
}
