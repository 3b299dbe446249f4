/*
 * Plots two randomly scaled wave series, covers each with a semi-transparent polygon alarm zone,
 * and lets toolbar controls show or hide the zones, invert the chart and change zone extents,
 * while a mouse handler reports the hovered zone in the footer. Load calls SetChartData first,
 * because the second zone takes its outline from series 1, which SetChartData creates. The first
 * zone draws its polygon from series 0, while the second is given its own fixed point arrays.
 * SetChartData attaches the MouseMove handler and Unload detaches it, so a second Load without an
 * Unload would attach it twice.
 */
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Windows.Forms;
using DColor = System.Drawing.Color;
using C1.Win.C1Chart;

namespace SampleCenter
{
	public class DataSeries : ChartSample
	{

		private Control[] _controls;
		/// <summary>
		/// Built once and cached. The zone checkbox texts must equal a zone Name plus " Visible",
		/// since CheckBox_CheckChanged strips that suffix to look up the zone.
		/// </summary>
		protected override Control[] Controls
		{
			get
			{
				if (_controls == null)
				{
					CheckBox checkBoxZone0 = new CheckBox();
					checkBoxZone0.Location = new Point(10, 0);
					checkBoxZone0.Width = 112;
					checkBoxZone0.FlatStyle = FlatStyle.Flat;
					checkBoxZone0.Text = "DataSeries 0 AlarmZone Visible";
					checkBoxZone0.Checked = true;
					// Measures the text wrapped at the 112 px width so a two-line label gets
					// enough height; checkBoxZone1 reuses this height.
					using (Graphics gr = checkBoxZone0.CreateGraphics())
					{
						SizeF size = gr.MeasureString(checkBoxZone0.Text, checkBoxZone0.Font, checkBoxZone0.Width);
						gr.Dispose();
						checkBoxZone0.Height = (int)size.Height;						
					}
					checkBoxZone0.CheckedChanged += new EventHandler(CheckBox_CheckChanged);

					CheckBox checkBoxZone1 = new CheckBox();
					checkBoxZone1.Location = new Point(checkBoxZone0.Right + 5, 0);
					checkBoxZone1.Width = 112;
					checkBoxZone1.Height = checkBoxZone0.Height;
					checkBoxZone1.FlatStyle = FlatStyle.Flat;
					checkBoxZone1.Text = "DataSeries 1 AlarmZone Visible";
					checkBoxZone1.Checked = true;
					checkBoxZone1.CheckedChanged += new EventHandler(CheckBox_CheckChanged);

					CheckBox checkBoxInvert = new CheckBox();
					checkBoxInvert.Location = new Point(checkBoxZone1.Right + 5, 0);
					checkBoxInvert.Width = 65;
					checkBoxInvert.FlatStyle = FlatStyle.Flat;
					checkBoxInvert.Text = "Inverted";
					checkBoxInvert.CheckedChanged += new EventHandler(CheckBox_CheckChanged);

					Label label = new Label();
					label.Location = new Point(checkBoxInvert.Right + 10, 0);
					label.Width = 45;
					label.Text = "Extents";
					label.TextAlign = ContentAlignment.MiddleRight;

					ComboBox comboBox = new ComboBox();
					comboBox.BackColor = SystemColors.Control;
                    comboBox.DropDownStyle = ComboBoxStyle.DropDownList;
					// Each item must split into exactly 8 parts on '=' and ',', with the numbers
					// at odd indexes. For example, "Near=4, Far=10, Upper=0, Lower=0" yields "4",
					// "10", "0", "0" at indexes 1, 3, 5 and 7.
					comboBox.Items.AddRange(
							new object[] {"Near=0, Far=0, Upper=0, Lower=0", 
											"Near=4, Far=0, Upper=0, Lower=0", 
											"Near=0, Far=10, Upper=0, Lower=0", 
											"Near=0, Far=0, Upper=0.5, Lower=-0.5", 
											"Near=0, Far=0, Upper=0, Lower=-0.5", 
											"Near=4, Far=10, Upper=0, Lower=0", 
											"Near=0, Far=0, Upper=0.5, Lower=-0.5", 
											"Near=4, Far=10, Upper=0.5, Lower=-0.5"});
					comboBox.Location = new Point(label.Right + 2, 0);
					comboBox.Width = 200;
					// The first item matches the zero extents that Load gives both zones.
					comboBox.Text = comboBox.Items[0].ToString();
					comboBox.SelectedIndexChanged += new EventHandler(ComboBoxExtents_SelectedIndexChanged);

					_controls = new Control[] { checkBoxZone0, checkBoxZone1, checkBoxInvert, label, comboBox };
				}
				return _controls;
			}
		}

		public override void Load(C1Chart c1Chart1)
		{
			base.Load(c1Chart1);

			SetChartData(c1chart1);

			AlarmZonesCollection coll = c1Chart1.ChartArea.PlotArea.AlarmZones;

			AlarmZone az = coll.AddNewZone();
			az.Name = "DataSeries 0 AlarmZone";
			az.BackColor = DColor.FromArgb(100, DColor.Red);
			az.Shape = AlarmZoneShapeEnum.Polygon;
			// With PolygonSourceEnum.DataSeries, the polygon is taken from series 0 of chart group
			// 0.
			az.GroupIndex = 0;
			az.PolygonData.SeriesIndex = 0;
			az.PolygonData.PolygonSource = PolygonSourceEnum.DataSeries;
			az.NearExtent = 0.0;
			az.FarExtent = 0.0;
			az.UpperExtent = 0.0;
			az.LowerExtent = 0.0;
			az.Visible = true;

			az = coll.AddNewZone();
			az.Name = "DataSeries 1 AlarmZone";
			az.BackColor = DColor.FromArgb(100, DColor.Blue);
			az.Shape = AlarmZoneShapeEnum.Polygon;
			az.PolygonData.PolygonSource = PolygonSourceEnum.Fixed;
			// Series 1 is the second series added by SetChartData. The Fixed source reads the
			// zone's own X and Y arrays, which are filled here from that series' current points.
			ChartDataSeries data = c1Chart1.ChartGroups.Group0.ChartData[1];
			az.PolygonData.X.CopyDataIn(data.X.CopyDataOut());
			az.PolygonData.Y.CopyDataIn(data.Y.CopyDataOut());
			az.NearExtent = 0.0;
			az.FarExtent = 0.0;
			az.UpperExtent = 0.0;
			az.LowerExtent = 0.0;
			az.Visible = true;
		}

        public override void Unload(C1Chart c1chart1)
        {
			c1chart1.MouseMove -= new MouseEventHandler(c1Chart1_MouseMove);
			base.Unload(c1chart1);
        }

		public void SetChartData(C1Chart chart)
		{
			chart.Reset();

			double[] x = new double[101];
			double[] y = new double[101];

			// The 101 points span 0 to 4π, so dx = 4π/100 ≈ 0.126 and x[100] = 4π, giving two full
			// periods.
			double dx = (Math.PI * 4) / ((x.Length - 1));
			Random rd = new Random();
			for (int i = 0; i < x.Length; ++i)
			{
				x[i] = dx * i;
				// A random factor in [0, 1) scales each sample, so every value stays within the
				// plain sine curve.
				y[i] = Math.Sin(x[i]) * rd.NextDouble();
			}

			ChartDataSeriesCollection datacoll = chart.ChartGroups[0].ChartData.SeriesList;
			ChartDataSeries series = null;

			series = datacoll.AddNewSeries();
			series.SymbolStyle.Shape = SymbolShapeEnum.None;
			series.LineStyle.Color = DColor.Black;
			series.X.CopyDataIn(x);
			series.Y.CopyDataIn(y);

			// Cosine is 1 at both 0 and 4π, so pinning the end values to 0 makes the second series
			// start and end on the x axis.
			y[0] = y[x.Length-1] = 0.0;
			for (int i = 1; i < x.Length - 1; ++i)
			{
				y[i] = Math.Cos(x[i]) * rd.NextDouble();
			}

			series = datacoll.AddNewSeries();
			series.SymbolStyle.Shape = SymbolShapeEnum.None;
			series.LineStyle.Color = DColor.Blue;
			series.X.CopyDataIn(x);
			series.Y.CopyDataIn(y);

			chart.ChartArea.AxisX.GridMajor.Color = DColor.DarkGray;
			chart.ChartArea.AxisX.GridMajor.Visible = true;
			chart.ChartArea.AxisY.GridMajor.Color = DColor.DarkGray;
			chart.ChartArea.AxisY.GridMajor.Visible = true;
			chart.Legend.Visible = true;
			chart.Footer.Text = "Mouse not over an AlarmZone";
			chart.Footer.Visible = true;

			chart.MouseMove += new MouseEventHandler(c1Chart1_MouseMove);
		}

		private void CheckBox_CheckChanged(object sender, EventArgs e)
		{
			CheckBox cb = (CheckBox)sender;
			// Dispatches on the checkbox text, so changing a label also changes which action it
			// triggers.
			if (cb.Text.StartsWith("DataSeries "))
			{
				string name = cb.Text.Replace(" Visible", "");
				c1chart1.ChartArea.PlotArea.AlarmZones[name].Visible = cb.Checked;
			}
			else if (cb.Text == "Inverted")
				c1chart1.ChartArea.Inverted = cb.Checked;
		}

		private void ComboBoxExtents_SelectedIndexChanged(object sender, EventArgs e)
		{
			ComboBox cb = (ComboBox)sender;
			// For example, "Near=0, Far=0, Upper=0.5, Lower=-0.5" becomes "Near", "0", " Far",
			// "0", " Upper", "0.5", " Lower", "-0.5". Text of any other shape is ignored.
			string[] split = cb.Text.Split(new char[] {'=', ','});
			if (split != null && split.Length == 8)
			{
				// The texts are written with a period, so they are read in the invariant culture.
				double near = double.Parse(split[1], System.Globalization.CultureInfo.InvariantCulture);
				double far = double.Parse(split[3], System.Globalization.CultureInfo.InvariantCulture);
				double up = double.Parse(split[5], System.Globalization.CultureInfo.InvariantCulture);
				double low = double.Parse(split[7], System.Globalization.CultureInfo.InvariantCulture);
				AlarmZonesCollection coll = c1chart1.ChartArea.PlotArea.AlarmZones;
				// The same extents are applied to every zone in the collection.
				foreach (AlarmZone az in coll)
				{
					az.NearExtent = near;
					az.FarExtent = far;
					az.UpperExtent = up;
					az.LowerExtent = low;
				}
			}
		}

		private void c1Chart1_MouseMove(object sender, MouseEventArgs e)
		{
			// Runs only while no mouse button is pressed, so the footer keeps its last text during
			// a drag.
			if (e.Button == MouseButtons.None)
			{
				C1Chart chart = (C1Chart)sender;
				// Returns null when the pixel lies outside every zone, and that case falls through
				// to the default footer text.
				AlarmZone az = chart.ChartArea.PlotArea.AlarmZones.AlarmZoneAtCoord(e.X, e.Y);
				if (az != null)
				{
					chart.Footer.Text = "Hovering over AlarmZone " + az.Name;
				}
				else
				{
					chart.Footer.Text = "Mouse not over an AlarmZone";
				}
			}
		}

	}
}
