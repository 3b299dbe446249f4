using System.Drawing;
using System.Windows.Forms;
using C1.Win.C1Chart;

namespace SampleCenter
{
	/// <summary>
	/// Summary description for ValueLabels.
	/// </summary>
	public class ValueLabels : ChartSample
	{	
		public override void Load(C1Chart c1chart1)
		{
			base.Load (c1chart1);

			// Populate data arrays with the data
			c1chart1.Reset();

			// Four values per series, one per season, in the same order as the labels below.
			float[] spendDataSet1 = {800, 1500, 2000, 100};
			float[] spendDataSet2 = {1000, 1200, 1400, 200};

			ChartDataSeries bar1 		= 
				c1chart1.ChartGroups[0].ChartData.SeriesList.AddNewSeries();
			bar1.FillStyle.Color1  		= Palette.Light1;
			bar1.AutoEnumerate	 		= true;			
			bar1.Y.CopyDataIn(spendDataSet1);

			ChartDataSeries bar2 		= 
				c1chart1.ChartGroups[0].ChartData.SeriesList.AddNewSeries();
			bar2.FillStyle.Color1		= Palette.Light2;			
			bar2.AutoEnumerate			= true;			
			bar2.Y.CopyDataIn(spendDataSet2);

			// Set chart type and axis parameters
			c1chart1.ChartGroups[0].ChartType = Chart2DTypeEnum.Bar;

			// Create value labels for the X axis
			string[] seasonLabels = {"Winter","Spring","Summer","Autumn"};
			Color[] seasonColors = {Color.Blue, Color.Green, Color.Orange, Color.Red };
			// Label i sits at X value i, so the labels run from 0 to 3. seasonColors is indexed by
			// the same i and must be at least as long as seasonLabels.
			for (int i=0; i<seasonLabels.Length; i++)
			{
				ValueLabel seasonLabel 	= 
					c1chart1.ChartArea.AxisX.ValueLabels.AddNewLabel();
				seasonLabel.NumericValue	= i ;
				seasonLabel.Text 		= seasonLabels[i] ;
				seasonLabel.Color		= seasonColors[i];
			}

			// Set up the X axis to use the value labels
			c1chart1.ChartArea.AxisX.AnnoMethod = AnnotationMethodEnum.ValueLabels;
			c1chart1.ChartArea.AxisY.Min = 0;
			c1chart1.ChartArea.AxisX.OnTop = true;
			c1chart1.ChartArea.AxisY.OnTop = true;
		}
	}
}
