/*
 * Draws three gradient-filled bar series of four random values each and turns on the chart's
 * tooltips. Each series' TooltipText template shows a bar's text and its Y value.
 */
using System;
using System.Windows.Forms;
using C1.Win.C1Chart;

namespace SampleCenter
{
	public class Tooltips : ChartSample
	{
		public override void Load(C1Chart c1chart1)
		{
			base.Load(c1chart1);
			c1chart1.Reset();

			int nd = 4;
			double[] d1 = new double[nd];
			double[] d2 = new double[nd];
			double[] d3 = new double[nd];
			Random rnd = new Random();
			for (int i = 0; i < nd; i++)
			{
				// The 2+ offset keeps every bar at least 2 tall, and AxisY.Min of 0 anchors the
				// bars at zero.
				d1[i] = 2+rnd.NextDouble()*10;
				d2[i] = 2+rnd.NextDouble()*5;
				d3[i] = 2+rnd.NextDouble()*8;
			}
			ChartDataSeries cds1 = c1chart1.ChartGroups[0].ChartData.SeriesList.AddNewSeries();
			ChartDataSeries cds2 = c1chart1.ChartGroups[0].ChartData.SeriesList.AddNewSeries();
			ChartDataSeries cds3 = c1chart1.ChartGroups[0].ChartData.SeriesList.AddNewSeries();
			foreach(ChartDataSeries cds in c1chart1.ChartGroups[0].ChartData.SeriesList)
			{
				cds.AutoEnumerate = true;
				cds.FillStyle.FillType = FillTypeEnum.Gradient;
				cds.FillStyle.GradientStyle = GradientStyleEnum.UpDiagonal;
				// The template puts the text on one line and the Y value on the next, formatted to
				// two decimals, e.g. 7.4 shows as 7.40.
				cds.TooltipText = "{#TEXT}\ny={#YVAL:0.00}";
			}
			cds1.FillStyle.Color2 = Palette.Light1;
			cds1.FillStyle.Color1 = Palette.Dark1;
			cds2.FillStyle.Color2 = Palette.Light2;
			cds2.FillStyle.Color1 = Palette.Dark2;
			cds3.FillStyle.Color2 = Palette.Light3;
			cds3.FillStyle.Color1 = Palette.Dark3;

			cds1.Y.CopyDataIn(d1);
			cds2.Y.CopyDataIn(d2);
			cds3.Y.CopyDataIn(d3);

			c1chart1.ChartGroups[0].ChartType = Chart2DTypeEnum.Bar;
			// Without this switch the TooltipText set on each series is not shown.
			c1chart1.ToolTip.Enabled = true;
			c1chart1.ChartArea.PlotArea.Boxed = true;
			c1chart1.Legend.Visible = true;
			c1chart1.ChartArea.AxisY.Min = 0;
		}
	}
}
