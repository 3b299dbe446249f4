namespace SampleCenter
{
	using C1.Win.C1Chart;
	using System;
	using System.Drawing;
	using System.Windows.Forms;

    /// <title>Data coordinates</title> 
    /// 
    /// <description>
    /// Illustrates conversion between data view coordinates and chart view coordinates. 
    /// </description>
    /// 
    /// <summary>
    /// Converts screen coordinates into data coordinates, finds the closest point to the data coordinates.
    /// </summary>
    public class DataCoordinates : ChartSample
	{
        private Control[] _controls;
        private TextBox tbCoordinates;
        /// <summary>
        /// Created once and cached; tbCoordinates is set here and read by the mouse handler, so this must run
        /// before mouse moves reach it.
        /// </summary>
        protected override Control[] Controls
        {
            get
            {
                if (_controls == null)
                {
                    tbCoordinates = new TextBox();
                    tbCoordinates.Location = new Point(10, 0);
                    tbCoordinates.Width = 100;
                    tbCoordinates.ReadOnly = true;
                    tbCoordinates.TextAlign = HorizontalAlignment.Center;
                    _controls = new Control[] { tbCoordinates };
                }
                return _controls;
            }
        }

        public override void Unload(C1Chart c1chart1)
        {
			c1chart1.MouseMove -= new MouseEventHandler(Chart_MouseMove);
			base.Unload(c1chart1);
        }

		public override void Load(C1Chart c1chart1)
		{
			base.Load(c1chart1);

			c1chart1.Reset();

			int nPoints = 20;

			double[] x = new double[nPoints];
			double[] y = new double[nPoints];

			Random random = new Random();

			// populate the arrays with random point coordinates
			for (int i = 0; i < nPoints; i++)
			{
				x[i] = 2 * (random.NextDouble() - 0.5);
				y[i] = 2 * (random.NextDouble() - 0.5);
			}

			ChartDataSeries series = c1chart1.ChartGroups[0].ChartData.SeriesList.AddNewSeries();
			series.Label = "Series 1";
			series.LineStyle.Pattern = LinePatternEnum.None;
			series.SymbolStyle.Color = Palette.Light2;
			series.SymbolStyle.OutlineColor = Palette.Dark2;
			series.X.CopyDataIn(x);
			series.Y.CopyDataIn(y);
			c1chart1.Legend.Visible = true;
			c1chart1.ChartGroups[0].ChartType = Chart2DTypeEnum.XYPlot;

			// Highlight style for the point nearest the mouse; index -1 on both means it marks no
			// point yet.
			PointStyle pntStyle = c1chart1.ChartGroups[0].ChartData.PointStylesList.AddNewPointStyle();
			pntStyle.SymbolStyle.Color = Palette.Light1;
			pntStyle.SymbolStyle.OutlineColor = Palette.Dark1;
			pntStyle.SymbolStyle.Size = 10;
			pntStyle.SeriesIndex = -1;
			pntStyle.PointIndex = -1;

			c1chart1.ChartArea.AxisX.SetMinMax(-1, 1);
			c1chart1.ChartArea.AxisY.SetMinMax(-1, 1);
			c1chart1.ChartArea.PlotArea.Boxed = true;

			c1chart1.MouseMove += new MouseEventHandler(Chart_MouseMove);
		}

		private void Chart_MouseMove(object sender, MouseEventArgs e)
		{
			// get the chart
			C1Chart chart = (C1Chart)sender;
			// Bounds are built from the plot area location and size, so the test matches what
			// CoordToDataCoord maps.
			Rectangle plotArea = new Rectangle(chart.ChartArea.PlotArea.Location, chart.ChartArea.PlotArea.Size);
			PointStyle currentPoint = this.c1chart1.ChartGroups[0].ChartData.PointStylesList[0];

			// check whether the mouse is within the plot area
			if (plotArea.Contains(e.X, e.Y))
			{
				chart.Cursor = Cursors.Cross;

				double x = 0, y = 0;

				// convert screen coordinates into data coordinates
				chart.ChartGroups[0].CoordToDataCoord(e.X, e.Y, ref x, ref y);
				tbCoordinates.Text = string.Format("x = {0:0.00}, y = {1:0.00}", x, y);

				// find the closest series and point index
				int seriesIndex = -1, pointIndex = -1, distance = -1;
				// Fills the indexes of the nearest point using both X and Y distance; the
				// highlight style then moves to that point.
				chart.ChartGroups[0].CoordToDataIndex(e.X, e.Y, CoordinateFocusEnum.XandYCoord, ref seriesIndex, ref pointIndex, ref distance);
				currentPoint.SeriesIndex = seriesIndex;
				currentPoint.PointIndex = pointIndex;
			}
			else
			{
				chart.Cursor = Cursors.Default;
				tbCoordinates.Text = "";
				// Resets to -1 so nothing stays highlighted once the mouse leaves the plot area.
				currentPoint.SeriesIndex = -1;
				currentPoint.PointIndex = -1;
			}
		}
	}
}
