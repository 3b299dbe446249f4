/*
 * Builds a bar chart that compares two labelled series across three items. A toolbar holds a 3D
 * checkbox, an Inverted checkbox and a type list. The Controls getter creates those controls once
 * and caches them. Load fills the chart, then runs each handler against its cached control so the
 * chart starts out matching the toolbar. The handlers change the first chart group and the chart
 * area through the inherited c1chart1 field.
 */
using System;
using System.Drawing;
using System.Data.Common;
using System.Windows.Forms;
using C1.Win.C1Chart;

namespace SampleCenter
{
	public class Bar : ChartSample
	{
		#region Controls

		/// <summary>
		/// Stays null until the Controls getter first runs; Load indexes it directly, so the getter
		/// must have been read before Load.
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

					CheckBox CheckInverted = new CheckBox();
					// Each control sits to the right of the previous one's Right edge, with a
					// 10-pixel gap.
					CheckInverted.Location = new Point(Check3D.Right + 10, 0);
					CheckInverted.FlatStyle = FlatStyle.Flat;
					CheckInverted.Text = "Inverted";
					CheckInverted.CheckedChanged += new EventHandler(CheckBoxInverted_CheckChanged);

					ComboBox Type = new ComboBox();
					Type.BackColor = SystemColors.Control;
					Type.DropDownStyle = ComboBoxStyle.DropDownList;
					// These item strings must match the case labels in
					// ComboBoxStacked_SelectedIndexChanged exactly, or picking one has no effect.
					Type.Items.AddRange(new object[] {
															  "Normal",
															  "Stacked",
															  "100% Stacked"});
					Type.Location = new Point(CheckInverted.Right + 10, 0);
					Type.Text = "Normal";
					Type.SelectedIndexChanged += new EventHandler(ComboBoxStacked_SelectedIndexChanged);

					_controls = new Control[] { Check3D, CheckInverted, Type };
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

			string[] x1 = new string[] { "Item1", "Item2", "Item3" };
			int[] y1 = new int[] { 800, 1500, 2000 };
			// series1 takes its X values from the item names, while series2 copies in no X values
			// and relies on AutoEnumerate instead.
			int[] y2 = new int[] { 1000, 1200, 1400 }; ;
			C1.Win.C1Chart.ChartDataSeries series1 = c1chart1.ChartGroups[0].ChartData.SeriesList.AddNewSeries();
			series1.Label = "2002";
			series1.FillStyle.Color1 = Palette.Light1;
			series1.X.CopyDataIn(x1);
			series1.Y.CopyDataIn(y1);

			C1.Win.C1Chart.ChartDataSeries series2 = c1chart1.ChartGroups[0].ChartData.SeriesList.AddNewSeries();
			series2.Label = "2003";
			series2.FillStyle.Color1 = Palette.Light2;
			series2.AutoEnumerate = true;
			series2.Y.CopyDataIn(y2);

			c1chart1.ChartGroups[0].ChartType = Chart2DTypeEnum.Bar;
			c1chart1.ChartArea.AxisY.Min = 0;

			c1chart1.ChartArea.AxisX.OnTop = true;
			c1chart1.ChartArea.AxisY.OnTop = true;
			c1chart1.Legend.Visible = true;

			// The handlers are called in array order, so indexes 0, 1 and 2 must stay matched to
			// 3D, Inverted and the type list.
			CheckBox3D_CheckChanged(_controls[0], EventArgs.Empty);
			CheckBoxInverted_CheckChanged(_controls[1], EventArgs.Empty);
			ComboBoxStacked_SelectedIndexChanged(_controls[2], EventArgs.Empty);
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

		private void CheckBoxInverted_CheckChanged(object sender, EventArgs e)
		{
			CheckBox CheckInverted = (CheckBox)sender;

			c1chart1.ChartArea.Inverted = CheckInverted.Checked;
		}

		private void ComboBoxStacked_SelectedIndexChanged(object sender, EventArgs e)
		{
			ComboBox Type = (ComboBox)sender;

			// Text that matches none of the three labels leaves the stacking flags as they were.
			// For Item3, Stacked puts 1400 on top of 2000, giving a column that reaches 3400.
			switch (Type.Text)
			{
				case "Normal":
					c1chart1.ChartGroups[0].Stacked = false;
					c1chart1.ChartGroups[0].Is100Percent = false;
					break;
				case "Stacked":
					c1chart1.ChartGroups[0].Stacked = true;
					c1chart1.ChartGroups[0].Is100Percent = false;
					break;
				case "100% Stacked":
					c1chart1.ChartGroups[0].Stacked = true;
					c1chart1.ChartGroups[0].Is100Percent = true;
					break;
			}
		}

		#endregion
	}
}
