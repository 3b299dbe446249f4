/*
 * Plots 100 random points on an XY chart with an X-axis scrollbar. The scrollbar's scale button
 * opens a two-item context menu that saves or restores the scroll position. Both items share
 * Menu_OnClick, which tells them apart by their text and keeps the saved value in scrollbar_value.
 */
using System;
using System.Windows.Forms;
using C1.Win.C1Chart;

namespace SampleCenter
{
	public class CustomMenu : ChartSample
	{
		/// <summary>
		/// Built on the first Load and reused on later loads, so reloading the sample does not
		/// create more menus.
		/// </summary>
		ContextMenu contextMenu;

		/// <summary>
		/// Holds the last saved scrollbar value; choosing restore before any save sets the
		/// scrollbar to 0, the field's default.
		/// </summary>
		private double scrollbar_value;

		public override void Load(C1Chart c1chart1)
		{
			base.Load(c1chart1);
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
			AxisScrollBar sb		= c1chart1.ChartArea.AxisX.ScrollBar;
			sb.Appearance			= ScrollBarAppearanceEnum.XP;						
			sb.Buttons				= AxisScrollBarButtonFlags.ScrollButtons | AxisScrollBarButtonFlags.ScaleButton;			
			// The scroll limits come from the data, here 0 and 99.
			sb.Min					= cds.MinX;
			sb.Max					= cds.MaxX;
			sb.Scale				= .2;
			sb.Visible				= true;
			if(contextMenu == null)
				contextMenu			= new ContextMenu(new MenuItem[] { new MenuItem("Save position", new EventHandler(Menu_OnClick)),
																		   new MenuItem("Restore position", new EventHandler(Menu_OnClick))
																	 }
													  );
			sb.ScaleMenu			= contextMenu;

			c1chart1.ChartArea.PlotArea.Boxed = true;
		}

		private void Menu_OnClick(object sender, EventArgs e)
		{
			MenuItem mi = (MenuItem)sender;
			// The text must match exactly; any item other than "Save position" is treated as
			// restore.
			if(mi.Text == "Save position")
				scrollbar_value = c1chart1.ChartArea.AxisX.ScrollBar.Value;
			else
				c1chart1.ChartArea.AxisX.ScrollBar.Value = scrollbar_value;
		}
	}
}
