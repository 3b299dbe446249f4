/*
 * Fills an XY chart with two random 50-point series and lets a mouse click highlight a whole
 * series, then shows that series' label and Y range in the footer. Load builds the data, styles
 * the series, sets up highlighting and subscribes Chart_HighlightChanged. Unload removes that
 * subscription, so each Load needs a matching Unload or the handler is added twice.
 */
using System;
using System.Windows.Forms;
using C1.Win.C1Chart;

namespace SampleCenter
{
	public class ActiveSeries : ChartSample
	{
		public override void Load(C1Chart c1chart1)
		{
			base.Load(c1chart1);
			c1chart1.Reset();

			int nc = 50;
			double[] d1 = new double[nc];
			double[] d2 = new double[nc];
			Random rnd = new Random();
			for (int i = 0; i < nc; i++)
			{
				// The first series spans [0, 15) and the second [0, 5), which keeps the two lines
				// apart.
				d1[i] = rnd.NextDouble()*15;
				d2[i] = rnd.NextDouble()*5;
			}
			ChartDataSeries cds1 = c1chart1.ChartGroups[0].ChartData.SeriesList.AddNewSeries();
			ChartDataSeries cds2 = c1chart1.ChartGroups[0].ChartData.SeriesList.AddNewSeries();

			// set up the appearance
			cds1.LineStyle.Color = Palette.Dark2;
			cds1.LineStyle.Thickness = 1;
			cds1.SymbolStyle.Shape = SymbolShapeEnum.None;

			// set up the appearance
			cds2.LineStyle.Color = Palette.Dark3;
			cds2.LineStyle.Thickness = 1;
			cds2.SymbolStyle.Shape = SymbolShapeEnum.None;

			// bind the data to the chart
			cds1.AutoEnumerate = true;
			cds2.AutoEnumerate = true;
			cds1.Y.CopyDataIn(d1);
			cds2.Y.CopyDataIn(d2);

			c1chart1.ChartGroups[0].ChartType = Chart2DTypeEnum.XYPlot;
			// Highlighting whole series rather than single points lets e.Series name the clicked
			// line in the handler.
			c1chart1.ChartGroups[0].ChartData.HighLight.PlotElement = PlotElementEnum.Series;
			c1chart1.ChartGroups[0].ChartData.HighLight.Activation	= HighlightActivationEnum.MouseClick;
			c1chart1.ChartGroups[0].ChartData.HighLight.LineStyle.Color = Palette.Dark1;
			c1chart1.ChartGroups[0].ChartData.HighLight.LineStyle.Thickness = 2;
			c1chart1.HighlightChanged += new HighlightChangedEventHandler(Chart_HighlightChanged);

			c1chart1.ChartArea.PlotArea.Boxed = true;
			c1chart1.Legend.Visible = true;
			c1chart1.Footer.Text = "No active series";
			c1chart1.Header.Visible = true;
			c1chart1.Header.Text = "Click on the chart to select series";
		}

		public override void Unload(C1Chart c1chart1)
		{
			c1chart1.HighlightChanged -= new HighlightChangedEventHandler(Chart_HighlightChanged);
		}

		private void Chart_HighlightChanged(object sender, HighlightChangedEventArgs e)
		{
			ChartDataSeries cds = e.Series;
			// A null series means the highlight was cleared, so the footer goes back to the text
			// set in Load; otherwise 0.## rounds to two decimals and drops trailing zeros, e.g. a
			// range 0.123 to 14.9 prints as (0.12 - 14.9).
			if(cds != null)
				c1chart1.Footer.Text = String.Format("{0} ({1:0.##} - {2:0.##})", cds.Label, cds.MinY, cds.MaxY);
			else
				c1chart1.Footer.Text = "No active series";
		}		
	}
}
