/*
 * Shows two randomly filled point series on an XY chart with all four grid sets (X and Y, major
 * and minor) switched on, and lets the user toggle each set with a checkbox. The Controls getter
 * builds the four checkboxes once and caches them in _controls. Each checkbox's CheckedChanged
 * handler writes its Checked state straight into the matching grid's Visible flag. Load rebuilds
 * the chart after Reset and then replays every handler against the cached checkboxes, so it
 * depends on Controls having been read first.
 */
using System;
using System.Drawing;
using System.Windows.Forms;
using C1.Win.C1Chart;

namespace SampleCenter
{
	/// <summary>
	/// Summary description for Gridlines.
	/// </summary>
	public class Gridlines : ChartSample
	{
		/// <summary>
		/// Cached checkboxes in the order X major, X minor, Y major, Y minor; Load indexes them by
		/// these positions when it replays the handlers.
		/// </summary>
		private Control[] _controls;
		protected override Control[] Controls
		{
			get
			{
				// Built only on the first read, so later reads and later Loads reuse the same
				// checkboxes and keep whatever the user last ticked.
				if (_controls == null)
				{
					CheckBox checkBoxXMajor = new CheckBox();
					checkBoxXMajor.Location = new Point(10, 0);
					checkBoxXMajor.Width = 60;
					checkBoxXMajor.FlatStyle = FlatStyle.Flat;
					checkBoxXMajor.Text = "X Major";
					checkBoxXMajor.Checked = true;
					checkBoxXMajor.CheckedChanged += 
						new EventHandler(CheckBoxXMajor_CheckChanged);
			
					CheckBox checkBoxXMinor = new CheckBox();
					// Each box is placed 10 pixels past the previous one's right edge: 10 + 60 =
					// 70, so this one starts at 80, Y Major at 150 and Y Minor at 220.
					checkBoxXMinor.Location = new Point(checkBoxXMajor.Right + 10, 0);
					checkBoxXMinor.Width = 60;
					checkBoxXMinor.FlatStyle = FlatStyle.Flat;
					checkBoxXMinor.Text = "X Minor";
					checkBoxXMinor.Checked = true;
					checkBoxXMinor.CheckedChanged += 
						new EventHandler(CheckBoxXMinor_CheckChanged);

					CheckBox checkBoxYMajor = new CheckBox();
					checkBoxYMajor.Width = 60;
					checkBoxYMajor.Location = new Point(checkBoxXMinor.Right + 10, 0);
					checkBoxYMajor.FlatStyle = FlatStyle.Flat;
					checkBoxYMajor.Text = "Y Major";
					checkBoxYMajor.Checked = true;
					checkBoxYMajor.CheckedChanged += 
						new EventHandler(CheckBoxYMajor_CheckChanged);
			
					CheckBox checkBoxYMinor = new CheckBox();
					checkBoxYMinor.Width = 60;
					checkBoxYMinor.Location = new Point(checkBoxYMajor.Right + 10, 0);
					checkBoxYMinor.FlatStyle = FlatStyle.Flat;
					checkBoxYMinor.Text = "Y Minor";
					checkBoxYMinor.Checked = true;
					checkBoxYMinor.CheckedChanged += 
						new EventHandler(CheckBoxYMinor_CheckChanged);

					_controls = new Control[] {checkBoxXMajor,checkBoxXMinor,checkBoxYMajor,checkBoxYMinor};
				}
				return _controls;
			}
		}

		public override void Load(C1Chart c1chart1)
		{
			base.Load (c1chart1);

			// Generate a series of simple XY data
			c1chart1.Reset();

            int pointsCount = 10;
			double[]dataX1 = new double[pointsCount];
			double[]dataY1 = new double[pointsCount];
			double[]dataX2 = new double[pointsCount];
			double[]dataY2 = new double[pointsCount];
			Random rndgen = new Random();
			for (int i=0; i<pointsCount; i++)
			{
				// 2.0 * (NextDouble() - 0.5) maps [0,1) onto [-1,1), matching the axis range set
				// below; for example 0.75 gives 2.0 * 0.25 = 0.5. The second series uses factor
				// 1.0, so its points stay inside [-0.5,0.5).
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

			// Show legend
			c1chart1.Legend.Visible = true;
			
			// Set axes parameters
			c1chart1.ChartArea.PlotArea.BackColor = Palette.Back3;
			c1chart1.ChartGroups[0].ChartType = Chart2DTypeEnum.XY;
			c1chart1.ChartArea.AxisX.SetMinMax(-1, 1);
			// All grids start visible here; the handler replay at the end of Load then overrides
			// each one with its checkbox's state, so a box unchecked before a reload stays
			// honoured after Reset.
			c1chart1.ChartArea.AxisX.GridMajor.Visible = true;
			c1chart1.ChartArea.AxisX.GridMajor.Color = Color.Black;
			c1chart1.ChartArea.AxisX.GridMajor.Pattern = LinePatternEnum.Solid;
			c1chart1.ChartArea.AxisX.GridMinor.Visible = true;
			c1chart1.ChartArea.AxisX.GridMinor.Color = Color.Gray;
			c1chart1.ChartArea.AxisY.SetMinMax(-1, 1);
			c1chart1.ChartArea.AxisY.GridMajor.Visible = true;
			c1chart1.ChartArea.AxisY.GridMajor.Color = Color.Black;
			c1chart1.ChartArea.AxisY.GridMajor.Pattern = LinePatternEnum.Solid;
			c1chart1.ChartArea.AxisY.GridMinor.Visible = true;
			c1chart1.ChartArea.AxisY.GridMinor.Color = Color.Gray;

			// synchronize UI with settings
			CheckBoxXMajor_CheckChanged(_controls[0],EventArgs.Empty);
			CheckBoxXMinor_CheckChanged(_controls[1],EventArgs.Empty);
			CheckBoxYMajor_CheckChanged(_controls[2],EventArgs.Empty);
			CheckBoxYMinor_CheckChanged(_controls[3],EventArgs.Empty);
		}

		/// <summary>
		/// Each handler casts sender to CheckBox, so it must only be wired to or called with a
		/// checkbox; it acts on the inherited c1chart1 member, not on a parameter.
		/// </summary>
		private void CheckBoxXMajor_CheckChanged(object sender, EventArgs e)
		{
			CheckBox checkBox = (CheckBox)sender;
			c1chart1.ChartArea.AxisX.GridMajor.Visible = checkBox.Checked;
		}

		private void CheckBoxXMinor_CheckChanged(object sender, EventArgs e)
		{
			CheckBox checkBox = (CheckBox)sender;
			c1chart1.ChartArea.AxisX.GridMinor.Visible = checkBox.Checked;
		}

		private void CheckBoxYMajor_CheckChanged(object sender, EventArgs e)
		{
			CheckBox checkBox = (CheckBox)sender;
			c1chart1.ChartArea.AxisY.GridMajor.Visible = checkBox.Checked;
		}

		private void CheckBoxYMinor_CheckChanged(object sender, EventArgs e)
		{
			CheckBox checkBox = (CheckBox)sender;
			c1chart1.ChartArea.AxisY.GridMinor.Visible = checkBox.Checked;
		}
	}
}
