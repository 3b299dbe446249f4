namespace SampleCenter
{
	using C1.Win.C1Chart;
	using System;
	using System.Windows.Forms;
    using System.Data;
    using System.Data.OleDb; // for AccesSQL

	/// <title>Data Binding</title> 
	/// 
	/// <description>
	/// Illustrates binding to a relational data set. 
	/// Observe that the chart series names are derived from the column names setup in 
	/// the SQL acting on the data source.
	/// To setup the datasource at design-time, in the tasks pane, click on the Choose Data Source
	/// task to display the drop down list of available data sources.
	/// </description>
	/// 
	/// <summary>
	/// Illustrates data binding to a relational data set. 
	/// </summary>
	public class NorthWindDB : ChartSample
	{

		/// <summary>
		/// Bar chart of product stock and order counts bound to a query on the sample product
		/// database; any load error is shown in the header instead.
		/// </summary>
		public override void Load(C1Chart c1chart1)
		{
			c1chart1.Reset();

			// retrieve data
			DataTable dataTable = null;
			try
			{
				// setup .NET Version connection to sample NorthWind database
				string dbPath = System.Environment.SystemDirectory.Substring(0, 1) + @":\Program Files\ComponentOne Studio.NET\common\nwind.mdb";
				string connStrAccess = @"Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" + dbPath + ";" + @"Mode=Share Deny None;";
				string strSQLAccess = "SELECT CategoryID, ProductName, UnitsInStock, UnitsOnOrder, ReorderLevel FROM Products ORDER BY UnitsInStock DESC";
				OleDbDataAdapter odadp = new OleDbDataAdapter(strSQLAccess, connStrAccess);
				dataTable = new DataTable();
				odadp.Fill(dataTable);
			}
			catch (Exception ex)
			{
				c1chart1.Header.Visible = true;
				c1chart1.Header.Text = ex.ToString();
				c1chart1.Header.Style.ForeColor = System.Drawing.Color.Red;
				// Returns before any series is added, leaving only the header error on the reset
				// chart.
				return;
			}

			// bind to columns 
			ChartDataSeries inStock = c1chart1.ChartGroups[0].ChartData.SeriesList.AddNewSeries();
			inStock.Label = "In Stock";
			inStock.FillStyle.Color1 = Palette.Light1;

			ChartDataSeries onOrder = c1chart1.ChartGroups[0].ChartData.SeriesList.AddNewSeries();
			onOrder.Label = "On Order";
			onOrder.FillStyle.Color1 = Palette.Light2;
			// The second series has no X field, so AutoEnumerate numbers its points by row to line
			// up with the product rows.
			onOrder.AutoEnumerate = true;

			// point the ChartData at the datatable
			c1chart1.DataSource = dataTable.DefaultView;

			// bind the chart series to column data
			inStock.X.DataField = "ProductName";
			inStock.Y.DataField = "UnitsInStock";
			// Series names come from their labels, and values from the columns named in the query.
			onOrder.Y.DataField = "UnitsOnOrder";

			// setup chart
			c1chart1.ChartGroups[0].ChartType = Chart2DTypeEnum.Bar;
			c1chart1.ChartGroups[0].Bar.ClusterWidth = 75;
			// Inverted turns the bars horizontal, with product names on the vertical axis.
			c1chart1.ChartArea.Inverted = true;
			c1chart1.ChartArea.Margins.SetMargins(0, 0, 0, 0);

			// enable the X axis scrollbar
			c1chart1.ChartArea.AxisX.ScrollBar.Visible = true;
			c1chart1.ChartArea.AxisX.ScrollBar.Min = -0.5;
			// Range -0.5 to rows - 0.5 spans every bar's half-width; with 77 rows the max is 76.5.
			c1chart1.ChartArea.AxisX.ScrollBar.Max = dataTable.Rows.Count -0.5;
			// Scale 0.1 shows about a tenth of the range at a time.
			c1chart1.ChartArea.AxisX.ScrollBar.Scale = 0.1;
			c1chart1.ChartArea.AxisX.ScrollBar.Appearance = ScrollBarAppearanceEnum.Office2007;

			c1chart1.ChartArea.AxisX.OnTop = true;
			c1chart1.ChartArea.AxisY.OnTop = true;
			c1chart1.Legend.Visible = true;
			c1chart1.Legend.Text = "Units";
		}
			
	}
}
