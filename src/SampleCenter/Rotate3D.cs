/*
 * Shows two three-value 3D bar series and changes the chart's mouse interaction so that only a
 * plain left-button drag rotates the view. Load clears the mouse button of every action before
 * assigning the left button to "Rotate". Unload turns interaction off before calling the base
 * Unload. This Load does not call base.Load.
 */
using System;
using System.Windows.Forms;
using C1.Win.C1Chart;

namespace SampleCenter
{
	public class Rotate3D : ChartSample
	{
		public override void Load(C1Chart c1chart1)
		{
			c1chart1.Reset();

			int[] d1 = {800, 1500, 2000};
			int[] d2 = {1000, 1200, 1400};

			ChartDataSeries cds1 = c1chart1.ChartGroups[0].ChartData.SeriesList.AddNewSeries();
			cds1.FillStyle.Color1 = Palette.Light1;
			cds1.AutoEnumerate = true;
			cds1.Y.CopyDataIn(d1);

			ChartDataSeries cds2 = c1chart1.ChartGroups[0].ChartData.SeriesList.AddNewSeries();
			cds2.FillStyle.Color1 = Palette.Light2;
			cds2.AutoEnumerate = true;
			cds2.Y.CopyDataIn(d2);

			// Depth 15, rotation 45 and elevation 45 set the starting view that dragging then
			// changes.
			c1chart1.ChartArea.PlotArea.View3D.Depth = 15;
			c1chart1.ChartArea.PlotArea.View3D.Rotation = 45;
			c1chart1.ChartArea.PlotArea.View3D.Elevation = 45;
			c1chart1.ChartGroups[0].ChartType = Chart2DTypeEnum.Bar;
			c1chart1.ChartGroups[0].Use3D = true;

			// Unbinding every action first keeps any other action from also responding, leaving
			// the left button to rotation alone.
			foreach (C1.Win.C1Chart.Action a in c1chart1.Interaction.Actions)
			{
				a.MouseButton = MouseButtons.None;
			}
			c1chart1.Interaction.Actions["Rotate"].MouseButton  = MouseButtons.Left;
			// Keys.None means the drag needs no modifier key held.
			c1chart1.Interaction.Actions["Rotate"].Modifier = Keys.None;
			c1chart1.Interaction.Enabled = true;

			c1chart1.ChartArea.PlotArea.Boxed = true;
			c1chart1.ChartArea.AxisY.Min = 0;
			c1chart1.Header.Text = "Drag mouse to change 3D view rotation.";
		}

		public override void Unload(C1Chart c1chart1)
		{
			c1chart1.Interaction.Enabled = false;
			base.Unload(c1chart1);
		}
	}
}
