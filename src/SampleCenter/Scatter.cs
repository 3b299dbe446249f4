/*
 * Plots 40 random points as box symbols with no connecting line. Both coordinates fall in [-1, 1),
 * inside a plot area whose axes are fixed to -1..1.
 */
using System;
using System.Drawing;
using System.Data.Common;
using System.Windows.Forms;
using C1.Win.C1Chart;

namespace SampleCenter
{
	public class Scatter : ChartSample
	{
		#region Load

		public override void Load(C1.Win.C1Chart.C1Chart c1chart1)
		{
			c1chart1.Reset();

			int n = 40;
			double[] x = new double[n];
			double[] y = new double[n];
			Random rand = new Random();
			for (int i = 0; i < n; i++)
			{
				x[i] = 2 * (rand.NextDouble() - 0.5);
				y[i] = 2 * (rand.NextDouble() - 0.5);
			}

			C1.Win.C1Chart.ChartDataSeries s0 = c1chart1.ChartGroups[0].ChartData.SeriesList.AddNewSeries();
			s0.Label = "Series 1";
			// With the line pattern set to None, nothing joins the points, so only the box symbols
			// show.
			s0.LineStyle.Pattern = LinePatternEnum.None;
			s0.SymbolStyle.Shape = SymbolShapeEnum.Box;
			s0.SymbolStyle.Color = Palette.Light1;
			s0.SymbolStyle.OutlineColor = Palette.Dark1;
			s0.X.CopyDataIn(x);
			s0.Y.CopyDataIn(y);

			c1chart1.ChartGroups[0].ChartType = C1.Win.C1Chart.Chart2DTypeEnum.XYPlot;
			c1chart1.ChartArea.AxisX.SetMinMax(-1, 1);
			c1chart1.ChartArea.AxisY.SetMinMax(-1, 1);
			c1chart1.ChartArea.PlotArea.Boxed = true;
		}

		#endregion
	}
}
