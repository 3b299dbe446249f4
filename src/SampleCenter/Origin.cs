/*
 * Plots two random point series on an XY chart and lets the user move where the X and Y axes cross
 * by using two track bars. The Controls getter builds a label and a track bar for each axis once
 * and caches them. Each track bar's ValueChanged handler scales its integer value into an axis
 * origin. Load rebuilds the chart after Reset and then replays both handlers against the cached
 * track bars, which requires Controls to have been read first.
 */
using System;
using System.Drawing;
using System.Windows.Forms;
using C1.Win.C1Chart;

namespace SampleCenter
{
	/// <summary>
	/// Summary description for Origin.
	/// </summary>
	public class Origin : ChartSample
	{
		/// <summary>
		/// Cached controls in the order label X, track bar X, label Y, track bar Y; Load relies on
		/// the track bars sitting at indexes 1 and 3.
		/// </summary>
		private Control[] _controls;
		protected override Control[] Controls
		{
			get
			{
				if (_controls == null)
				{
					Label labelX = new Label();
					labelX.Location = new Point(10, 0);
					labelX.Width = 35;
					labelX.FlatStyle = FlatStyle.Flat;
					labelX.TextAlign = ContentAlignment.MiddleLeft;
					labelX.Text = "X axis";

					TrackBar trackBarX = new TrackBar();
					trackBarX.BackColor = SystemColors.Control;
					// Layout: label X spans 10 to 45, this bar runs from 50 to 150, label Y starts
					// at 160 and track bar Y at 200.
					trackBarX.Location = new Point(labelX.Right + 5, 0);
					trackBarX.Width = 100;
					// The -10 to 10 range, scaled by 0.1 in the handler, covers the axis range -1
					// to 1; SmallChange 2 moves the origin by 0.2 per keyboard step.
					trackBarX.Minimum = - 10;
					trackBarX.Maximum = 10;
					trackBarX.TickStyle = TickStyle.None;
					trackBarX.SmallChange = 2;					
					trackBarX.Value = 0; 
					trackBarX.ValueChanged += 
						new EventHandler(TrackBarX_ValueChanged);

					Label labelY = new Label();
					labelY.Location = new Point(trackBarX.Right + 10, 0);
					labelY.Width = 35;
					labelY.FlatStyle = FlatStyle.Flat;
					labelY.TextAlign = ContentAlignment.MiddleLeft;
					labelY.Text = "Y axis";

					TrackBar trackBarY = new TrackBar();
					trackBarY.BackColor = SystemColors.Control;
					trackBarY.Location = new Point(labelY.Right + 5, 0);
					trackBarY.Width = 100;
					trackBarY.Minimum = - 10;
					trackBarY.Maximum = 10;
					trackBarY.TickStyle = TickStyle.None;
					trackBarY.SmallChange = 2;					
					trackBarY.Value = 0; 
					trackBarY.ValueChanged += 
						new EventHandler(TrackBarY_ValueChanged);

					_controls = new Control[] {labelX,trackBarX,labelY,trackBarY};
				}
				return _controls;
			}
		}

		public override void Load(C1Chart c1chart1)
		{
			base.Load (c1chart1);

			// generate a series of simple XY data
			c1chart1.Reset();

            int pointsCount = 10;
			double[] dataX1 = new double[pointsCount];
			double[] dataY1 = new double[pointsCount];
			double[] dataX2 = new double[pointsCount];
			double[] dataY2 = new double[pointsCount];
			Random rndgen = new Random();
			for (int i=0; i<pointsCount; i++)
			{
				dataX1[i] = 2.0*(rndgen.NextDouble() - 0.5);			
				dataY1[i] = 2.0*(rndgen.NextDouble() - 0.5);	;
				dataX2[i] = 1.0*(rndgen.NextDouble() - 0.5);	;
				dataY2[i] = 1.0*(rndgen.NextDouble() - 0.5);	;
			}

			// add the 1st series
			ChartDataSeries xySeries1 = 
				c1chart1.ChartGroups[0].ChartData.SeriesList.AddNewSeries();
			xySeries1.LineStyle.Pattern=LinePatternEnum.None;			
			xySeries1.SymbolStyle.Color = Palette.Light1;
			xySeries1.SymbolStyle.OutlineColor = Palette.Dark1;
			xySeries1.X.CopyDataIn(dataX1);
			xySeries1.Y.CopyDataIn(dataY1);

			// add the 2nd series 
			ChartDataSeries xySeries2 = 
				c1chart1.ChartGroups[0].ChartData.SeriesList.AddNewSeries(); 
			xySeries2.LineStyle.Pattern=LinePatternEnum.None;			
			xySeries2.SymbolStyle.Color = Palette.Light2;
			xySeries2.SymbolStyle.OutlineColor = Palette.Dark2;			
			xySeries2.X.CopyDataIn(dataX2);
			xySeries2.Y.CopyDataIn(dataY2);
			
			// show legend
			c1chart1.Legend.Visible = true;
			
			// set xy chart type
			c1chart1.ChartGroups[0].ChartType = Chart2DTypeEnum.XY;
			
			// set axes parameters
			c1chart1.ChartArea.Style.Border.BorderStyle = BorderStyleEnum.Solid;
			c1chart1.ChartArea.Style.BackColor = Palette.Back3;
			c1chart1.ChartArea.AxisX.SetMinMax(-1, 1);
			// Origin 0 is overwritten straight after by the handler replay, which applies whatever
			// value the cached track bars hold, so a position chosen before a reload survives
			// Reset.
			c1chart1.ChartArea.AxisX.Origin = 0;
			c1chart1.ChartArea.AxisY.SetMinMax(-1, 1);
			c1chart1.ChartArea.AxisY.Origin = 0;

			// synchronize UI with settings
			TrackBarX_ValueChanged(_controls[1],EventArgs.Empty);
			TrackBarY_ValueChanged(_controls[3],EventArgs.Empty);
		}

		private void TrackBarX_ValueChanged(object sender, EventArgs e)
		{
			TrackBar trackBar = (TrackBar)sender;
			// For example, a track bar value of -7 puts the X axis origin at -0.7.
			c1chart1.ChartArea.AxisX.Origin = trackBar.Value * 0.1;
		}

		private void TrackBarY_ValueChanged(object sender, EventArgs e)
		{
			TrackBar trackBar = (TrackBar)sender;
			c1chart1.ChartArea.AxisY.Origin = trackBar.Value * 0.1;
		}
	}
}
