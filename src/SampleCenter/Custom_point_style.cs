namespace SampleCenter
{
	using System;
	using System.Windows.Forms;
	using System.Drawing;
	using C1.Win.C1Chart;

	/// <title>Event Based Point Styling</title> 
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
	/// Demonstrates Event-Based point styling. A custom PointStyle is registered to the
	/// PointStyle.Select event which gets invoked for each point in the C1Chart ChartGroup;
	/// the event is handled by the PointStyle_Select() method  A Point's color (fill, symbol and outline) 
	/// and outline width are set: the fill is based upon the Y value of the Point - the 
	/// PointStyle_Select method marks a Point as selected and the PointStyle then applies changes 
	/// in format to the Point automatically.
	/// </summary>
	public class Custom_point_style : ChartSample
	{
		/// <summary>
		/// Kept so the Select handler can read the data of the chart it was loaded into.
		/// </summary>
		private C1Chart _c1chart1;

		public override void Load(C1Chart c1chart1)
		{
			_c1chart1 = c1chart1;
			c1chart1.Reset();

			// initialize the data arrays
			int numPoints = 100;
			double[] x = new double[numPoints];
			double[] y = new double[numPoints];
			Random rnd = new Random();
			for (int i = 0; i < numPoints; ++i)
			{
				x[i] = i;
				// x steps by 1 and y = sin(0.25·x), so 100 points cover about four periods.
				y[i] = Math.Sin(0.25 * i);
			}

			// add series to the ChartData
			ChartDataSeries series = c1chart1.ChartGroups[0].ChartData.SeriesList.AddNewSeries();
			series.X.CopyDataIn(x);
			series.Y.CopyDataIn(y);
			series.LineStyle.Color = Color.Gray;

			// setup the chart
			c1chart1.ChartGroups[0].ChartType = Chart2DTypeEnum.XYPlot;
			c1chart1.ChartArea.AxisY.SetMinMax(-1, 1);
			c1chart1.ChartArea.PlotArea.Boxed = true;

			// add a point style and register to the selection event
			PointStyle pntStyle = c1chart1.ChartGroups[0].ChartData.PointStylesList.AddNewPointStyle();
			// DataRange makes the style consult the Select handler per point, which decides
			// whether the point is styled.
			pntStyle.Selection = PointStyleSelectionEnum.DataRange;
			pntStyle.SymbolStyle.Size = 4;
			pntStyle.Select += new PointStyleSelectEventHandler(PointStyle_Select);
		}

		/// <summary>
		/// Sets alpha in proportion to |y| against the extreme on the same side: with yMax = 1, y =
		/// 0.5 gives 255·0.5 = 127.
		/// </summary>
		private void PointStyle_Select(object sender, PointStyleSelectEventArgs e)
		{
			// get the y value
			double yVal = System.Convert.ToDouble(_c1chart1.ChartGroups[0].ChartData[e.SeriesIndex].Y[e.PointIndex]);
			double yMax = _c1chart1.ChartGroups[0].ChartData.MaxY;
			double yMin = _c1chart1.ChartGroups[0].ChartData.MinY;
			ChartDataSeries series = _c1chart1.ChartGroups[0].ChartData[e.SeriesIndex];

			// get the PointStyle object
			PointStyle pntStyle = (PointStyle)sender;
			// change the fill color based upon the y value
			if (yVal > 0)
			{
				// yVal over 0 and a positive yMax keep the alpha between 0 and 255.
				pntStyle.SymbolStyle.Color = Color.FromArgb((int)(255 * (1.0 - ((yMax - yVal) / yMax))), Palette.Dark1);
			}
			else
			{
				// Negative values use magnitudes, so the deepest minimum gives full alpha and
				// points near zero fade out.
				yVal = Math.Abs(yVal);
				yMin = Math.Abs(yMin);
				pntStyle.SymbolStyle.Color = Color.FromArgb((int)(255 * (1.0 - ((yMin - yVal) / yMin))), Palette.Dark2);
			}

			// set selected to true
			e.Selected = true;
		}
	}
}
