/*
 * Each test builds series on the chart through Add and then checks what the chart derives from
 * them. Add always fills Y and fills X only when given. SamplesTests.At converts data values to
 * pixels for the coordinate and hit-test checks.
 */
using System;
using System.Data;
using System.Drawing;
using C1.Win.C1Chart;
using Xunit;

/// <summary>
/// The chart's rules that the samples rest on, on a chart of its own: binding, axis ranges,
/// coordinate conversions, hit tests and Reset.
/// </summary>
public class ChartRulesTests
{
	readonly C1Chart chart = new C1Chart { Size = new Size(400, 300) };

	ChartGroup Group { get { return chart.ChartGroups[0]; } }

	/// <summary>
	/// The series goes into the first chart group. With x null only Y is copied in, and X is left
	/// to the chart.
	/// </summary>
	ChartDataSeries Add(Array x, Array y)
	{
		ChartDataSeries s = Group.ChartData.SeriesList.AddNewSeries();
		if (x != null) s.X.CopyDataIn(x);
		s.Y.CopyDataIn(y);
		return s;
	}

	[Fact]
	public void DataFieldBindsAColumnOfAViewOrATable()
	{
		var table = new DataTable();
		table.Columns.Add("name", typeof(string));
		table.Columns.Add("v", typeof(int));
		table.Rows.Add("a", 1);
		table.Rows.Add("b", 4);
		table.Rows.Add("c", 9);
		ChartDataSeries s = Group.ChartData.SeriesList.AddNewSeries();
		s.X.DataField = "name";
		s.Y.DataField = "v";
		// The row filter keeps only the rows with v 4 and 9, so the series has two points and MaxX
		// is 1, one less than the count.
		chart.DataSource = new DataView(table) { RowFilter = "v > 2" };
		Assert.Equal(new[] { "b", "c" }, (string[])s.X.CopyDataOut());
		Assert.Equal(new double[] { 4, 9 }, (double[])s.Y.CopyDataOut());
		Assert.Equal(1, s.MaxX);
		// Binding the whole table replaces the filtered data, so the first Y becomes 1, from row
		// a.
		chart.DataSource = table;
		Assert.Equal(1.0, s.Y[0]);
	}

	[Fact]
	public void AxisRangesComeFromTheDataUnlessFixed()
	{
		Add(null, new[] { 1.0, 9.3 });
		Axis x = chart.ChartArea.AxisX, y = chart.ChartArea.AxisY;
		Assert.Equal(new[] { 1, 10.0 }, new[] { y.Min, y.Max });
		Group.ChartType = Chart2DTypeEnum.Bar;
		// As bars, the X range of -0.5 to 1.5 leaves half a unit beside the two points, and the Y
		// range is pulled down to 0.
		Assert.Equal(new[] { -0.5, 1.5, 0, 10 }, new[] { x.Min, x.Max, y.Min, y.Max });
		y.SetMinMax(2, 5);
		Assert.Equal(new[] { 2, 5.0 }, new[] { y.Min, y.Max });
		y.AutoMax = true;
		Assert.Equal(10, y.Max);
		Group.ChartType = Chart2DTypeEnum.XYPlot;
		y.IsLogarithmic = true;
		y.AutoMin = true;
		// On a logarithmic axis with automatic ends, the data 1 and 9.3 give the range 1 to 10.
		Assert.Equal(new[] { 1, 10.0 }, new[] { y.Min, y.Max });
	}

	[Fact]
	public void CoordinatesRoundTripAndMeetThePlotAreaAtTheAxisEnds()
	{
		Add(new[] { 0.0, 10 }, new[] { -1.0, 1 });
		foreach (bool inverted in new[] { false, true })
		{
			chart.ChartArea.Inverted = inverted;
			Rectangle plot = new Rectangle(chart.ChartArea.PlotArea.Location, chart.ChartArea.PlotArea.Size);
			// The lower data corner (0, -1) meets the plot's bottom left. When Inverted swaps the
			// axes, x = 10 moves up to the top left instead of across to the bottom right.
			Assert.Equal(new PointF(plot.Left, plot.Bottom), SamplesTests.At(chart, 0, -1));
			Assert.Equal(inverted ? new PointF(plot.Left, plot.Top) : new PointF(plot.Right, plot.Bottom), SamplesTests.At(chart, 10, -1));
			var p = new Point(plot.Left + plot.Width / 4, plot.Top + plot.Height / 3);
			double dx = 0, dy = 0;
			Group.CoordToDataCoord(p.X, p.Y, ref dx, ref dy);
			Assert.Equal(p, Point.Round(SamplesTests.At(chart, dx, dy)));
		}
	}

	[Fact]
	public void CoordToDataIndexFindsTheNearestPointAndTheSliceUnderThePixel()
	{
		Add(new[] { 0.0, 10 }, new[] { 0.0, 10 });
		PointF p = SamplesTests.At(chart, 10, 10);
		int s = -1, i = -1, d = -1;
		// The pixel is 3 left of and 4 below point (10, 10), so series 0, point 1 is found at
		// distance 5, the hypotenuse of 3 and 4. With XCoord only the horizontal 3 counts.
		Group.CoordToDataIndex((int)p.X - 3, (int)p.Y + 4, CoordinateFocusEnum.XandYCoord, ref s, ref i, ref d);
		Assert.Equal(new[] { 0, 1, 5 }, new[] { s, i, d });
		Group.CoordToDataIndex((int)p.X - 3, (int)p.Y + 4, CoordinateFocusEnum.XCoord, ref s, ref i, ref d);
		Assert.Equal(3, d);

		chart.Reset();
		Group.ChartType = Chart2DTypeEnum.Pie;
		Add(null, new[] { 1.0 });
		Add(null, new[] { 1.0 });
		Point c = chart.ChartArea.PlotArea.Location + new Size(chart.ChartArea.PlotArea.Size.Width / 2, chart.ChartArea.PlotArea.Size.Height / 2);
		// On a pie of two equal slices, 20 pixels down-right of the centre lies in series 0 and 20
		// up-left lies in series 1. Each hit is at distance 0 because the pixel is inside its
		// slice.
		Group.CoordToDataIndex(c.X + 20, c.Y + 20, CoordinateFocusEnum.YCoord, ref s, ref i, ref d);
		Assert.Equal(new[] { 0, 0, 0 }, new[] { s, i, d });
		Group.CoordToDataIndex(c.X - 20, c.Y - 20, CoordinateFocusEnum.YCoord, ref s, ref i, ref d);
		Assert.Equal(new[] { 1, 0, 0 }, new[] { s, i, d });
	}

	[Fact]
	public void ResetPutsTheChartBackToItsDefaults()
	{
		Add(null, new[] { 1.0, 2 });
		chart.Header.Text = "Header";
		chart.ChartArea.AxisY.SetMinMax(0, 1);
		chart.ChartArea.PlotArea.AlarmZones.AddNewZone();
		chart.Interaction.Enabled = true;
		chart.ChartArea.AxisX.ScrollBar.Visible = true;
		Assert.NotEqual(0, chart.ChartArea.PlotArea.Size.Width);
		// The visible scroll bar adds a child control, and Reset must remove it along with every
		// other change made above.
		Assert.NotEmpty(chart.Controls);
		chart.Reset();
		Assert.Empty(Group.ChartData.SeriesList);
		Assert.Equal("", chart.Header.Text);
		Assert.True(chart.ChartArea.AxisY.AutoMin);
		Assert.Empty(chart.ChartArea.PlotArea.AlarmZones);
		Assert.False(chart.Interaction.Enabled);
		Assert.Empty(chart.Controls);
	}
}
