namespace SampleCenter
{
	using C1.Win.C1Chart;
	using System;
	using System.Drawing;
	using System.Windows.Forms;

	/// <title>Paint</title> 
	///
	/// <description>
	/// Illustrates drawing chart content by handling the C1Chart.Paint event.
	/// </description>
	///
	/// <summary>
	/// Draws custom chart content by handling the Paint event.
	/// </summary>
	public class Paint : ChartSample
	{

		public override void Load(C1Chart c1chart1)
		{
			// this sample does not use the data in the C1Chart
			c1chart1.Reset();

			// Sample that draws a translucent ellipse over the finished chart from the control's
			// Paint event.
			int i,
				numPoints = 10;

			// create the coordinate arrays of two series
			double[] x1 = new double[numPoints],
				x2 = new double[numPoints],
				y1 = new double[numPoints],
				y2 = new double[numPoints];

			// populate the arrays with random point coordinates
			Random randomNumGenerator = new Random();
			for (i = 0; i < numPoints; i++)
			{
				// Series 1 spans -1..1 on both axes and series 2 spans -0.5..0.5, matching the
				// fixed axis limits set below.
				x1[i] = 2 * (randomNumGenerator.NextDouble() - 0.5);
				y1[i] = 2 * (randomNumGenerator.NextDouble() - 0.5);
				x2[i] = randomNumGenerator.NextDouble() - 0.5;
				y2[i] = randomNumGenerator.NextDouble() - 0.5;
			}

			// add the first series to the chart
			ChartDataSeries series = c1chart1.ChartGroups[0].ChartData.SeriesList.AddNewSeries();
			series.Label = "Series 1";
            series.LineStyle.Pattern = LinePatternEnum.None;
			series.SymbolStyle.Color = Palette.Light1;
			series.SymbolStyle.OutlineColor = Palette.Dark1;
			series.X.CopyDataIn(x1);
			series.Y.CopyDataIn(y1);

			// add the second series to the chart
			series = c1chart1.ChartGroups[0].ChartData.SeriesList.AddNewSeries();
			series.Label = "Series 2";
            series.LineStyle.Pattern = LinePatternEnum.None;
			series.SymbolStyle.Color = Palette.Light2;
			series.SymbolStyle.OutlineColor = Palette.Dark2;
			series.X.CopyDataIn(x2);
			series.Y.CopyDataIn(y2);

			// setup the chart
			c1chart1.Legend.Visible = true;
			c1chart1.ChartGroups[0].ChartType = Chart2DTypeEnum.XYPlot;
            c1chart1.ChartArea.AxisX.SetMinMax(-1, 1);
			c1chart1.ChartArea.AxisY.SetMinMax(-1, 1);
			c1chart1.ChartArea.PlotArea.Boxed = true;

			// hookup the event to draw the ellipse
			c1chart1.Paint += new PaintEventHandler(Chart_Paint);
		}

		/// <summary>
		/// Only detaches the handler; the chart is reset by the next sample's Load.
		/// </summary>
		public override void Unload(C1Chart c1chart1)
		{
			// unhook the event
			c1chart1.Paint -= new PaintEventHandler(Chart_Paint);
		}

		private void Chart_Paint(object sender, PaintEventArgs e)
		{
            // get the chart
            C1Chart chart = (C1Chart)sender;

			int x1 = 0,
				x2 = 0,
				y1 = 0,
				y2 = 0;

			// coordinates of left bottom and right upper corners
			chart.ChartGroups[0].DataCoordToCoord(-0.75, -0.75, ref x1, ref y1);
			// The ellipse spans -0.75..0.75 in data units, so it scales with the plot; screen y
			// grows downward, so y2 is the top edge.
			chart.ChartGroups[0].DataCoordToCoord(0.75, 0.75, ref x2, ref y2);

			// draw an ellipse
			SolidBrush b = new SolidBrush(Color.FromArgb(64, Palette.Light2));
			// Height is y1 - y2, positive because the lower data corner maps to the larger screen
			// y.
			e.Graphics.FillEllipse(b, x1, y2, x2 - x1, y1 - y2);
			b.Dispose();

			Pen p = new Pen(Palette.Light2);
			e.Graphics.DrawEllipse(p, x1, y2, x2 - x1, y1 - y2);
			p.Dispose();
		}
	}
}
