/*
 * Shows two random five-point series and highlights the point or series under the mouse. Two
 * drop-downs choose the chart type and whether a single point or a whole series reacts. Load sets
 * up the data and highlight styling, then calls both combo-box handlers directly so the chart
 * follows the current selections. Those calls index _controls, so the Controls getter must have
 * run before Load; otherwise _controls is null.
 */
using System;
using System.Windows.Forms;
using C1.Win.C1Chart;

namespace SampleCenter
{
	public class MouseOver : ChartSample
	{
		#region Controls

		Control[] _controls;

		protected override Control[] Controls
		{
			get
			{
				// Both combo boxes are created once and cached, and each drives a chart setting
				// through its SelectedIndexChanged handler.
				if(_controls == null)
				{
					ComboBox cbChartType = new ComboBox();
					cbChartType.BackColor = System.Drawing.SystemColors.Control;				
					cbChartType.DropDownStyle = ComboBoxStyle.DropDownList;					
					cbChartType.Items.AddRange(new object[]{"XYPlot","Bar","Pie"});
					cbChartType.Location = new System.Drawing.Point(10,0);
					// Setting Text picks the initial entry, which Load later reads back through
					// the handlers.
					cbChartType.Text = "XYPlot";
					cbChartType.SelectedIndexChanged += new EventHandler(ComboBoxChartType_SelectedIndexChanged);

					ComboBox cbChartElement = new ComboBox();
					cbChartElement.BackColor = System.Drawing.SystemColors.Control;				
					cbChartElement.DropDownStyle = ComboBoxStyle.DropDownList;					
					cbChartElement.Items.AddRange(new object[]{"Points","Series"});
					cbChartElement.Location = new System.Drawing.Point(cbChartType.Right+10,0);
					cbChartElement.Text = "Points";
					cbChartElement.SelectedIndexChanged += new EventHandler(ComboBoxChartElement_SelectedIndexChanged);

					_controls = new Control[]{cbChartType, cbChartElement};
				}
				return _controls;
			}
		}
		#endregion

		public override void Load(C1Chart c1chart1)
		{
			base.Load (c1chart1);
			c1chart1.Reset();

			int nd = 5;
			double[] d1 = new double[nd];
			double[] d2 = new double[nd];
			Random rnd = new Random();
			for (int i = 0; i < nd; i++)
			{
				// Both series take values in [0, 10), so they share one Y scale.
				d1[i] = rnd.NextDouble()*10;
				d2[i] = rnd.NextDouble()*10;
			}
			ChartDataSeries cds1 = c1chart1.ChartGroups[0].ChartData.SeriesList.AddNewSeries();
			ChartDataSeries cds2 = c1chart1.ChartGroups[0].ChartData.SeriesList.AddNewSeries();

			// set up the appearance
			cds1.LineStyle.Color = Palette.Light3;
			// The fill colours match the line colours, so a series keeps its look when the
			// drop-down switches to Bar or Pie.
			cds1.FillStyle.Color1 = Palette.Light3;
			cds1.LineStyle.Thickness = 2;
			cds1.SymbolStyle.Color = Palette.Light3;
			cds1.SymbolStyle.Shape = SymbolShapeEnum.Box;
			cds1.SymbolStyle.OutlineColor = Palette.Dark3;

			// set up the appearance
			cds2.LineStyle.Color = Palette.Light2;
			cds2.FillStyle.Color1 = Palette.Light2;
			cds2.LineStyle.Thickness = 2;
			cds2.SymbolStyle.Color = Palette.Light2;
			cds2.SymbolStyle.Shape = SymbolShapeEnum.Dia;
			cds2.SymbolStyle.OutlineColor = Palette.Dark2;

			// bind the data to the chart
			cds1.AutoEnumerate = true;
			cds2.AutoEnumerate = true;
			cds1.Y.CopyDataIn(d1);
			cds2.Y.CopyDataIn(d2);

			c1chart1.ChartGroups[0].ChartType = Chart2DTypeEnum.XYPlot;
			c1chart1.ChartGroups[0].ChartData.HighLight.Activation		= HighlightActivationEnum.MouseMove;
			c1chart1.ChartGroups[0].ChartData.HighLight.Appearance		= DataAppearanceEnum.XYBar;
			c1chart1.ChartGroups[0].ChartData.HighLight.FillStyle.Color1= Palette.Light1;
			c1chart1.ChartGroups[0].ChartData.HighLight.FillStyle.FillType= FillTypeEnum.Solid;
			// The highlight enlarges symbols to size 15 and lines to thickness 3, against the
			// normal 2, so the element under the mouse stands out.
			c1chart1.ChartGroups[0].ChartData.HighLight.SymbolStyle.Size = 15;
			c1chart1.ChartGroups[0].ChartData.HighLight.SymbolStyle.Color = Palette.Light1;
			c1chart1.ChartGroups[0].ChartData.HighLight.SymbolStyle.OutlineColor = Palette.Dark1;
			c1chart1.ChartGroups[0].ChartData.HighLight.SymbolStyle.OutlineWidth = 2;
			c1chart1.ChartGroups[0].ChartData.HighLight.LineStyle.Thickness = 3;
			c1chart1.ChartGroups[0].ChartData.HighLight.LineStyle.Color = Palette.Light1;

			c1chart1.ChartArea.PlotArea.Boxed = true;
			c1chart1.Legend.Visible = true;

			// Applies the drop-downs' current choices, so a reloaded sample keeps what the user
			// last picked rather than the XYPlot set above. The controls are passed as senders
			// because the handlers read the combo text.
			this.ComboBoxChartType_SelectedIndexChanged(this._controls[0], EventArgs.Empty);
			this.ComboBoxChartElement_SelectedIndexChanged(this._controls[1], EventArgs.Empty);
		}

		private void ComboBoxChartType_SelectedIndexChanged(object sender, EventArgs e)
		{
			ComboBox cbChartType = (ComboBox)sender;
			// Text that matches no case leaves the chart type unchanged.
			switch (cbChartType.Text)
			{
				case "XYPlot":
					c1chart1.ChartGroups[0].ChartType = Chart2DTypeEnum.XYPlot;
					break;
				case "Bar":
					c1chart1.ChartGroups[0].ChartType = Chart2DTypeEnum.Bar;
					break;
				case "Pie":
					c1chart1.ChartGroups[0].ChartType = Chart2DTypeEnum.Pie;
					break;
			}
		}

		private void ComboBoxChartElement_SelectedIndexChanged(object sender, EventArgs e)
		{
			ComboBox cbChartElement = (ComboBox)sender;
			// Text that matches no case leaves the highlighted element unchanged.
			switch (cbChartElement.Text)
			{
				case "Points":
					c1chart1.ChartGroups[0].ChartData.HighLight.PlotElement = PlotElementEnum.Points;
					break;
				case "Series":
					c1chart1.ChartGroups[0].ChartData.HighLight.PlotElement = PlotElementEnum.Series;
					break;
			}
		}

	}
}
