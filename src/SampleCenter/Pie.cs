/*
 * Builds a pie chart from two labelled series of two values each, with 3D and Offset checkboxes.
 * The checkboxes are created once and cached. Load fills the chart, then runs both handlers
 * against them so the chart starts out matching the unchecked boxes.
 */
using System;
using System.Drawing;
using System.Data.Common;
using System.Windows.Forms;
using C1.Win.C1Chart;

namespace SampleCenter
{
	public class Pie : ChartSample
	{
		#region Controls

		/// <summary>
		/// Stays null until Controls is first read; Load indexes elements 0 and 1, so the getter
		/// must run first.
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

					CheckBox CheckOffset = new CheckBox();
					CheckOffset.Location = new Point(Check3D.Right + 10, 0);
					CheckOffset.FlatStyle = FlatStyle.Flat;
					CheckOffset.Text = "Offset";
					CheckOffset.CheckedChanged += new EventHandler(CheckBoxOffset_CheckChanged);

					_controls = new Control[] { Check3D, CheckOffset };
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

			int[] y1 = new int[2] { 800, 1500 };
			int[] y2 = new int[2] { 1000, 1200 };
			C1.Win.C1Chart.ChartDataSeries series1 = c1chart1.ChartGroups[0].ChartData.SeriesList.AddNewSeries();
			series1.Label = "2002";
			series1.FillStyle.Color1 = Palette.Light1;
			// Neither series gets X values copied in; AutoEnumerate is set on both instead.
			series1.AutoEnumerate = true;
			series1.Y.CopyDataIn(y1);
			C1.Win.C1Chart.ChartDataSeries series2 = c1chart1.ChartGroups[0].ChartData.SeriesList.AddNewSeries();
			series2.Label  = "2003";
			series2.FillStyle.Color1 = Palette.Light2;
			series2.AutoEnumerate = true;
			series2.Y.CopyDataIn(y2);

			c1chart1.ChartGroups[0].ChartType = C1.Win.C1Chart.Chart2DTypeEnum.Pie;
			c1chart1.Legend.Visible = true;

			// Indexes 0 and 1 are the 3D and Offset boxes, in the order the array was built.
			CheckBox3D_CheckChanged(_controls[0], EventArgs.Empty);
			CheckBoxOffset_CheckChanged(_controls[1], EventArgs.Empty);
		}

		#endregion

		#region Events

		private void CheckBox3D_CheckChanged(object sender, EventArgs e)
		{
			CheckBox Check3D = (CheckBox)sender;

			if (Check3D.Checked)
			{
				c1chart1.ChartGroups[0].Use3D = true;
				// Only depth and elevation are set here, and rotation is left untouched.
				c1chart1.ChartArea.PlotArea.View3D.Depth = 25;
				c1chart1.ChartArea.PlotArea.View3D.Elevation = 30;
				c1chart1.ChartArea.PlotArea.Boxed = true;
			}
			else
			{
				c1chart1.ChartGroups[0].Use3D = false;
				c1chart1.ChartArea.PlotArea.Boxed = false;
			}
		}

		private void CheckBoxOffset_CheckChanged(object sender, EventArgs e)
		{
			CheckBox CheckOffset = (CheckBox)sender;

			// Every series gets the same offset, 20 when checked and 0 otherwise, so the toggle is
			// all-or-nothing.
			foreach (ChartDataSeries series in c1chart1.ChartGroups[0].ChartData.SeriesList)
				if (CheckOffset.Checked)
					series.Offset = 20;
				else
					series.Offset = 0;
		}

		#endregion
	}
}
