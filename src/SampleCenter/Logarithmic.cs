/*
 * Fills an XY chart with two random point series and sets both axes to a logarithmic scale from
 * 0.1 to 10, with black major and minor grids. It adds no extra controls; all the work happens in
 * Load, which resets the chart before adding data.
 */
using System;
using System.Drawing;
using System.Windows.Forms;
using C1.Win.C1Chart;

namespace SampleCenter
{
	/// <summary>
	/// Summary description for Logarithmic.
	/// </summary>
	public class Logarithmic : ChartSample
	{
		public override void Load(C1Chart c1chart1)
		{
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
				// The first series spans [0,10) and the second [0,1), so the second crowds into
				// the lower decade; values under 0.1, such as 0.05, fall below the axis minimum.
				dataX1[i] = rndgen.NextDouble()*10;			
				dataY1[i] = rndgen.NextDouble()*10;	;
				dataX2[i] = rndgen.NextDouble()	;
				dataY2[i] = rndgen.NextDouble()	;
			}

			// add the 1st series 
			ChartDataSeries xySeries1 = 
				c1chart1.ChartGroups[0].ChartData.SeriesList.AddNewSeries();
			xySeries1.LineStyle.Pattern=LinePatternEnum.None;			
			xySeries1.SymbolStyle.Color = Palette.Light1;
			xySeries1.SymbolStyle.OutlineColor = Palette.Dark1;
			// CopyDataIn loads the arrays into the series; the X and Y arrays share the length
			// pointsCount, so each index forms one point.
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
			c1chart1.ChartGroups[0].ChartType = Chart2DTypeEnum.XY;
			c1chart1.ChartArea.PlotArea.BackColor = Palette.Back3;
			// On a log scale, 0.1 to 10 covers two decades, so 1 sits midway along each axis and
			// every tenfold step takes the same length.
			c1chart1.ChartArea.AxisX.SetMinMax(0.1, 10);
			c1chart1.ChartArea.AxisX.GridMajor.Visible = true;
			c1chart1.ChartArea.AxisX.GridMajor.Color = Color.Black;
			c1chart1.ChartArea.AxisX.GridMinor.Visible = true;
			c1chart1.ChartArea.AxisX.GridMinor.Color = Color.Black;
			c1chart1.ChartArea.AxisX.IsLogarithmic = true;
			c1chart1.ChartArea.AxisY.SetMinMax(0.1, 10);
			c1chart1.ChartArea.AxisY.GridMajor.Visible = true;
			c1chart1.ChartArea.AxisY.GridMajor.Color = Color.Black;
			c1chart1.ChartArea.AxisY.GridMinor.Visible = true;
			c1chart1.ChartArea.AxisY.GridMinor.Color = Color.Black;
			c1chart1.ChartArea.AxisY.IsLogarithmic = true;
		}
	}
}
