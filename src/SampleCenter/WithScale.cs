/*
 * Plots 100 random points and gives the X-axis scrollbar a scale button. The button's menu offers
 * four scale levels, with custom labels, in place of the default entries.
 */
using System;
using System.Windows.Forms;
using C1.Win.C1Chart;

namespace SampleCenter
{
	public class WithScale : ChartSample
	{

		public override void Load(C1Chart c1chart1)
		{
			c1chart1.Reset();

			int nc = 100;
			double[] x = new double[nc];
			double[] y = new double[nc];

			Random rnd = new Random();
			for (int i = 0; i < nc; i++)
			{
				x[i] = i;
				y[i] = rnd.NextDouble()*10;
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


			//define x axis scrollbar
			AxisScrollBar sb = c1chart1.ChartArea.AxisX.ScrollBar;
			sb.Appearance	= ScrollBarAppearanceEnum.XP;						
			sb.Buttons		= AxisScrollBarButtonFlags.ScrollButtons | AxisScrollBarButtonFlags.ScaleButton;			

			// The scroll limits come from the data, here 0 and 99.
			sb.Min = cds.MinX;
			sb.Max = cds.MaxX;
			// Clearing first means only the four entries added below appear in the scale menu.
			sb.ScaleMenuItems.Clear();
			// Each entry pairs a scale value with its label; by the labels, 1 is the full range
			// and .05 is 5 % of it, about 5 of the 100 points.
			sb.ScaleMenuItems.Add(1,"100 %");
			sb.ScaleMenuItems.Add(.5,"50 %");
			sb.ScaleMenuItems.Add(.1,"10 %");
			sb.ScaleMenuItems.Add(.05,"5 %");
			sb.Visible		= true;

			c1chart1.ChartArea.PlotArea.Boxed = true;
		}
	}
}
