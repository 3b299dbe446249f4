/*
 * Clears the chart and gives it an inset gradient border and a right-to-left Azure-to-Navy
 * background gradient, without adding data or controls.
 */
using System.Drawing;
using System.Data.Common;
using System.Windows.Forms;
using C1.Win.C1Chart;

namespace SampleCenter
{
	public class NewSample : ChartSample
	{
		#region Load

		public override void Load(C1.Win.C1Chart.C1Chart c1chart1)
		{
			c1chart1.Reset();

			c1chart1.Style.Border.BorderStyle = C1.Win.C1Chart.BorderStyleEnum.GradientInset;
			c1chart1.Style.BackColor = Color.Azure;
			c1chart1.Style.BackColor2 = Color.Navy;
			c1chart1.Style.GradientStyle = GradientStyleEnum.RightToLeft;
		}

		#endregion
	}
}
