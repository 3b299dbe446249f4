/*
 * Draws three partly transparent bar series of three random values each. As the mouse moves over a
 * bar series, that series turns opaque with an elliptical gradient and the other series are
 * dimmed. Load sets up the data and highlight style and subscribes Chart_HighlightChanged. Unload
 * unsubscribes and turns highlight activation off. The handler rewrites FillStyle.Alpha for every
 * series on each change, so the alpha set in Load lasts only until the first highlight event.
 */
using System;
using System.Windows.Forms;
using C1.Win.C1Chart;

namespace SampleCenter
{
	public class CustomHighlight : ChartSample
	{
		public override void Load(C1Chart c1chart1)
		{
			base.Load(c1chart1);
			c1chart1.Reset();

			int nd = 3;
			double[] d1 = new double[nd];
			double[] d2 = new double[nd];
			double[] d3 = new double[nd];
			Random rnd = new Random();
			for (int i = 0; i < nd; i++)
			{
				// The 2+ offset makes every bar at least 2 tall, with maxima below 12, 7 and 10,
				// and the AxisY.Min of 0 set later anchors the bars at zero.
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
				// An alpha of 160 out of 255 keeps the bars see-through until the handler takes
				// over.
				cds.FillStyle.Alpha = 160;
			}
			cds1.FillStyle.Color1 = Palette.Light1;
			cds1.FillStyle.Color2 = Palette.Dark1;
			cds2.FillStyle.Color1 = Palette.Light2;
			cds2.FillStyle.Color2 = Palette.Dark2;
			cds3.FillStyle.Color1 = Palette.Light3;
			cds3.FillStyle.Color2 = Palette.Dark3;

			cds1.Y.CopyDataIn(d1);
			cds2.Y.CopyDataIn(d2);
			cds3.Y.CopyDataIn(d3);

			c1chart1.ChartGroups[0].ChartType = Chart2DTypeEnum.Bar;
			c1chart1.ChartGroups[0].ChartData.HighLight.Activation = HighlightActivationEnum.MouseMove;
			c1chart1.ChartGroups[0].ChartData.HighLight.FillStyle.FillType = FillTypeEnum.Gradient;
			c1chart1.ChartGroups[0].ChartData.HighLight.FillStyle.GradientStyle = GradientStyleEnum.ElipticalGlow;
			c1chart1.ChartGroups[0].ChartData.HighLight.FillStyle.Alpha = 255;
			c1chart1.ChartGroups[0].ChartData.HighLight.Appearance = DataAppearanceEnum.BarPie;

			c1chart1.HighlightChanged += new HighlightChangedEventHandler(Chart_HighlightChanged);
			c1chart1.ChartArea.PlotArea.Boxed = true;
			c1chart1.Legend.Visible = true;
			c1chart1.ChartArea.AxisY.Min = 0;
		}

		public override void Unload(C1Chart c1chart1)
		{
			c1chart1.HighlightChanged -= new HighlightChangedEventHandler(Chart_HighlightChanged);

			c1chart1.ChartGroups[0].ChartData.HighLight.Activation = HighlightActivationEnum.None;
		}

		private void Chart_HighlightChanged(object sender, HighlightChangedEventArgs e)
		{
			// Alpha starts fully opaque for the case where no series is highlighted, so moving off
			// the bars restores them all.
			byte alpha = 255;
			if(e.Series != null)
			{
				alpha = 128;				
				c1chart1.Cursor = Cursors.Hand;
			}
			else
				c1chart1.Cursor = Cursors.Default;

			foreach(ChartDataSeries cds in c1chart1.ChartGroups[0].ChartData.SeriesList)
			{
				// Example: hovering over cds2 gives cds2 alpha 255 and cds1 and cds3 alpha 128;
				// moving off sets all three to 255.
				if(cds == e.Series) cds.FillStyle.Alpha = 255; else cds.FillStyle.Alpha = alpha;
			}
		}		
	}
}
