/*
 * Draws a 20-point line with X values 0 to 19 and random Y values, plus a single 3D checkbox. The
 * checkbox is built once and cached, and Load replays its handler so the chart matches the box.
 */
using System;
using System.Drawing;
using System.Data.Common;
using System.Windows.Forms;
using C1.Win.C1Chart;

namespace SampleCenter
{
	public class Line : ChartSample
	{
		#region Controls

		/// <summary>
		/// Stays null until Controls is first read; Load indexes it, so the getter must run before
		/// Load.
		/// </summary>
		private Control[] _controls = null;
		protected override Control[] Controls
		{
			get
			{
				if (_controls == null)
				{
					CheckBox Check3D = new CheckBox();
					Check3D.Location = new Point(10, 0);
					Check3D.Width = 40;
					Check3D.FlatStyle = FlatStyle.Flat;
					Check3D.Text = "3D";
					Check3D.CheckedChanged += new EventHandler(CheckBox3D_CheckChanged);

					_controls = new Control[] { Check3D };
				}
				return _controls;
			}
		}

		#endregion

		#region Load

		public override void Load(C1.Win.C1Chart.C1Chart c1chart1)
		{
			base.Load(c1chart1);
			c1chart1.Reset();

			int n = 20;
			double[] x = new double[n];
			double[] y = new double[n];
			Random rand = new Random();
			for (int i = 0; i < n; i++)
			{
				x[i] = i;
				// NextDouble returns a value in [0, 1), so subtracting 0.5 and doubling gives [-1,
				// 1), which fits the fixed Y axis range.
				y[i] = 2 * (rand.NextDouble() - 0.5);
			}

			C1.Win.C1Chart.ChartDataSeries s0 = c1chart1.ChartGroups[0].ChartData.SeriesList.AddNewSeries();
			s0.SymbolStyle.Shape = SymbolShapeEnum.None;
			s0.LineStyle.Color = Palette.Dark1;
			s0.LineStyle.Thickness = 2;
			s0.X.CopyDataIn(x);
			s0.Y.CopyDataIn(y);

			c1chart1.ChartGroups[0].ChartType = C1.Win.C1Chart.Chart2DTypeEnum.XYPlot;
			c1chart1.ChartArea.AxisY.SetMinMax(-1, 1);
			c1chart1.ChartArea.PlotArea.Boxed = true;

			// The box starts unchecked, so this call turns Boxed back off just after it was set
			// above.
			CheckBox3D_CheckChanged(_controls[0], EventArgs.Empty);
		}

		#endregion

		#region Events

		private void CheckBox3D_CheckChanged(object sender, EventArgs e)
		{
			CheckBox Check3D = (CheckBox)sender;

			if (Check3D.Checked)
			{
				c1chart1.ChartGroups[0].Use3D = true;
				c1chart1.ChartArea.PlotArea.View3D.Depth = 15;
				c1chart1.ChartArea.PlotArea.View3D.Rotation = 45;
				c1chart1.ChartArea.PlotArea.View3D.Elevation = 45;
				c1chart1.ChartArea.PlotArea.Boxed = true;
			}
			else
			{
				c1chart1.ChartGroups[0].Use3D = false;
				c1chart1.ChartArea.PlotArea.Boxed = false;
			}
		}

		#endregion
	}
}
