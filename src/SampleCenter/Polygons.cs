/*
 * Builds a chart demo that plots four line series, overlays two polygon alarm zones and reports in
 * the footer which zone the mouse is over. The Controls getter creates the toolbar once and routes
 * each control to a handler that edits the chart in c1chart1. Load fills the data through
 * SetChartData, which also subscribes the mouse handler, and then adds the zones. Unload removes
 * that subscription before the base cleanup. The extents combo writes the same four extent values
 * into every zone, overriding the zeros that Load sets.
 */
using System;
using System.Drawing;
using System.Drawing.Drawing2D;
using System.Windows.Forms;

using C1.Win.C1Chart;

namespace SampleCenter
{
	public class Polygons : ChartSample
	{
		/// <summary>
		/// Built once on the first read of Controls; later reads return the same controls, with
		/// their handlers already attached.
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
					cboChartType.Items.AddRange(new object[] {"XYPlot", "Bar", "Step", "Area"});
					cboChartType.Location = new System.Drawing.Point(checkBoxBlend.Right + 10, 0);
					cboChartType.Width = 60;
					cboChartType.Text = "XYPlot";
					cboChartType.SelectedIndexChanged +=new EventHandler(ComboBoxChartType_SelectedIndexChanged);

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

					Label lblExtents = new Label();
					lblExtents.Location = new Point(numDepth.Right + 15, 0);
					lblExtents.Width = 45;
					lblExtents.Text = "Extents";
					lblExtents.TextAlign = ContentAlignment.MiddleRight;

					ComboBox cboExtents= new ComboBox();
					cboExtents.BackColor = System.Drawing.SystemColors.Control;
					cboExtents.DropDownStyle = ComboBoxStyle.DropDownList;
					// Each item must keep the pattern Name=number with commas between pairs,
					// because the extents handler splits on '=' and ',' and expects eight pieces
					// with the numbers at odd positions.
					cboExtents.Items.AddRange(new object[] 
												{"Near=0, Far=0, Upper=0, Lower=0", 
												 "Near=2, Far=0, Upper=0, Lower=0", 
												 "Near=0, Far=4, Upper=0, Lower=0" ,
												 "Near=0, Far=0, Upper=18, Lower=0",			
												 "Near=0, Far=0, Upper=0, Lower=14",			
												 "Near=2, Far=4, Upper=0, Lower=0",
												 "Near=0, Far=0, Upper=18, Lower=14",
												 "Near=2, Far=4, Upper=18, Lower=14"});
					cboExtents.Location = new System.Drawing.Point(lblExtents.Right + 2, 0);
					cboExtents.Width = 200;
					// Showing the all-zero item first matches the zero extents that Load gives
					// both zones.
					cboExtents.Text = cboExtents.Items[0].ToString();
					cboExtents.SelectedIndexChanged +=new EventHandler(ComboBoxExtents_SelectedIndexChanged);

					// Handlers read this array by position: CheckBox_CheckChanged casts index 5 to
					// the depth spinner, so inserting a control before it breaks that cast.
					_controls = new Control[]
						{checkBox3D, checkBoxInvert, checkBoxBlend, 
						 cboChartType, lblDepth, numDepth, lblExtents, cboExtents};
				}
				return _controls;
			}
		}

		public override void Load(C1Chart c1Chart1)
		{
			base.Load (c1Chart1);

			SetChartData(c1chart1);

			AlarmZonesCollection alarmZones = c1Chart1.ChartArea.PlotArea.AlarmZones;

			AlarmZone triangle = alarmZones.AddNewZone();
			triangle.Name = "Triangle";
			triangle.BackColor = Color.FromArgb(100, Color.Red);
			triangle.Shape = AlarmZoneShapeEnum.Polygon;
			// The points lie in the data's X and Y range, and the first point is repeated at the
			// end to close the outline, giving three distinct vertices.
			PointF[] triData = new PointF[]{new PointF(1.5f, 20f),
			                                new PointF(4f, 17f),
						       				new PointF(3f, 12f),
						                    new PointF(1.5f, 20f)};
			triangle.PolygonData.PointData.CopyDataIn(triData);
			// Extents start at zero, and the extents combo later overwrites all four values on
			// every zone at once.
			triangle.NearExtent = 0;
			triangle.FarExtent = 0;
			triangle.UpperExtent = 0;
			triangle.LowerExtent = 0;
			triangle.Visible = true;

			AlarmZone poly = alarmZones.AddNewZone();
			poly.Name = "Trapzoid";
			poly.BackColor = Color.FromArgb(100, Color.Blue);
			poly.Shape = AlarmZoneShapeEnum.Polygon;
			// Five points, with the last repeating the first, close a four-sided outline spanning
			// x 1.5 to 4.8 and y 13 to 21.
			PointF[] polyData  = new PointF[]{new PointF(1.5f, 13f),
			                                  new PointF(2.5f, 21f),
											  new PointF(4.5f, 21f),
											  new PointF(4.8f, 13f),
											  new PointF(1.5f, 13f)};
			poly.PolygonData.PointData.CopyDataIn(polyData);
			poly.NearExtent = 0;
			poly.FarExtent = 0;
			poly.UpperExtent = 0;
			poly.LowerExtent = 0;
			poly.Visible = true;
		}
		public override void Unload(C1Chart c1chart1)
		{
			// Detaches the hover handler that SetChartData attached, so the chart stops rewriting
			// this sample's footer once it is unloaded.
			c1chart1.MouseMove -=new MouseEventHandler(c1Chart1_MouseMove);
			base.Unload (c1chart1);		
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

			chart.Footer.Text = "Mouse not over an AlarmZone";
			chart.Footer.Visible = true;
			chart.MouseMove +=new MouseEventHandler(c1Chart1_MouseMove);
		}

		private void CheckBox_CheckChanged(object sender, System.EventArgs e)
		{
			CheckBox cb = (CheckBox)sender;
			if (cb.Text == "3D")
			{
				if (cb.Checked)
				{
					c1chart1.ChartGroups[0].Use3D =  true;
					// The 3D branch takes the spinner's current value when 3D is switched on.
					c1chart1.ChartArea.PlotArea.View3D.Depth = (int)((NumericUpDown)_controls[5]).Value;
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
				// FromArgb keeps each line's RGB and swaps only the alpha: 64 when checked and 255
				// when cleared.
				int alpha = (cb.Checked?64:255);
				foreach(ChartDataSeries cds in c1chart1.ChartGroups.Group0.ChartData.SeriesList)
					cds.LineStyle.Color = Color.FromArgb(alpha, cds.LineStyle.Color);
			}
		}

		private void ComboBoxChartType_SelectedIndexChanged(object sender, System.EventArgs e)
		{
			ComboBox cb = (ComboBox)sender;
			// The selected caption is parsed into the Chart2DTypeEnum member of the same name, so
			// "Area" selects the Area type.
			c1chart1.ChartGroups.Group0.ChartType = (Chart2DTypeEnum)Enum.Parse(typeof(Chart2DTypeEnum), cb.Text);
		}
		private void ComboBoxExtents_SelectedIndexChanged(object sender, System.EventArgs e)
		{
			ComboBox cb = (ComboBox)sender;
			char[] delimitors = new char[]{'=',','};
			// For example, "Near=2, Far=4, Upper=18, Lower=14" splits into "Near", "2", " Far",
			// "4", " Upper", "18", " Lower", "14", so indices 1, 3, 5 and 7 hold the numbers; any
			// other piece count leaves the zones unchanged.
			string[] parts = cb.Text.Split(delimitors);
			if (parts != null && parts.Length == 8)
			{
				double Near = double.Parse(parts[1]);
				double Far = double.Parse(parts[3]);
				double Upper = double.Parse(parts[5]);
				double Lower = double.Parse(parts[7]);

				AlarmZonesCollection alarmZones = c1chart1.ChartArea.PlotArea.AlarmZones;
				// Every zone in the plot area, both polygons included, receives the same four
				// values.
				foreach(AlarmZone az in alarmZones)
				{
					az.NearExtent = Near;
					az.FarExtent = Far;
					az.UpperExtent = Upper;
					az.LowerExtent = Lower;
				}
			}
		}
		private void NumericUpDown_ValueChanged(object sender, System.EventArgs e)
		{
			NumericUpDown numDown = (NumericUpDown)sender;
			// The spinner's decimal value, 0 to 25, is cast to int for the 3D depth.
			c1chart1.ChartArea.PlotArea.View3D.Depth = (int)numDown.Value;
		}

		private void c1Chart1_MouseMove(object sender, MouseEventArgs e)
		{
		     // Hit-testing runs only when no mouse button is held, so dragging leaves the footer
		     // text as it was.
		     if (e.Button == MouseButtons.None)
		     {
					C1Chart chart = sender as C1Chart;
					// AlarmZoneAtCoord takes the mouse's pixel position on the chart control and
					// returns the zone under it, or null when there is none.
					AlarmZone az = chart.ChartArea.PlotArea.AlarmZones.AlarmZoneAtCoord(e.X, e.Y);

					if (az != null)
						chart.Footer.Text = "Hovering over AlarmZone " + az.Name;
					else
						chart.Footer.Text = "Mouse not over an AlarmZone";
		     }
		}

	}
}
