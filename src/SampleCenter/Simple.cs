/*
 * Plots 50 random points with X values 0 to 49 on an XY chart and adds a flat X-axis scrollbar
 * with scroll buttons only and no scale button. Load does not call base.Load.
 */
using System;
using System.Windows.Forms;
using C1.Win.C1Chart;

namespace SampleCenter
{
	public class Simple : ChartSample
	{

		public override void Load(C1Chart c1chart1)
		{
			c1chart1.Reset();

			int nc = 50;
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
			cds.LineStyle.Color = Palette.Dark1;
			cds.LineStyle.Thickness = 2;
			cds.SymbolStyle.Color = Palette.Light1;
			cds.SymbolStyle.Shape = SymbolShapeEnum.Box;
			cds.SymbolStyle.OutlineColor = Palette.Dark1;

			// bind the data to the chart
			cds.X.CopyDataIn(x);
			cds.Y.CopyDataIn(y);

			c1chart1.ChartGroups[0].ChartType = Chart2DTypeEnum.XYPlot;

			//define x axis scrollbar
			AxisScrollBar sb = c1chart1.ChartArea.AxisX.ScrollBar;
			sb.Appearance	= ScrollBarAppearanceEnum.Flat;						
			sb.Buttons		= AxisScrollBarButtonFlags.ScrollButtons;			
			// The scrollbar limits come from the data, here 0 and 49, so scrolling stops at the
			// first and last point.
			sb.Min = cds.MinX;
			sb.Max = cds.MaxX;
			// A scale of .2 shows part of the X range at a time, so the scrollbar has room to
			// move.
			sb.Scale		= .2;
			sb.Visible		= true;

			c1chart1.ChartArea.PlotArea.Boxed = true;
		}

	}
}
