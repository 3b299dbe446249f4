/*
 * Plots 50 random values between -1 and 1 and lets a plain left-button drag select a region to
 * zoom into. A Reset button returns both axes to automatic limits. Load rebinds the chart's mouse
 * actions so only "Zoom" responds, and Unload turns interaction off before the base Unload. The
 * button is built by the Controls getter and acts on the c1chart1 field.
 */
using System;
using System.Windows.Forms;
using C1.Win.C1Chart;

namespace SampleCenter
{
	public class Zoom : ChartSample
	{
		#region Controls

		Control[] _controls;

		protected override Control[] Controls
		{
			get
			{
				// The button is created once and cached, so its click handler is attached only
				// once.
				if(_controls == null)
				{
					Button btReset= new Button();
					btReset.Location	= new System.Drawing.Point(10,0);
					btReset.Width		= 60;	
					btReset.Height		= 20;
					btReset.FlatStyle	= FlatStyle.Flat;
					btReset.Text		= "Reset";
					btReset.Click		+= new EventHandler(ButtonReset_Clicked);				

					_controls			= new Control[]{ btReset };
				}
				return _controls;
			}
		}
		#endregion
		#region Sample implementation

		public override void Load(C1Chart c1chart1)
		{
			base.Load(c1chart1);
			c1chart1.Reset();

			int nc = 50;
			double[] x = new double[nc];
			double[] y = new double[nc];
			Random rnd = new Random();
			for (int i = 0; i < nc; i++)
			{
				x[i] = i;
				// Shifting NextDouble's [0, 1) down by .5 and doubling gives values in [-1, 1),
				// which matches the fixed Y range set below.
				y[i] = (rnd.NextDouble() - .5) * 2;
			}
			ChartDataSeries cds = c1chart1.ChartGroups[0].ChartData.SeriesList.AddNewSeries();

			// set up the appearance
			cds.LineStyle.Color = Palette.Dark2;
			cds.LineStyle.Thickness = 2;
			cds.SymbolStyle.Color = Palette.Light2;
			cds.SymbolStyle.Shape = SymbolShapeEnum.Box;
			cds.SymbolStyle.OutlineColor = Palette.Dark2;

			// bind the data to the chart
			cds.X.CopyDataIn(x);
			cds.Y.CopyDataIn(y);

			c1chart1.ChartGroups[0].ChartType = Chart2DTypeEnum.XYPlot;

			// Clearing every action's mouse button first leaves the left button to zooming alone.
			foreach (C1.Win.C1Chart.Action a in c1chart1.Interaction.Actions)
			{
				a.MouseButton = MouseButtons.None;
			}
			c1chart1.Interaction.Actions["Zoom"].MouseButton  = MouseButtons.Left;
			c1chart1.Interaction.Actions["Zoom"].Modifier = Keys.None;
			c1chart1.Interaction.Enabled = true;

			// Fixes the Y axis at -1 to 1, so the first view covers every value the data can take,
			// whatever the random draw.
			c1chart1.ChartArea.AxisY.SetMinMax(-1, 1);
			c1chart1.ChartArea.PlotArea.Boxed = true;
			c1chart1.Header.Text = "Use mouse to select plot range";
		}

		public override void Unload(C1Chart c1chart1)
		{
			c1chart1.Interaction.Enabled = false;
			base.Unload(c1chart1);
		}
		#endregion

		#region Event Handlers
		void ButtonReset_Clicked(object sender, EventArgs e)
		{
			// Turning the automatic limits back on drops the range chosen by zooming, so the axes
			// fit the data again; Y then follows the data rather than the -1 to 1 fixed in Load.
			this.c1chart1.ChartArea.AxisX.AutoMin = true;
			this.c1chart1.ChartArea.AxisX.AutoMax = true;
			this.c1chart1.ChartArea.AxisY.AutoMin = true;
			this.c1chart1.ChartArea.AxisY.AutoMax = true;
		}
		#endregion
	}
}
