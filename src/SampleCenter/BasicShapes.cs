/*
 * Builds a chart demo that plots four line series, overlays three shaded alarm-zone shapes and
 * offers a row of controls that restyle the chart live. The Controls getter creates that row once
 * and wires each control to one of three handlers that edit the chart held in c1chart1. Load fills
 * the data through SetChartData and then adds the zones. The 3D handler reads the depth spinner
 * back out of the cached control array, so the array's order is part of the contract.
 */
using System;
using System.Drawing;
using System.Drawing.Drawing2D;
using System.Windows.Forms;

using C1.Win.C1Chart;

namespace SampleCenter
{
	public class BasicShapes : ChartSample
	{
		/// <summary>
		/// Built on the first read of Controls and reused afterwards, so each handler is wired
		/// once; handlers also read it by position.
		/// </summary>
		private Control[] _controls;
		protected override Control[] Controls
		{
			get
			{
				if (_controls == null)
				{
					CheckBox checkBox3D = new CheckBox();
					checkBox3D.Location = new System.Drawing.Point(10, 0);
					checkBox3D.Width = 40;
					checkBox3D.FlatStyle = FlatStyle.Flat;
					checkBox3D.Text = "3D";
					checkBox3D.CheckedChanged +=new EventHandler(CheckBox_CheckChanged);

					CheckBox checkBoxInvert = new CheckBox();
					// Each control starts 10 to the right of the previous one's Right edge: the 3D
					// box spans 10 to 50, so this one spans 60 to 130 and the blend box starts at
					// 140.
					checkBoxInvert.Location = new System.Drawing.Point(checkBox3D.Right + 10, 0);
					checkBoxInvert.Width = 70;
					checkBoxInvert.FlatStyle = FlatStyle.Flat;
					checkBoxInvert.Text = "Inverted";
					checkBoxInvert.CheckedChanged +=new EventHandler(CheckBox_CheckChanged);

					CheckBox checkBoxBlend = new CheckBox();
					checkBoxBlend.Location = new System.Drawing.Point(checkBoxInvert.Right + 10, 0);
					checkBoxBlend.Width = 85;
					checkBoxBlend.FlatStyle = FlatStyle.Flat;
					checkBoxBlend.Text = "Alpha Blend";
					checkBoxBlend.CheckedChanged +=new EventHandler(CheckBox_CheckChanged);

					ComboBox cboChartType = new ComboBox();
					cboChartType.BackColor = System.Drawing.SystemColors.Control;
					cboChartType.DropDownStyle = ComboBoxStyle.DropDownList;
					// The selection handler parses these strings with Enum.Parse into
					// Chart2DTypeEnum, so each must match a member name exactly.
					cboChartType.Items.AddRange(new object[] {"XYPlot", "Bar", "Step", "Area"});
					cboChartType.Location = new System.Drawing.Point(checkBoxBlend.Right + 10, 0);
					cboChartType.Width = 60;
					cboChartType.Text = "XYPlot";
					cboChartType.SelectedIndexChanged +=new EventHandler(ComboBox_SelectedIndexChanged);

					Label lblDepth = new Label();
					lblDepth.Location = new Point(cboChartType.Right + 15, 0);
					lblDepth.Width = 40;
					lblDepth.Text = "Depth";
					lblDepth.TextAlign = ContentAlignment.MiddleRight;
					
					NumericUpDown numDepth = new NumericUpDown();
					numDepth.Location = new Point(lblDepth.Right + 2 , 0);
					numDepth.Width = 40;
					numDepth.Minimum = 0;
					numDepth.Maximum = 25;
					numDepth.Value = 5;
					numDepth.ValueChanged +=new EventHandler(NumericUpDown_ValueChanged);

					// The depth spinner must stay last, because CheckBox_CheckChanged reads the
					// final element as the NumericUpDown when 3D is turned on.
					_controls = new Control[]
						{checkBox3D, checkBoxInvert, checkBoxBlend, cboChartType, lblDepth, numDepth};
				}
				return _controls;
			}
		}

		public override void Load(C1Chart c1Chart1)
		{
			base.Load (c1Chart1);

			// Fill the chart with data
			SetChartData(c1chart1);

			AlarmZonesCollection alarmZones = c1Chart1.ChartArea.PlotArea.AlarmZones;

			// Zone bounds fall inside the series' range of X 1 to 5 and Y 8 to 25; this one covers
			// x 1.5 to 2.5 and y 12 to 16.
			AlarmZone rectData = alarmZones.AddNewZone();
			rectData.Name = "Rectangle-Data";
			rectData.BackColor = Color.FromArgb(100, Color.Red);
			rectData.Shape = AlarmZoneShapeEnum.Rectangle;
			rectData.UpperExtent = 16;
			rectData.LowerExtent = 12;
			rectData.FarExtent = 2.5;
			rectData.NearExtent = 1.5;
			rectData.Visible = true;

			AlarmZone ellipseData = alarmZones.AddNewZone();
			ellipseData.BackColor = Color.FromArgb(100, Color.Blue);
			ellipseData.Shape = AlarmZoneShapeEnum.Ellipse;
			ellipseData.Name = "Ellipse";
			ellipseData.UpperExtent = 18;
			ellipseData.LowerExtent = 10;
			ellipseData.FarExtent = 4.5;
			ellipseData.NearExtent = 3;
			ellipseData.Visible = true;

			AlarmZone rectFixed = alarmZones.AddNewZone();
			rectFixed.BackColor = Color.FromArgb(100, Color.Yellow);
			rectFixed.PatternStyle = HatchStyle.DiagonalBrick;
			rectFixed.PatternVisible = true;
			rectFixed.Shape = AlarmZoneShapeEnum.Rectangle;
			rectFixed.Name = "Rectangle-Fixed";
			rectFixed.UpperExtent = 20;
			rectFixed.LowerExtent = 20;
			rectFixed.FarExtent = 3;
			rectFixed.NearExtent = 3;
			// Upper equals Lower and Near equals Far, so the zone has no extent of its own around
			// x 3, y 20; the minimum height and width of 32 are what give it a visible size.
			rectFixed.MinHeight = 32;
			rectFixed.MinWidth = 32;
			rectFixed.Visible = true;

		}

		public void SetChartData(C1Chart chart)
		{
			chart.Reset();
			// Create the values
			double[][] values = {
									new double[]{1,2,3,4,5},
									new double[]{20,22,19,24,25},
									new double[]{16,19,15,22,18},
									new double[]{10,16,17,15,23},
									new double[]{ 8,12,10,12,15}
								};

			// Fill the chart with data
			ChartDataSeriesCollection dsc = chart.ChartGroups[0].ChartData.SeriesList;
			ChartDataSeries cds = null;

			cds = dsc.AddNewSeries();
			// Every series shares values[0] as X and takes one of the other four rows as Y, giving
			// four five-point series.
			cds.X.CopyDataIn(values[0]);
			cds.Y.CopyDataIn(values[1]);

			cds = dsc.AddNewSeries();
			cds.X.CopyDataIn(values[0]);
			cds.Y.CopyDataIn(values[2]);

			cds = dsc.AddNewSeries();
			cds.X.CopyDataIn(values[0]);
			cds.Y.CopyDataIn(values[3]);

			cds = dsc.AddNewSeries();
			cds.X.CopyDataIn(values[0]);
			cds.Y.CopyDataIn(values[4]);

			//color from the light gray to graynont well visible when the charts' points 
			//will be glowed
			chart.ChartArea.AxisX.GridMajor.Color = Color.DarkGray;
			chart.ChartArea.AxisX.GridMajor.Visible = true;
			chart.ChartArea.AxisY.GridMajor.Color = Color.DarkGray;
			chart.ChartArea.AxisY.GridMajor.Visible = true;

			//end of color changins
		}

		private void CheckBox_CheckChanged(object sender, System.EventArgs e)
		{
			CheckBox cb = (CheckBox)sender;
			// All three check boxes share this handler, which picks its action by the box's
			// caption, so renaming a caption disables its branch.
			if (cb.Text == "3D")
			{
				if (cb.Checked)
				{
					NumericUpDown upDown = (NumericUpDown)_controls[_controls.Length-1];

					c1chart1.ChartGroups[0].Use3D =  true;
					c1chart1.ChartArea.PlotArea.View3D.Depth = (int)upDown.Value;
					c1chart1.ChartArea.PlotArea.View3D.Rotation = 45;
					c1chart1.ChartArea.PlotArea.View3D.Elevation = 45;
					c1chart1.ChartArea.PlotArea.Boxed = true;
				}
				else
				{
					c1chart1.ChartGroups[0].Use3D =  false;
					c1chart1.ChartArea.PlotArea.Boxed = false;
				}
			}
			else if (cb.Text == "Inverted")
			{
				c1chart1.ChartArea.Inverted = cb.Checked;
			}
			else if (cb.Text == "Alpha Blend")
			{
				// Color.FromArgb keeps each line's RGB and replaces only the alpha: 64 when
				// checked, about a quarter opaque, and 255, fully opaque, when cleared.
				int alpha = (cb.Checked?64:255);
				foreach(ChartDataSeries cds in c1chart1.ChartGroups.Group0.ChartData.SeriesList)
				{
				cds.LineStyle.Color = Color.FromArgb(alpha, cds.LineStyle.Color);
			}
			}
		}

		private void ComboBox_SelectedIndexChanged(object sender, System.EventArgs e)
		{
			ComboBox cb = (ComboBox)sender;
			// The selected text becomes the enum member of the same name; for example, "Step"
			// becomes Chart2DTypeEnum.Step.
			c1chart1.ChartGroups.Group0.ChartType = (Chart2DTypeEnum)Enum.Parse(typeof(Chart2DTypeEnum), cb.Text);
		}
		private void NumericUpDown_ValueChanged(object sender, System.EventArgs e)
		{
			NumericUpDown numDown = (NumericUpDown)sender;
			// The decimal spinner value, 0 to 25, is cast to int and applied even while 3D is off.
			c1chart1.ChartArea.PlotArea.View3D.Depth = (int)numDown.Value;
		}

	}
}
