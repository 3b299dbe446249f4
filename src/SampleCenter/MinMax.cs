namespace SampleCenter
{
	using C1.Win.C1Chart;
	using System;
	using System.Drawing;
	using System.Windows.Forms;

	/// <title>Point Style Selection</title> 
	/// 
	/// <description>
	/// Illustrates two methods of Point styling available in the C1Chart - 
	/// Min/Max Point styling and Event-Based Point styling. For Min/Max point styling the
	/// named styles (such as "Max", "Min", "MajorDeviation", "MinorDeviation", "Outlier", "ExtremeOutlier") 
	/// are applied to the point styles based on the Point's Y value.
	/// For Event-Based point styling the PointStyle class provides events, such as Select, 
	/// that can be used to apply custom formatting without manually looping through or enumerating
	/// the points in the data store.
	/// </description>
	/// 
	/// <summary>
	/// Demonstrates Min/Max point styling. Named PointStyles are applied to 
	/// Points with Maximum and Minimum Y values. Each named PointStyle has 
	/// different palette colors and outline widths.
	/// </summary>
	public class MinMax : ChartSample
	{

		/// <summary>
		/// Random scatter of 25 points with named styles that mark its highest and lowest Y values.
		/// </summary>
		public override void Load(C1Chart c1chart1)
		{
			// this sample does not use the data in the C1Chart
			c1chart1.Reset();

			int numPoints = 25;

			// create the coordinate arrays
			double[] x = new double[numPoints],
				y = new double[numPoints];

			// populate the arrays with random point coordinates
			Random randomNumGenerator = new Random();
			for (int i = 0; i < numPoints; i++)
			{
				x[i] = 2 * (randomNumGenerator.NextDouble() - 0.5);
				y[i] = 2 * (randomNumGenerator.NextDouble() - 0.5);
			}

			// add the series to the chart
			ChartDataSeries series = c1chart1.ChartGroups[0].ChartData.SeriesList.AddNewSeries();
			series.Label = "Series 1";
            series.LineStyle.Pattern = LinePatternEnum.None;
			series.SymbolStyle.Color = Palette.Light3;
			series.SymbolStyle.OutlineColor = Palette.Dark3;
			series.X.CopyDataIn(x);
			series.Y.CopyDataIn(y);

			// setup the chart
			c1chart1.Legend.Visible = true;
			c1chart1.ChartGroups[0].ChartType = Chart2DTypeEnum.XYPlot;
			c1chart1.ChartArea.AxisX.SetMinMax(-1, 1);
			c1chart1.ChartArea.AxisY.SetMinMax(-1, 1);
			c1chart1.ChartArea.PlotArea.Boxed = true;

			// add a maximum point style to the chart
			PointStyle pntStyle = c1chart1.ChartGroups[0].ChartData.PointStylesList.AddNewPointStyle();
			pntStyle.Selection = PointStyleSelectionEnum.Maximum;
			// Both styles apply only to series 0, the single series added above.
			pntStyle.SeriesIndex = 0;
			pntStyle.SymbolStyle.Color = Palette.Light1;
			pntStyle.SymbolStyle.OutlineColor = Palette.Dark1;
            pntStyle.LineStyle.Pattern = LinePatternEnum.None;
			pntStyle.Label = "Max";
			// Adds a legend entry so the highlighted points are labelled "Max" and "Min".
			pntStyle.LegendEntry = true;

			// add a minimum point style to the chart
			pntStyle = c1chart1.ChartGroups[0].ChartData.PointStylesList.AddNewPointStyle();
			pntStyle.Selection = PointStyleSelectionEnum.Minimum;
			pntStyle.SeriesIndex = 0;
			pntStyle.SymbolStyle.Color = Palette.Light2;
			pntStyle.SymbolStyle.OutlineColor = Palette.Dark2;
            pntStyle.LineStyle.Pattern = LinePatternEnum.None;
			pntStyle.Label = "Min";
			pntStyle.LegendEntry = true;
		}			
	}
}
