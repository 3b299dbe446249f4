/*
 * Builds a polar chart page with alarm zones whose near and far extents are angles. The Controls
 * getter makes a rotation label and combo once and caches them. Load resets and fills the chart
 * through SetChartData and only then adds the zones, since the reset would wipe them. Changing the
 * combo moves the polar start angle.
 */
using System;
using System.Drawing;
using System.Drawing.Drawing2D;
using System.Windows.Forms;

using C1.Win.C1Chart;

namespace SampleCenter
{
	/// <summary>
	/// Polar version of the shapes sample, where X values are angles in degrees and the rotation
	/// combo sets the polar start angle.
	/// </summary>
	public class PolarShapes : ChartSample
	{
		private Control[] _controls;
		/// <summary>
		/// Built only on the first get and then returned from the cache, so the combo handler is
		/// never attached twice.
		/// </summary>
		protected override Control[] Controls
		{
			get
			{
				if (_controls == null)
				{
					Label lblRotation = new Label();
					lblRotation.Location = new System.Drawing.Point(10, 0);
					lblRotation.Width = 50;
					lblRotation.Text = "Rotation";
					lblRotation.TextAlign = ContentAlignment.MiddleRight;

					ComboBox cboRotate = new ComboBox();
					cboRotate.BackColor = System.Drawing.SystemColors.Control;
					cboRotate.DropDownStyle = ComboBoxStyle.DropDownList;
					// Items must be integer strings, since the handler reads them with int.Parse.
					cboRotate.Items.AddRange(new object[] {"0", "15", "30", "60", "120", "240"});
					cboRotate.Location = new System.Drawing.Point(lblRotation.Right + 2, 0);
					cboRotate.Width = 50;
					cboRotate.Text = "0";
					cboRotate.Tag = "rotation";
					cboRotate.SelectedIndexChanged +=new EventHandler(ComboBox_SelectedIndexChanged);

					_controls = new Control[]
						{lblRotation, cboRotate};
				}
				return _controls;
			}
		}

		public override void Load(C1Chart c1Chart1)
		{
			base.Load (c1Chart1);

			// Fill the chart with data
			SetChartData(c1Chart1);

			// Zones go in after SetChartData because its Reset clears everything already on the
			// chart.
			AlarmZonesCollection alarmZones = c1Chart1.ChartArea.PlotArea.AlarmZones;

			AlarmZone rectData = alarmZones.AddNewZone();
			rectData.Name = "Rectangle-Data";
			rectData.BackColor = Color.FromArgb(100, Color.Red);
			rectData.Shape = AlarmZoneShapeEnum.Rectangle;
			rectData.UpperExtent = 19;
			rectData.LowerExtent = 12;
			// On the polar chart Near and Far are angles, so this zone covers 45 to 145 degrees at
			// radius 12 to 19.
			rectData.FarExtent = 145;
			rectData.NearExtent = 45;
			rectData.Visible = true;

			// Spans 160 to 210 degrees at radius 10 to 18, which sits roughly opposite the red
			// zone.
			AlarmZone ellipseData = alarmZones.AddNewZone();
			ellipseData.BackColor = Color.FromArgb(100, Color.Blue);
			ellipseData.Shape = AlarmZoneShapeEnum.Ellipse;
			ellipseData.Name = "Ellipse";
			ellipseData.UpperExtent = 18;
			ellipseData.LowerExtent = 10;
			ellipseData.FarExtent = 210;
			ellipseData.NearExtent = 160;
			ellipseData.Visible = true;
		}

		public void SetChartData(C1Chart chart)
		{
			// Reset also clears the chart type, so Polar is set afresh below on every call.
			chart.Reset();

			// Create the values
			double[][] values = {
									new double[]{0,45,90,135,180,225,270,315,360},
									new double[]{8,12,10,12,15},

									new double[]{5,50,95,140,185,230,275,320,365},
									new double[]{10,16,17,15,23},

									new double[]{0,45,90,135,180,225,270,315,360},
									new double[]{16,19,15,22,18,13,12,15,21},

									new double[]{5,50,95,140,185,230,275,320,365},
									new double[]{20,22,19,24,25,22,17,18,15}
								};
			// Fill the chart with data
			chart.ChartGroups.Group0.ChartType = C1.Win.C1Chart.Chart2DTypeEnum.Polar;
			// Each series takes its angles and radii from consecutive arrays in values: X from
			// values[2k] and Y from values[2k+1].
			ChartDataSeriesCollection dsc = chart.ChartGroups[0].ChartData.SeriesList;
			ChartDataSeries cds = null;

			cds = dsc.AddNewSeries();
			cds.X.CopyDataIn(values[0]);
			cds.Y.CopyDataIn(values[1]);

			// The second and fourth series use angles shifted by 5 degrees, so their points sit
			// just beside those of the first and third series.
			cds = dsc.AddNewSeries();
			cds.X.CopyDataIn(values[2]);
			cds.Y.CopyDataIn(values[3]);

			cds = dsc.AddNewSeries();
			cds.X.CopyDataIn(values[4]);
			cds.Y.CopyDataIn(values[5]);

			cds = dsc.AddNewSeries();
			cds.X.CopyDataIn(values[6]);
			cds.Y.CopyDataIn(values[7]);
		}

		private void ComboBox_SelectedIndexChanged(object sender, System.EventArgs e)
		{
			ComboBox cb = (ComboBox)sender;
			// Picking "120" sets the start angle to 120. The DropDownList style limits the text to
			// the listed integers, so int.Parse always gets a number.
			c1chart1.ChartGroups.Group0.Polar.Start = int.Parse(cb.Text);
		}
	}
}
