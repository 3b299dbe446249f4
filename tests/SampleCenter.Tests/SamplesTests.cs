/*
 * Drives MainForm as a user would. Show selects a sample by its exact list text and returns the
 * controls now in the form's single panel. Mouse and Drag call the chart's protected OnMouse
 * handlers by reflection, and At turns data values into pixels through the first chart group.
 * xUnit builds a new instance, and so a new form, for each test, and Dispose releases it. Tests
 * that show several samples check what each one leaves on the chart for the next.
 */
using System;
using System.Drawing;
using System.Globalization;
using System.Linq;
using System.Reflection;
using System.Threading;
using System.Windows.Forms;
using C1.Win.C1Chart;
using SampleCenter;
using Xunit;

/// <summary>
/// The samples as a user runs them: chosen in the main window's list, their controls in its strip,
/// all on its one chart; the mouse goes through the chart's own handlers.
/// </summary>
public class SamplesTests : IDisposable
{
	readonly MainForm form = new MainForm();
	readonly C1Chart chart;
	readonly ListBox list;

	public SamplesTests()
	{
		form.Show();
		chart = form.Controls.OfType<C1Chart>().Single();
		list = form.Controls.OfType<ListBox>().Single();
	}

	public void Dispose() { form.Dispose(); }

	Control[] Show(string name)
	{
		// An unknown name gives index -1, which clears the selection instead of failing here.
		list.SelectedIndex = list.FindStringExact(name);
		return form.Controls.OfType<Panel>().Single().Controls.Cast<Control>().ToArray();
	}

	internal static void Call(Control c, string method, EventArgs e)
	{
		// Reaches protected Control methods such as OnPaint and OnMouseMove, so the chart's own
		// handlers run as they would for real input.
		typeof(Control).GetMethod(method, BindingFlags.NonPublic | BindingFlags.Instance).Invoke(c, new object[] { e });
	}

	void Mouse(string what, MouseButtons button, PointF p)
	{
		Call(chart, "OnMouse" + what, new MouseEventArgs(button, 1, (int)p.X, (int)p.Y, 0));
	}

	void Drag(PointF from, PointF to)
	{
		Mouse("Down", MouseButtons.Left, from);
		Mouse("Move", MouseButtons.Left, new PointF((from.X + to.X) / 2, (from.Y + to.Y) / 2));
		Mouse("Move", MouseButtons.Left, to);
		Mouse("Up", MouseButtons.Left, to);
	}

	internal static PointF At(C1Chart chart, double x, double y)
	{
		int px = 0, py = 0;
		chart.ChartGroups[0].DataCoordToCoord(x, y, ref px, ref py);
		return new PointF(px, py);
	}

	PointF At(double x, double y) { return At(chart, x, y); }

	ChartData Data { get { return chart.ChartGroups[0].ChartData; } }

	[Fact]
	public void EverySampleIsListedAndLoadsWithItsControlsAndDraws()
	{
		// Each of the 39 samples must show exactly the controls its GetControls returns for the
		// chart. Painting into a bitmap of the chart's size must not throw.
		Assert.Equal(39, list.Items.Count);
		foreach (ChartSample sample in list.Items.Cast<ChartSample>().ToList())
		{
			Control[] shown = Show(sample.ToString());
			Assert.Equal(sample.GetControls(chart), shown);
			using (var bm = new Bitmap(chart.Width, chart.Height))
			using (Graphics g = Graphics.FromImage(bm))
				Call(chart, "OnPaint", new PaintEventArgs(g, chart.ClientRectangle));
		}
	}

	[Fact]
	public void BarControlsSetTheChartAndLoadReplaysThem()
	{
		// Checking c[1] inverts the chart, and "100% Stacked" in c[2] stacks it to a Y maximum of
		// 100. After Line, showing Bar again brings the inversion back.
		Control[] c = Show("Bar");
		((CheckBox)c[1]).Checked = true;
		((ComboBox)c[2]).SelectedItem = "100% Stacked";
		Assert.True(chart.ChartArea.Inverted);
		Assert.True(chart.ChartGroups[0].Stacked && chart.ChartGroups[0].Is100Percent);
		Assert.Equal(100, chart.ChartArea.AxisY.Max);
		Show("Line");
		Assert.False(chart.ChartArea.Inverted);
		Show("Bar");
		Assert.True(chart.ChartArea.Inverted);
	}

	[Fact]
	public void ClickingADoughnutSlicePullsThatSliceOutAndClicksBesideItDoNot()
	{
		Show("Doughnut");
		Point pa = chart.ChartArea.PlotArea.Location;
		Size size = chart.ChartArea.PlotArea.Size;
		// Scans the plot area in 5-pixel steps for the first pixel inside series 2, meaning
		// distance 0.
		Point hit = Enumerable.Range(0, size.Width / 5).SelectMany(i => Enumerable.Range(0, size.Height / 5).Select(j => new Point(pa.X + 5 * i, pa.Y + 5 * j)))
			.First(p =>
			{
				int s = -1, q = -1, d = -1;
				chart.ChartGroups[0].CoordToDataIndex(p.X, p.Y, CoordinateFocusEnum.XandYCoord, ref s, ref q, ref d);
				return s == 2 && d == 0;
			});
		// Left of the doughnut, level with the slice, and in its hole.
		Mouse("Down", MouseButtons.Left, new Point(pa.X + 1, hit.Y));
		Mouse("Down", MouseButtons.Left, pa + new Size(size.Width / 2, size.Height / 2));
		Assert.Equal(new[] { 0, 0, 0, 0 }, Data.SeriesList.Select(s => s.Offset));
		// Only a click on the slice pulls it out: series 2's Offset becomes 20 while the others
		// stay 0.
		Mouse("Down", MouseButtons.Left, hit);
		Assert.Equal(new[] { 0, 0, 20, 0 }, Data.SeriesList.Select(s => s.Offset));
	}

	[Fact]
	public void AlarmZonesAnswerTheMouseTheirCheckBoxAndTheExtents()
	{
		Control[] c = Show("DataSeries");
		((CheckBox)c[1]).Checked = false;
		Assert.False(chart.ChartArea.PlotArea.AlarmZones["DataSeries 1 AlarmZone"].Visible);
		// The highest point of series 0 before x = 3.9 lies over its own polygon zone.
		ChartDataSeries s0 = Data[0];
		// Takes the highest point of series 0 among its 101 points with x below 3.9. Half its
		// height gives a pixel under the curve.
		int top = Enumerable.Range(0, 101).Where(i => (double)s0.X[i] < 3.9).OrderBy(i => -(double)s0.Y[i]).First();
		PointF inside = At((double)s0.X[top], (double)s0.Y[top] / 2);
		Mouse("Move", MouseButtons.None, inside);
		Assert.Equal("Hovering over AlarmZone DataSeries 0 AlarmZone", chart.Footer.Text);
		((ComboBox)c[4]).SelectedIndex = 5;
		Assert.Equal(4, chart.ChartArea.PlotArea.AlarmZones[0].NearExtent);
		Mouse("Move", MouseButtons.None, inside);
		Assert.Equal("Mouse not over an AlarmZone", chart.Footer.Text);
		// The extents read the same where the decimal separator is a comma.
		CultureInfo culture = Thread.CurrentThread.CurrentCulture;
		Thread.CurrentThread.CurrentCulture = new CultureInfo("de-DE");
		// The culture is restored in finally, so a failing selection cannot leave the thread under
		// de-DE.
		try { ((ComboBox)c[4]).SelectedIndex = 3; }
		finally { Thread.CurrentThread.CurrentCulture = culture; }
		Assert.Equal(0.5, chart.ChartArea.PlotArea.AlarmZones[0].UpperExtent);
	}

	[Fact]
	public void DragsZoomTranslateScaleAndRotate()
	{
		Control[] c = Show("Zoom");
		// Dragging from (10, 0.5) to (20, -0.5) zooms to that box, give or take a few pixels. The
		// first button brings back automatic ranges.
		Drag(At(10, 0.5), At(20, -0.5));
		Assert.InRange(chart.ChartArea.AxisX.Min, 9.8, 10.2);
		Assert.InRange(chart.ChartArea.AxisY.Max, 0.48, 0.52);
		((Button)c[0]).PerformClick();
		Assert.True(chart.ChartArea.AxisX.AutoMin && chart.ChartArea.AxisY.AutoMax);

		Show("Translate");
		Drag(At(10, 0), At(12, 0));
		Assert.InRange(chart.ChartArea.AxisX.Min, 2.9, 3.1);

		Show("Scale");
		PointF p = At(25, 0);
		// A drag of 100 pixels straight down makes the X span about 20 times e, within half a
		// unit, and leaves the Y maximum at 1.
		Drag(p, new PointF(p.X, p.Y + 100));
		Assert.InRange(chart.ChartArea.AxisX.Max - chart.ChartArea.AxisX.Min, 20 * Math.E - 0.5, 20 * Math.E + 0.5);
		Assert.Equal(1, chart.ChartArea.AxisY.Max);

		Show("Rotate3D");
		Assert.True(chart.ChartGroups[0].Use3D);
		p = At(1, 500);
		Drag(p, new PointF(p.X + 30, p.Y));
		Assert.Equal(75, chart.ChartArea.PlotArea.View3D.Rotation);
	}

	[Fact]
	public void PolarShapesPlaceEachPointAtItsAngleFromTheChosenStart()
	{
		Control[] c = Show("PolarShapes");
		PointF east = At(0, 20), west = At(180, 20), north = At(90, 20);
		// With the default start, 0 degrees lies right of 180 at the same height, and 90 and 270
		// share a column within a pixel.
		Assert.True(east.X > west.X && Math.Abs(east.Y - west.Y) <= 1);
		Assert.True(Math.Abs(north.X - At(270, 20).X) <= 1);
		((ComboBox)c[1]).SelectedItem = "60";
		Assert.InRange(At(30, 20).X, north.X - 1, north.X + 1);
		Assert.InRange(At(30, 20).Y, north.Y - 1, north.Y + 1);
	}

	[Fact]
	public void FontsPickersFollowTheChosenElement()
	{
		Control[] c = Show("Fonts");
		((ComboBox)c[2]).SelectedItem = 12;
		Assert.Equal(12, chart.Header.Style.Font.Size);
		// A size the list lacks leaves the size picker empty and the font as it is.
		chart.Footer.Style.Font = new Font(chart.Footer.Style.Font.FontFamily, 9);
		((ComboBox)c[0]).SelectedItem = "Footer";
		Assert.Null(((ComboBox)c[2]).SelectedItem);
		Assert.Equal(9, chart.Footer.Style.Font.Size);
	}

	[Fact]
	public void ScrollBarShowsItsWindowAndTheCustomMenuSavesAndRestoresIt()
	{
		Show("CustomMenu");
		AxisScrollBar sb = chart.ChartArea.AxisX.ScrollBar;
		// The first menu item saves value 30. After a move to 60, the second item restores it, so
		// the plot then spans x from about 30 to 49.8.
		sb.Value = 30;
		sb.ScaleMenu.MenuItems[0].PerformClick();
		sb.Value = 60;
		sb.ScaleMenu.MenuItems[1].PerformClick();
		Assert.Equal(30, sb.Value);
		double left = 0, right = 0, y = 0;
		Rectangle plot = new Rectangle(chart.ChartArea.PlotArea.Location, chart.ChartArea.PlotArea.Size);
		chart.ChartGroups[0].CoordToDataCoord(plot.Left, plot.Top, ref left, ref y);
		chart.ChartGroups[0].CoordToDataCoord(plot.Right, plot.Top, ref right, ref y);
		Assert.InRange(left, 29.9, 30.1);
		Assert.InRange(right, 49.7, 49.9);
	}

	[Fact]
	public void HighlightFollowsClicksAndHovering()
	{
		Show("ActiveSeries");
		// A click on series 1's curve at x 5 names "Series 2" in the footer. A click at pixel (1,
		// 1), away from every series, clears it.
		Mouse("Down", MouseButtons.Left, At(5, (double)Data[1].Y[5]));
		Assert.StartsWith("Series 2 (", chart.Footer.Text);
		Mouse("Down", MouseButtons.Left, new PointF(1, 1));
		Assert.Equal("No active series", chart.Footer.Text);

		Show("CustomHighlight");
		// Hovering at x -0.2, halfway up series 0's first value, leaves series 0 at alpha 255 and
		// the other two at 128.
		Mouse("Move", MouseButtons.None, At(-0.2, (double)Data[0].Y[0] / 2));
		Assert.Equal(new byte[] { 255, 128, 128 }, Data.SeriesList.Select(s => s.FillStyle.Alpha));
	}

	[Fact]
	public void PointStyleSelectIsRaisedForEachPointAsTheChartDraws()
	{
		Show("Custom_point_style");
		int calls = 0;
		// The handler is attached after Show. One paint then counts 100 Select calls for this
		// sample's data.
		Data.PointStylesList[0].Select += (s, e) => calls++;
		using (var bm = new Bitmap(chart.Width, chart.Height))
		using (Graphics g = Graphics.FromImage(bm))
			Call(chart, "OnPaint", new PaintEventArgs(g, chart.ClientRectangle));
		Assert.Equal(100, calls);
	}

	[Fact]
	public void DataTableIsBoundAndTheDatabaseErrorShowsInTheHeader()
	{
		Show("Data_table");
		// Y is bound to the squares of 0 to 6, and MaxX is 6, one less than the seven rows.
		Assert.Equal(new double[] { 0, 1, 4, 9, 16, 25, 36 }, (double[])Data[0].Y.CopyDataOut());
		Assert.Equal(6, Data[0].MaxX);
		Show("NorthWindDB");
		Assert.Empty(Data.SeriesList);
		Assert.Contains("Exception", chart.Header.Text);
		Assert.Equal(Color.Red, chart.Header.Style.ForeColor);
	}

	[Fact]
	public void MoveableMarkersFollowTheMouse()
	{
		Show("Markers");
		Drag(At(0, -1), At(0.5, -1));
		Assert.InRange(chart.ChartArea.AxisX.ValueLabels[0].NumericValue, 0.48, 0.52);
	}

	[Fact]
	public void BordersDecorateWhatTheLastSampleLeft()
	{
		// Bar is shown first, so Borders decorates Bar's two series. Thickness 4 goes to the
		// header chosen in c[0], while the chart area keeps 1.
		Show("Bar");
		Control[] c = Show("Borders");
		((ComboBox)c[0]).SelectedItem = "Header";
		((NumericUpDown)c[4]).Value = 4;
		Assert.Equal(4, chart.Header.Style.Border.Thickness);
		Assert.Equal(1, chart.ChartArea.Style.Border.Thickness);
		Assert.Equal(2, Data.SeriesList.Count);
	}
}
