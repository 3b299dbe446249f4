namespace SampleCenter
{
	using C1.Win.C1Chart;
	using System;
	using System.Drawing;
    using System.Drawing.Imaging;
    using System.IO;
    using System.Reflection;
    using System.Windows.Forms;

	/// <title>PaintPlotArea Event</title> 
	/// 
	/// <description>
    /// Illustrates drawing chart content by handling the C1Chart.PaintPlotArea event.
	/// </description>
	/// 
	/// <summary>
	/// Draws custom chart content by handling the PaintPlotArea event.
	/// </summary>
    public class Paint_plot_area : ChartSample
	{
		/// <summary>
		/// Logo loaded on first paint and kept for later paints.
		/// </summary>
		private Bitmap bm;

		public override void Load(C1Chart c1chart1)
		{
			// this sample does not use the data in the C1Chart
			c1chart1.Reset();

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

			// PaintPlotArea passes the PlotArea as sender, which Chart_Paint relies on.
			c1chart1.PaintPlotArea += new PaintEventHandler(Chart_Paint);
        }

        public override void Unload(C1Chart c1chart1)
        {
            // unhook the event
            c1chart1.PaintPlotArea -= new PaintEventHandler(Chart_Paint);
        }

		private void Chart_Paint(object sender, PaintEventArgs e)
		{
			// Loads the embedded image only once; the resource name must match the embedded
			// resource exactly.
			if (bm == null)
			{
				// get the executing assembly
				Assembly tAssembly = Assembly.GetExecutingAssembly();
				
				// get the stream of chart image
				Stream str = tAssembly.GetManifestResourceStream("images.C1Chart.jpg");
				
				// create a bitmap of the chart logo
				bm = new Bitmap(str);
			}
			PlotArea pa = (PlotArea)sender;
			Rectangle rect = new Rectangle(0, 0, bm.Width, bm.Height);

			// size of the image to fit in the plot area
			// Caps the image at three quarters of the plot width and scales the height by the same
			// ratio, e.g. a 400 px image in a 400 px plot becomes 300 px wide and 0.75 as tall.
			int iMaxW = pa.Size.Width * 3 / 4;
			if (rect.Width > iMaxW)
			{
				float ratio = (float)iMaxW / rect.Width;
				rect.Width = iMaxW;
				rect.Height = (int)(rect.Height * ratio);
			}

			// position the image at right bottom corner of plotArea
			Point point = new Point();
			// Aligns the image's right and bottom edges with those of the plot area.
			point.X = pa.Location.X + pa.Size.Width - rect.Width;
			point.Y = pa.Location.Y + pa.Size.Height - rect.Height;
			rect.Location = point;

			// set the image to transparent
			ColorMatrix cm = new ColorMatrix();
			cm.Matrix00 = 1.0f;
			cm.Matrix11 = 1.0f;
			cm.Matrix22 = 1.0f;
			// Colour channels stay as they are and alpha is multiplied by 0.2, so the logo draws
			// at 20% opacity.
			cm.Matrix33 = 0.2f;
			cm.Matrix44 = 1.0f;
			ImageAttributes imgAttr = new ImageAttributes();
			imgAttr.SetColorMatrix(cm);				
			e.Graphics.DrawImage(bm, rect, 0, 0, bm.Width, bm.Height, GraphicsUnit.Pixel, imgAttr);
			imgAttr.Dispose();
		}
	}
}
