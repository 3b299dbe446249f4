/*
 * Shows a pie group given an inner radius, so it draws as a doughnut, fed by four single-value
 * series. A toolbar holds three checkboxes and four labelled spinners. The controls are built and
 * cached once, and two shared handlers tell senders apart by Text or Name, so those strings tie
 * each control to its effect. Load fills the chart, subscribes to mouse clicks that toggle a slice
 * offset, and replays the 3D and Alpha handlers. Unload removes the click subscription before the
 * base unload runs.
 */
using System;
using System.Drawing;
using System.Data.Common;
using System.Windows.Forms;
using C1.Win.C1Chart;

namespace SampleCenter
{
	public class Doughnut : ChartSample
	{
		#region Private Members

		private const bool initial3D = true;
		/// <summary>
		/// Used both as the 3D depth and as the slice offset that Chart_MouseDown applies.
		/// </summary>
		private const int initialDepth = 20;
		private const int initialElevation = 45;
		private const int initialInnerRadius = 30;

		#endregion

		#region Controls

		private Control[] _controls = null;
		protected override Control[] Controls
		{
			get
			{
				if (_controls == null)
				{
					// do checkboxes
					CheckBox checkBox3D = new CheckBox();
					checkBox3D.Location = new Point(10, 0);
					checkBox3D.Width = 40;
					checkBox3D.FlatStyle = FlatStyle.Flat;
					checkBox3D.Text = "3D";
					// Checked is set before the handler is attached, so no CheckedChanged fires
					// for this box while the controls are being built.
					checkBox3D.Checked = true;
					checkBox3D.CheckedChanged += new EventHandler(CheckBox_CheckChanged);
					CheckBox checkBoxAlpha = new CheckBox();
					checkBoxAlpha.Location = new Point(checkBox3D.Right + 5, 0);
					checkBoxAlpha.Width = 50;
					checkBoxAlpha.FlatStyle = FlatStyle.Flat;
					checkBoxAlpha.Text = "Alpha";
					checkBoxAlpha.CheckedChanged += new EventHandler(CheckBox_CheckChanged);
					// Checked is set after the handler is attached, so the Alpha branch of
					// CheckBox_CheckChanged runs here during construction.
					checkBoxAlpha.Checked = true;
					CheckBox checkBoxAA = new CheckBox();
					checkBoxAA.Location = new Point(checkBoxAlpha.Right + 5, 0);
					checkBoxAA.Width = 70;
					checkBoxAA.FlatStyle = FlatStyle.Flat;
					checkBoxAA.Text = "Anti-Alias";
					checkBoxAA.CheckedChanged += new EventHandler(CheckBox_CheckChanged);

					// do depth spinner
					Label labelDepth = new Label();
					labelDepth.Location = new Point(checkBoxAA.Right + 5, 0);
					labelDepth.Name = "lab1";
					labelDepth.Width = 40;
					labelDepth.Text = "Depth";
					labelDepth.TextAlign = ContentAlignment.MiddleCenter;

					NumericUpDown nudDepth = new NumericUpDown();
					nudDepth.Location = new Point(labelDepth.Right, 0);
					// UpDown_ValueChanged and the 3D branch of CheckBox_CheckChanged match on this
					// Name, so renaming it cuts the link.
					nudDepth.Name = "nudDepth";
					nudDepth.Width = 40;
					nudDepth.Minimum = 0;
					nudDepth.Maximum = initialElevation;
					nudDepth.Enabled = true;
					nudDepth.Value = initialDepth;
					nudDepth.Increment = 5;
					nudDepth.ValueChanged += new EventHandler(UpDown_ValueChanged);

					// do elevation spinner
					Label labelElevation = new Label();
					labelElevation.Location = new Point(nudDepth.Right + 5, 0);
					labelElevation.Width = 55;
					labelElevation.Text = "Elevation";
					labelElevation.TextAlign = ContentAlignment.MiddleCenter;

					NumericUpDown nudElevation = new NumericUpDown();
					nudElevation.Location = new Point(labelElevation.Right, 0);
					nudElevation.Name = "nudElevation";
					nudElevation.Width = 40;
					nudElevation.Minimum = 0;
					nudElevation.Maximum = initialElevation;
					nudElevation.Enabled = true;
					nudElevation.Value = initialElevation;
					nudElevation.Increment = 5;
					nudElevation.ValueChanged += new EventHandler(UpDown_ValueChanged);

					// do innerRadius spinner
					Label labelIR = new Label();
					labelIR.Location = new Point(nudElevation.Right + 5, 0);
					labelIR.Width = 70;
					labelIR.Text = "Inner Radius";
					labelIR.TextAlign = ContentAlignment.MiddleCenter;

					NumericUpDown nudIR = new NumericUpDown();
					nudIR.Location = new Point(labelIR.Right, 0);
					nudIR.Name = "nudInnerRadius";
					nudIR.Width = 40;
					nudIR.Minimum = 0;
					nudIR.Maximum = 90;
					nudIR.Increment = 5;
					nudIR.Value = initialInnerRadius;
					nudIR.Increment = 5;
					nudIR.ValueChanged += new EventHandler(UpDown_ValueChanged);

					// do startAngle spinner
					Label labelStart = new Label();
					labelStart.Location = new Point(nudIR.Right + 5, 0);
					labelStart.Width = 70;
					labelStart.Text = "Start Angle";
					labelStart.TextAlign = ContentAlignment.MiddleCenter;

					NumericUpDown nudStart = new NumericUpDown();
					nudStart.Location = new Point(labelStart.Right, 0);
					nudStart.Name = "nudStartAngle";
					nudStart.Width = 50;
					// The bounds span the whole int range so the user can spin past 360 or below
					// 0; UpDown_ValueChanged folds the value into 0–359.
					nudStart.Minimum = int.MinValue;
					nudStart.Maximum = int.MaxValue;
					nudStart.Increment = 5;
					nudStart.ValueChanged += new EventHandler(UpDown_ValueChanged);

					// Load passes indexes 0 and 1 to CheckBox_CheckChanged, so the 3D and Alpha
					// boxes must stay first in this order.
					_controls = new Control[] { checkBox3D, checkBoxAlpha, checkBoxAA, labelDepth, nudDepth, labelElevation, nudElevation, labelIR, nudIR, labelStart, nudStart };
				}
				return _controls;
			}
		}

		#endregion

		#region Load and Unload

		public override void Load(C1.Win.C1Chart.C1Chart c1Chart1)
		{
			base.Load(c1Chart1);
			c1Chart1.Reset();

			// configure chart for pie charts
			c1Chart1.ChartGroups.Group0.ChartType = C1.Win.C1Chart.Chart2DTypeEnum.Pie;
			// Uses the same constant that seeds nudIR, so the spinner and the chart start in step.
			this.c1chart1.ChartGroups.Group0.Pie.InnerRadius = initialInnerRadius;

			// add some data
			ChartDataSeriesCollection dsc = c1Chart1.ChartGroups[0].ChartData.SeriesList;
			ChartDataSeries series1 = dsc.AddNewSeries();
			series1.Y.CopyDataIn(new double[] { 20 });
			ChartDataSeries series2 = dsc.AddNewSeries();
			series2.Y.CopyDataIn(new double[] { 16 });
			ChartDataSeries series3 = dsc.AddNewSeries();
			series3.Y.CopyDataIn(new double[] { 10 });
			ChartDataSeries series4 = dsc.AddNewSeries();
			series4.Y.CopyDataIn(new double[] { 8 });

			// use 2d
			c1Chart1.ChartGroups.Group0.Use3D = false;

			// set the 3d parameters
			c1Chart1.ChartArea.PlotArea.View3D.Depth = initialDepth;
			c1Chart1.ChartArea.PlotArea.View3D.Elevation = initialElevation;
			
			// add a header
			c1Chart1.Header.Text = "Left-click a slice to modify the offset.";
			// handle click events
            c1Chart1.MouseDown += new MouseEventHandler(Chart_MouseDown);

			// initialize the UI parameters
			CheckBox_CheckChanged(_controls[0], new EventArgs());
			CheckBox_CheckChanged(_controls[1], new EventArgs());
		}

		public override void Unload(C1.Win.C1Chart.C1Chart c1Chart1)
		{
			// always unsubscribe when changing charts
            c1Chart1.MouseDown -= new MouseEventHandler(Chart_MouseDown);
			base.Unload(c1Chart1);
		}

		#endregion

		#region Events

		/// <summary>
		/// One handler serves all three checkboxes and chooses the effect by the sender's Text, so
		/// rewording a label breaks its effect.
		/// </summary>
		private void CheckBox_CheckChanged(object sender, EventArgs e)
		{
			// get the checkbox that changed
			CheckBox checkBox = (CheckBox)sender;

			// handle depending on its value
			if (checkBox.Text == "3D")
			{
				// set up or tear down 3d
				c1chart1.ChartGroups[0].Use3D = checkBox.Checked;
				c1chart1.ChartArea.PlotArea.Boxed = checkBox.Checked;
				// enable or disable depth and elevation spinners
				foreach (Control control in Controls)
				{
					// Spinners are found by Name among the cached controls, so depth and elevation
					// are disabled whenever 3D is off.
					if (control.Name == "nudDepth" || control.Name == "nudElevation")
						control.Enabled = checkBox.Checked;
				}
			}
			else if (checkBox.Text == "Alpha")
			{
				// turn transparency on or off
				byte alpha = (byte)(checkBox.Checked ? 64 : 255);
				// An alpha of 64 out of 255 makes fills about a quarter opaque, and 255 restores
				// full opacity; only series already in the list change.
				foreach (ChartDataSeries series in c1chart1.ChartGroups.Group0.ChartData.SeriesList)
					series.FillStyle.Alpha = alpha;
			}
			else if (checkBox.Text == "Anti-Alias")
			{
				// turn antialiased graphics on or off
				c1chart1.UseAntiAliasedGraphics = checkBox.Checked;
			}
		}

		/// <summary>
		/// One handler serves all four spinners and chooses the chart property by the sender's
		/// Name; a Name that matches none of the four changes nothing.
		/// </summary>
		private void UpDown_ValueChanged(object sender, EventArgs e)
		{
			// get the spinner that changed
			NumericUpDown nud = (NumericUpDown)sender;

			// handle depending on its name
			if (nud.Name == "nudDepth")
				c1chart1.ChartArea.PlotArea.View3D.Depth = (int)nud.Value;
			else if (nud.Name == "nudElevation")
				c1chart1.ChartArea.PlotArea.View3D.Elevation = (int)nud.Value;
			else if (nud.Name == "nudInnerRadius")
				c1chart1.ChartGroups.Group0.Pie.InnerRadius = (int)nud.Value;
			else if (nud.Name == "nudStartAngle")
			{
				// C# % keeps the sign of the left operand, so negatives are shifted up: -30 % 360
				// is -30, which becomes 330, and 725 becomes 5.
				int startAngle = ((int)nud.Value % 360);
				if (startAngle < 0)
					startAngle += 360;
				c1chart1.ChartGroups.Group0.Pie.Start = startAngle;
			}
		}

		private void Chart_MouseDown(object sender, MouseEventArgs e)
		{
			// if user clicks in the chart
			if (e.Button == MouseButtons.Left)
			{
				C1Chart chart = (C1Chart)sender;

				// Clicks that land outside the plot area are ignored.
				if (chart.ChartRegionFromCoord(e.X, e.Y) == ChartRegionEnum.PlotArea)
				{
					// get the hit results
					int seriesIndex = -1;
					int pointIndex = -1;
					int distance = -1;
					// All three refs start at -1. The test below accepts only a distance of 0
					// together with a non-negative series index, so a miss leaves every slice
					// unchanged.
					chart.ChartGroups.Group0.CoordToDataIndex(e.X, e.Y, CoordinateFocusEnum.YCoord, ref seriesIndex, ref pointIndex, ref distance);

					// if we received any data
					if (distance == 0 && seriesIndex >= 0)
					{
						// we want to add an offset to it
						ChartDataSeries series = chart.ChartGroups.Group0.ChartData.SeriesList[seriesIndex];

						// if the offset was already applied, we want to clear it
						if (series.Offset > 0)
							series.Offset = 0;
						else
							series.Offset = initialDepth;
					}
				}
			}
		}

		#endregion
	}
}
