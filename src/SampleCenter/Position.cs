/*
 * Plots two random point series on a boxed XY chart and lets the user place each axis on either
 * side of the plot, or hide it, through two drop-down lists. The Controls getter builds a label
 * and a combo box for each axis once and caches them. Each combo box handler reads the chosen text
 * and sets the axis Compass and Visible flags. Load rebuilds the chart after Reset, sets the X
 * axis North and the Y axis East, then replays both handlers against the cached combo boxes, so
 * Controls must have been read first.
 */
using System;
using System.Drawing;
using System.Windows.Forms;
using C1.Win.C1Chart;

namespace SampleCenter
{
	/// <summary>
	/// Summary description for Position.
	/// </summary>
	public class Position : ChartSample
	{
		/// <summary>
		/// Cached in the order label X, combo X, label Y, combo Y; Load passes indexes 1 and 3 to
		/// the handlers.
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

					ComboBox comboBoxX = new ComboBox();
					comboBoxX.BackColor = SystemColors.Control;
					// DropDownList limits the text to the listed items, so the handler's switch
					// only ever sees these three strings.
					comboBoxX.DropDownStyle = ComboBoxStyle.DropDownList;
					comboBoxX.Items.AddRange(new object[] {"Not Visible","North","South"});
					// Label X spans 10 to 45 and this combo 50 to 110, so label Y starts at 120
					// and combo Y at 160.
					comboBoxX.Location = new Point(labelX.Right + 5, 0);
					comboBoxX.Width = 60;
					// Setting Text to a listed item selects it, making North the starting choice
					// to match the Compass set in Load.
					comboBoxX.Text = "North";
					comboBoxX.SelectedIndexChanged += 
						new EventHandler(ComboBoxX_SelectedIndexChanged);

					Label labelY = new Label();
					labelY.Location = new Point(comboBoxX.Right + 10, 0);
					labelY.Width = 35;
					labelY.FlatStyle = FlatStyle.Flat;
					labelY.TextAlign = ContentAlignment.MiddleLeft;
					labelY.Text = "Y axis";

					ComboBox comboBoxY = new ComboBox();
					comboBoxY.BackColor = SystemColors.Control;
					comboBoxY.DropDownStyle = ComboBoxStyle.DropDownList;
					comboBoxY.Items.AddRange(new object[] {"Not Visible","West","East"});
					comboBoxY.Location = new Point(labelY.Right + 5, 0);
					comboBoxY.Width = 60;
					comboBoxY.Text = "East";
					comboBoxY.SelectedIndexChanged += 
						new EventHandler(ComboBoxY_SelectedIndexChanged);

					_controls = new Control[] {labelX,comboBoxX,labelY,comboBoxY};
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

			// Add the 1st series
			ChartDataSeries xySeries1 = 
				c1chart1.ChartGroups[0].ChartData.SeriesList.AddNewSeries();
			xySeries1.LineStyle.Pattern=LinePatternEnum.None;			
			xySeries1.SymbolStyle.Color = Palette.Light1;
			xySeries1.SymbolStyle.OutlineColor = Palette.Dark1;
			xySeries1.X.CopyDataIn(dataX1);
			xySeries1.Y.CopyDataIn(dataY1);

			// Add the 2nd series 
			ChartDataSeries xySeries2 = 
				c1chart1.ChartGroups[0].ChartData.SeriesList.AddNewSeries(); 
			xySeries2.LineStyle.Pattern=LinePatternEnum.None;			
			xySeries2.SymbolStyle.Color = Palette.Light2;
			xySeries2.SymbolStyle.OutlineColor = Palette.Dark2;			
			xySeries2.X.CopyDataIn(dataX2);
			xySeries2.Y.CopyDataIn(dataY2);
			
			// Show legend
			c1chart1.Legend.Visible = true;
			
			// Set xy chart type
			c1chart1.ChartGroups[0].ChartType = Chart2DTypeEnum.XY;
			
			// Set axes parameters
			c1chart1.ChartArea.PlotArea.Boxed = true;
			c1chart1.ChartArea.PlotArea.BackColor = Palette.Back3;

			c1chart1.ChartArea.AxisX.Text = "X-axis";
			c1chart1.ChartArea.AxisX.SetMinMax(-1, 1);
			c1chart1.ChartArea.AxisX.Compass = CompassEnum.North;

			c1chart1.ChartArea.AxisY.Text = "Y-axis";
			c1chart1.ChartArea.AxisY.SetMinMax(-1, 1);
			c1chart1.ChartArea.AxisY.Compass = CompassEnum.East;

			// Synchronize UI with settings
			ComboBoxX_SelectedIndexChanged(_controls[1],EventArgs.Empty);
			ComboBoxY_SelectedIndexChanged(_controls[3],EventArgs.Empty);
		}

		private void ComboBoxX_SelectedIndexChanged(object sender, EventArgs e)
		{
			ComboBox comboBox = (ComboBox)sender;
			// The switch uses the displayed text, not the index, so renaming a list item without
			// updating its case leaves the axis unchanged. Not Visible only hides the axis and
			// keeps its last Compass, so choosing South afterwards shows the axis again at the
			// bottom.
			switch (comboBox.Text)
			{
				case "Not Visible":
					c1chart1.ChartArea.AxisX.Visible = false;
					break;
				case "North":
					c1chart1.ChartArea.AxisX.Compass = CompassEnum.North;
					c1chart1.ChartArea.AxisX.Visible = true;
					break;
				case "South":
					c1chart1.ChartArea.AxisX.Compass = CompassEnum.South;
					c1chart1.ChartArea.AxisX.Visible = true;
					break;
			}
		}

		private void ComboBoxY_SelectedIndexChanged(object sender, EventArgs e)
		{
			ComboBox comboBox = (ComboBox)sender;
			// Same scheme for the Y axis: West and East pick the side, and Not Visible hides the
			// axis without changing its Compass.
			switch (comboBox.Text)
			{
				case "Not Visible":
					c1chart1.ChartArea.AxisY.Visible = false;
					break;
				case "West":
					c1chart1.ChartArea.AxisY.Compass = CompassEnum.West;
					c1chart1.ChartArea.AxisY.Visible = true;
					break;
				case "East":
					c1chart1.ChartArea.AxisY.Compass = CompassEnum.East;
					c1chart1.ChartArea.AxisY.Visible = true;
					break;
			}
		}
	}
}
