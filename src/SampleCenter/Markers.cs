/*
 * Plots two random point series on an XY chart and adds one draggable marker on each axis,
 * starting at 0 and drawn as a box with a grid line across the boxed plot area. The markers are
 * value labels, so both axes use mixed annotation to show them next to the ordinary axis numbers.
 */
using System;
using System.Drawing;
using System.Windows.Forms;
using C1.Win.C1Chart;

namespace SampleCenter
{
	/// <summary>
	/// Summary description for Markers.
	/// </summary>
	public class Markers : ChartSample
	{
		public override void Load(C1Chart c1chart1)
		{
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
				// 2.0 * NextDouble() - 1.0 maps [0,1) onto [-1,1), the axis range; for example
				// 0.25 gives -0.5. The second series uses NextDouble() - 0.5, keeping it inside
				// [-0.5,0.5).
				dataX1[i] = 2.0*rndgen.NextDouble() - 1.0;			
				dataY1[i] = 2.0*rndgen.NextDouble() - 1.0;	
				dataX2[i] = rndgen.NextDouble() - 0.5;	
				dataY2[i] = rndgen.NextDouble() - 0.5;	
			}

			// Add the 1st series
			ChartDataSeries xySeries1 = 
				c1chart1.ChartGroups[0].ChartData.SeriesList.AddNewSeries();
			xySeries1.Label = "Series 1";
			xySeries1.LineStyle.Pattern=LinePatternEnum.None;			
			xySeries1.SymbolStyle.Color = Palette.Light1;
			xySeries1.SymbolStyle.OutlineColor = Palette.Dark1;
			xySeries1.X.CopyDataIn(dataX1);
			xySeries1.Y.CopyDataIn(dataY1);

			// Add the 2nd series 
			ChartDataSeries xySeries2 = 
				c1chart1.ChartGroups[0].ChartData.SeriesList.AddNewSeries(); 
			xySeries2.Label = "Series 2";
			xySeries2.LineStyle.Pattern=LinePatternEnum.None;			
			xySeries2.SymbolStyle.Color = Palette.Light2;
			xySeries2.SymbolStyle.OutlineColor = Palette.Dark2;			
			xySeries2.X.CopyDataIn(dataX2);
			xySeries2.Y.CopyDataIn(dataY2);
			
			// Show legend
			c1chart1.Legend.Visible = true;
			
			// Set axes parameters
			c1chart1.ChartGroups[0].ChartType = Chart2DTypeEnum.XY;
			c1chart1.ChartArea.AxisX.SetMinMax(-1, 1);
			c1chart1.ChartArea.AxisY.SetMinMax(-1, 1);

			// Create the chart marker
			c1chart1.ChartArea.PlotArea.Boxed = true;
			c1chart1.ChartArea.AxisX.AnnoMethod = AnnotationMethodEnum.Mixed;
			ValueLabel markerX = c1chart1.ChartArea.AxisX.ValueLabels.AddNewLabel();
			// 0.0 places the marker at the centre of the -1 to 1 range; Moveable lets the user
			// drag it, and GridLine extends it across the plot area.
			markerX.NumericValue = 0.0;
			markerX.Moveable = true;
			markerX.MarkerSize = 15;
			markerX.GridLine = true;
			markerX.Color = Palette.Dark1;
			markerX.Appearance = ValueLabelAppearanceEnum.Box;
			c1chart1.ChartArea.AxisY.AnnoMethod = AnnotationMethodEnum.Mixed;
			// Same settings as markerX, but on the Y axis, so the two marker lines start out
			// crossing at the origin.
			ValueLabel markerY = c1chart1.ChartArea.AxisY.ValueLabels.AddNewLabel();
			markerY.NumericValue = 0.0;
			markerY.Moveable = true;
			markerY.MarkerSize = 15;
			markerY.GridLine = true;
			markerY.Color = Palette.Dark1;
			markerY.Appearance = ValueLabelAppearanceEnum.Box;
		}
	}
}
