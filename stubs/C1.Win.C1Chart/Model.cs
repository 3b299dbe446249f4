// Stand-in for the vendor's chart library: the chart model (titles, legend, area, axes, plot area, groups, data, styles), as the samples use it.
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Data;
using System.Drawing;
using System.Drawing.Drawing2D;
using System.Linq;
using System.Windows.Forms;

namespace C1.Win.C1Chart
{
	/// <summary>Base of every part of the model: a change to a part repaints its chart.</summary>
	[TypeConverter(typeof(ExpandableObjectConverter))]
	public class ChartPart
	{
		internal readonly ChartModel chart;
		internal ChartPart(ChartModel chart) { this.chart = chart; }
		protected void Set<T>(ref T field, T value) { field = value; chart.Changed(); }
	}

	/// <summary>A list of parts of one chart; adding one repaints it.</summary>
	public class ChartCollection<T> : List<T>
	{
		internal readonly ChartModel chart;
		internal ChartCollection(ChartModel chart) { this.chart = chart; }
		internal T AddNew(T item) { Add(item); chart.Changed(); return item; }
	}

	#region Styles

	public class ChartLineStyle : ChartPart
	{
		Color color; int thickness = 1; LinePatternEnum pattern = LinePatternEnum.Solid;
		internal ChartLineStyle(ChartModel chart, Color color) : base(chart) { this.color = color; }
		public Color Color { get => color; set => Set(ref color, value); }
		public int Thickness { get => thickness; set => Set(ref thickness, value); }
		public LinePatternEnum Pattern { get => pattern; set => Set(ref pattern, value); }
		internal Pen Pen() { return new Pen(color, thickness) { DashStyle = pattern == LinePatternEnum.Dash ? DashStyle.Dash : DashStyle.Solid }; }
	}

	public class ChartGridStyle : ChartLineStyle
	{
		bool visible;
		internal ChartGridStyle(ChartModel chart) : base(chart, Color.LightGray) { Pattern = LinePatternEnum.Dash; }
		public bool Visible { get => visible; set => Set(ref visible, value); }
	}

	public class ChartSymbolStyle : ChartPart
	{
		SymbolShapeEnum shape = SymbolShapeEnum.Box; Color color, outlineColor; int size = 5, outlineWidth = 1;
		internal ChartSymbolStyle(ChartModel chart, Color color) : base(chart) { this.color = outlineColor = color; }
		public SymbolShapeEnum Shape { get => shape; set => Set(ref shape, value); }
		public Color Color { get => color; set => Set(ref color, value); }
		public Color OutlineColor { get => outlineColor; set => Set(ref outlineColor, value); }
		public int Size { get => size; set => Set(ref size, value); }
		public int OutlineWidth { get => outlineWidth; set => Set(ref outlineWidth, value); }
	}

	public class ChartFillStyle : ChartPart
	{
		Color color1, color2; byte alpha = 255; FillTypeEnum fillType; GradientStyleEnum gradientStyle;
		internal ChartFillStyle(ChartModel chart, Color color1) : base(chart) { this.color1 = color1; }
		public Color Color1 { get => color1; set => Set(ref color1, value); }
		public Color Color2 { get => color2; set => Set(ref color2, value); }
		public byte Alpha { get => alpha; set => Set(ref alpha, value); }
		public FillTypeEnum FillType { get => fillType; set => Set(ref fillType, value); }
		public GradientStyleEnum GradientStyle { get => gradientStyle; set => Set(ref gradientStyle, value); }
		/// <summary>The colour filled: Color1, or the given one where Color1 is unset, at Alpha.</summary>
		internal Color Resolve(Color fallback) { Color c = color1.IsEmpty ? fallback : color1; return Color.FromArgb(c.A * alpha / 255, c); }
	}

	public class Rounding : ChartPart
	{
		int all;
		internal Rounding(ChartModel chart) : base(chart) { }
		public int All { get => all; set => Set(ref all, value); }
	}

	public class Border : ChartPart
	{
		BorderStyleEnum borderStyle; Color color; int thickness = 1;
		internal Border(ChartModel chart) : base(chart) { Rounding = new Rounding(chart); }
		public BorderStyleEnum BorderStyle { get => borderStyle; set => Set(ref borderStyle, value); }
		public Color Color { get => color; set => Set(ref color, value); }
		public int Thickness { get => thickness; set => Set(ref thickness, value); }
		public Rounding Rounding { get; }
	}

	public class Style : ChartPart
	{
		Color backColor, backColor2, foreColor = SystemColors.ControlText; Font font = Control.DefaultFont;
		GradientStyleEnum gradientStyle; AlignImageEnum imageAlignment; bool opaque;
		internal Style(ChartModel chart) : base(chart) { Border = new Border(chart); }
		public Border Border { get; private set; }
		public Color BackColor { get => backColor; set => Set(ref backColor, value); }
		public Color BackColor2 { get => backColor2; set => Set(ref backColor2, value); }
		public Color ForeColor { get => foreColor; set => Set(ref foreColor, value); }
		public Font Font { get => font; set => Set(ref font, value); }
		public GradientStyleEnum GradientStyle { get => gradientStyle; set => Set(ref gradientStyle, value); }
		public AlignImageEnum ImageAlignment { get => imageAlignment; set => Set(ref imageAlignment, value); }
		/// <summary>Whether a label's box is filled with BackColor.</summary>
		public bool Opaque { get => opaque; set => Set(ref opaque, value); }

		internal Style Copy()
		{
			Style copy = (Style)MemberwiseClone();
			copy.Border = new Border(chart) { BorderStyle = Border.BorderStyle, Color = Border.Color, Thickness = Border.Thickness };
			return copy;
		}
	}

	#endregion

	#region Titles, legend, area, axes

	public class Title : ChartPart
	{
		string text = ""; bool visible = true; Image image;
		internal Title(ChartModel chart) : base(chart) { Style = new Style(chart); }
		public string Text { get => text; set => Set(ref text, value); }
		/// <summary>Drawn before the text.</summary>
		public Image Image { get => image; set => Set(ref image, value); }
		public bool Visible { get => visible; set => Set(ref visible, value); }
		public Style Style { get; }
	}

	public class Legend : Title
	{
		internal Legend(ChartModel chart) : base(chart) { Visible = false; }
	}

	public class Area : ChartPart
	{
		bool inverted;
		internal Area(ChartModel chart) : base(chart)
		{
			AxisX = new Axis(chart, CompassEnum.South);
			AxisY = new Axis(chart, CompassEnum.West);
			AxisY2 = new Axis(chart, CompassEnum.East) { Visible = false };
			PlotArea = new PlotArea(chart);
			Style = new Style(chart);
			Margins = new Margins(chart);
		}
		public Axis AxisX { get; }
		public Axis AxisY { get; }
		/// <summary>The scale of the second chart group.</summary>
		public Axis AxisY2 { get; }
		public PlotArea PlotArea { get; }
		public Style Style { get; }
		public Margins Margins { get; }
		public bool Inverted { get => inverted; set => Set(ref inverted, value); }
	}

	public class Margins : ChartPart
	{
		internal int top = 5, left = 5, bottom = 5, right = 5;
		internal Margins(ChartModel chart) : base(chart) { }
		public void SetMargins(int top, int left, int bottom, int right)
		{
			this.top = top; this.left = left; this.bottom = bottom; this.right = right;
			chart.Changed();
		}
	}

	public class Axis : ChartPart
	{
		double min, max = 1, origin = double.NaN; bool autoMin = true, autoMax = true, log, onTop, visible = true;
		string text = ""; CompassEnum compass; AnnotationMethodEnum annoMethod; int annotationRotation;

		internal Axis(ChartModel chart, CompassEnum compass) : base(chart)
		{
			this.compass = compass;
			GridMajor = new ChartGridStyle(chart);
			GridMinor = new ChartGridStyle(chart);
			ScrollBar = new AxisScrollBar(chart);
			ValueLabels = new ValueLabelsCollection(chart);
		}

		/// <summary>The lowest value shown; an automatic one comes from the data.</summary>
		public double Min { get { if (autoMin) chart.Arrange(); return min; } set { autoMin = false; Set(ref min, value); } }
		public double Max { get { if (autoMax) chart.Arrange(); return max; } set { autoMax = false; Set(ref max, value); } }
		public bool AutoMin { get => autoMin; set => Set(ref autoMin, value); }
		public bool AutoMax { get => autoMax; set => Set(ref autoMax, value); }
		public void SetMinMax(double min, double max) { this.min = min; this.max = max; autoMin = autoMax = false; chart.Changed(); }
		public bool IsLogarithmic { get => log; set => Set(ref log, value); }
		public bool OnTop { get => onTop; set => Set(ref onTop, value); }
		public bool Visible { get => visible; set => Set(ref visible, value); }
		/// <summary>The value on this axis where the other axis crosses it; NaN keeps the other axis at its edge.</summary>
		public double Origin { get => origin; set => Set(ref origin, value); }
		public string Text { get => text; set => Set(ref text, value); }
		public CompassEnum Compass { get => compass; set => Set(ref compass, value); }
		public AnnotationMethodEnum AnnoMethod { get => annoMethod; set => Set(ref annoMethod, value); }
		/// <summary>The angle, in degrees counterclockwise, that the annotations are turned by.</summary>
		public int AnnotationRotation { get => annotationRotation; set => Set(ref annotationRotation, value); }
		public ChartGridStyle GridMajor { get; }
		public ChartGridStyle GridMinor { get; }
		public AxisScrollBar ScrollBar { get; }
		public ValueLabelsCollection ValueLabels { get; }

		// Set by the chart's layout: the range shown (log10 of the values on a logarithmic axis), its
		// tick unit, the pixels of its two ends, the axis line's place across it, the room its labels
		// take, its direction, and whether it lies on the far side (top or right).
		internal double lo, hi, unit;
		internal float p0, p1, line, edge, space;
		internal bool horizontal, far;
		internal string[] categories;

		internal float Dir => horizontal != far ? 1 : -1;
		internal double ToScale(double v) => log ? Math.Log10(v) : v;
		internal double FromScale(double s) => log ? Math.Pow(10, s) : s;
		internal float ToPixel(double v) => (float)(p0 + (ToScale(v) - lo) / (hi - lo) * (p1 - p0));
		internal double FromPixel(float p) => FromScale(lo + (p - p0) / (p1 - p0) * (hi - lo));
		internal double Clamp(double v) => FromScale(Math.Max(lo, Math.Min(hi, ToScale(v))));
		internal bool InView(double v) => ToScale(v) >= lo - 1e-9 && ToScale(v) <= hi + 1e-9;
		internal PointF At(float along, float across) => horizontal ? new PointF(along, across) : new PointF(across, along);

		/// <summary>
		/// Sets the range shown from the data's bounds: automatic ends round outward to whole units,
		/// fixed ends stay, categories (bars) get half a unit of room, and a visible scroll bar shows
		/// only its window.
		/// </summary>
		internal void Compute(double dmin, double dmax, bool bars)
		{
			if (!(dmin <= dmax)) { dmin = log ? 1 : 0; dmax = log ? 10 : 1; }
			if (bars) { dmin -= 0.5; dmax += 0.5; }
			double a = ToScale(autoMin ? dmin : min), b = ToScale(autoMax ? dmax : max);
			if (log && autoMin) a = Math.Floor(a);
			if (log && autoMax) b = Math.Ceiling(b);
			if (b <= a) { if (autoMin) a -= 0.5; b = a + 1; }
			unit = Unit(b - a, bars);
			if (!log && !bars && autoMin) a = Math.Floor(a / unit) * unit;
			if (!log && !bars && autoMax) b = Math.Ceiling(b / unit) * unit;
			if (autoMin) min = FromScale(a);
			if (autoMax) max = FromScale(b);
			lo = a; hi = b;
			AxisScrollBar sb = ScrollBar;
			if (sb.Visible && sb.Max > sb.Min)
			{
				double w = sb.Scale * (sb.Max - sb.Min);
				lo = sb.Start(w); hi = lo + w;
				unit = Unit(w, bars);
			}
		}

		double Unit(double range, bool bars)
		{
			if (log) return 1;
			double e = Math.Pow(10, Math.Floor(Math.Log10(range / 6))), f = range / 6 / e;
			double u = (f < 1.5 ? 1 : f < 3 ? 2 : f < 7 ? 5 : 10) * e;
			return bars ? Math.Max(1, u) : u;
		}

		/// <summary>The values of the major or minor ticks in the range shown.</summary>
		internal List<double> Ticks(bool minor)
		{
			var ticks = new List<double>();
			if (log)
			{
				for (double d = Math.Floor(lo); d <= hi; d++)
					for (int m = minor ? 2 : 1; m <= (minor ? 9 : 1); m++)
						if (InView(m * Math.Pow(10, d))) ticks.Add(m * Math.Pow(10, d));
				return ticks;
			}
			double step = minor ? unit / 5 : unit;
			for (double i = Math.Ceiling(lo / step - 1e-9); i * step <= hi + step * 1e-9; i++)
				ticks.Add(i * step);
			return ticks;
		}

		/// <summary>Moves the range shown by a drag of d pixels.</summary>
		internal void Shift(float d)
		{
			double s = d / (p1 - p0) * (hi - lo);
			SetMinMax(FromScale(lo - s), FromScale(hi - s));
		}

		/// <summary>Widens (f over 1) or narrows the range shown about its middle.</summary>
		internal void Stretch(double f)
		{
			double c = (lo + hi) / 2, h = (hi - lo) / 2 * f;
			SetMinMax(FromScale(c - h), FromScale(c + h));
		}
	}

	public class AxisScrollBar : ChartPart
	{
		ScrollBarAppearanceEnum appearance; AxisScrollBarButtonFlags buttons = AxisScrollBarButtonFlags.ScrollButtons;
		double min, max, scale = 1, value; bool visible; ContextMenu scaleMenu;
		ScrollBar bar; Button scaleButton;

		internal AxisScrollBar(ChartModel chart) : base(chart)
		{
			ScaleMenuItems = new SortedList<double, string> { { 1, "100 %" }, { .5, "50 %" }, { .25, "25 %" }, { .1, "10 %" } };
		}

		public ScrollBarAppearanceEnum Appearance { get => appearance; set => Set(ref appearance, value); }
		public AxisScrollBarButtonFlags Buttons { get => buttons; set => Set(ref buttons, value); }
		public double Min { get => min; set => Set(ref min, value); }
		public double Max { get => max; set => Set(ref max, value); }
		/// <summary>The part of Min..Max shown at once.</summary>
		public double Scale { get => scale; set => Set(ref scale, value); }
		/// <summary>The lowest value of the window shown.</summary>
		public double Value { get => value; set => Set(ref this.value, value); }
		public bool Visible { get => visible; set => Set(ref visible, value); }
		/// <summary>A menu of one's own for the scale button, in place of ScaleMenuItems.</summary>
		public ContextMenu ScaleMenu { get => scaleMenu; set => Set(ref scaleMenu, value); }
		/// <summary>The scale button's choices: scale, caption.</summary>
		public SortedList<double, string> ScaleMenuItems { get; }

		internal double Start(double w) => Math.Max(min, Math.Min(value, max - w));

		/// <summary>Shows the scroll bar (and its scale button) in the chart's control over r.</summary>
		internal void Place(Control host, Axis axis, Rectangle r)
		{
			if (bar == null || bar is HScrollBar != axis.horizontal)
			{
				host.Controls.Remove(bar);
				bar = axis.horizontal ? (ScrollBar)new HScrollBar() : new VScrollBar();
				bar.Maximum = 1000;
				bar.Scroll += (s, e) => Value = min + bar.Value / 1000.0 * (max - min);
				host.Controls.Add(bar);
			}
			bool withButton = (buttons & AxisScrollBarButtonFlags.ScaleButton) != 0;
			if (withButton && scaleButton == null)
			{
				scaleButton = new Button { Text = "%", FlatStyle = FlatStyle.Flat };
				scaleButton.Click += ShowScaleMenu;
				host.Controls.Add(scaleButton);
			}
			if (withButton)
			{
				int b = Math.Min(r.Width, r.Height);
				scaleButton.Bounds = new Rectangle(r.Right - b, r.Top, b, b);
				if (axis.horizontal) r.Width -= b; else { r.Height -= b; }
			}
			if (scaleButton != null) scaleButton.Visible = withButton;
			bar.Bounds = r;
			bar.Visible = true;
			bar.LargeChange = Math.Max(1, (int)(scale * 1000));
			bar.SmallChange = Math.Max(1, bar.LargeChange / 5);
			bar.Value = Math.Max(0, Math.Min(1001 - bar.LargeChange, (int)((Start(scale * (max - min)) - min) / (max - min) * 1000)));
		}

		internal void Hide()
		{
			if (bar != null) bar.Visible = false;
			if (scaleButton != null) scaleButton.Visible = false;
		}

		void ShowScaleMenu(object sender, EventArgs e)
		{
			ContextMenu menu = scaleMenu;
			if (menu == null)
			{
				menu = new ContextMenu();
				foreach (KeyValuePair<double, string> item in ScaleMenuItems)
					menu.MenuItems.Add(item.Value, (o, a) => Scale = item.Key);
			}
			menu.Show(scaleButton, new Point(0, scaleButton.Height));
		}
	}

	public class ValueLabel : ChartPart
	{
		double numericValue; string text = ""; Color color = SystemColors.ControlText; bool moveable, gridLine; int markerSize = 5;
		ValueLabelAppearanceEnum appearance;
		internal ValueLabel(ChartModel chart) : base(chart) { }
		public double NumericValue { get => numericValue; set => Set(ref numericValue, value); }
		public string Text { get => text; set => Set(ref text, value); }
		public Color Color { get => color; set => Set(ref color, value); }
		/// <summary>Whether the mouse may drag the label's marker along its axis.</summary>
		public bool Moveable { get => moveable; set => Set(ref moveable, value); }
		public int MarkerSize { get => markerSize; set => Set(ref markerSize, value); }
		public bool GridLine { get => gridLine; set => Set(ref gridLine, value); }
		public ValueLabelAppearanceEnum Appearance { get => appearance; set => Set(ref appearance, value); }
	}

	public class ValueLabelsCollection : ChartCollection<ValueLabel>
	{
		internal ValueLabelsCollection(ChartModel chart) : base(chart) { }
		public ValueLabel AddNewLabel() => AddNew(new ValueLabel(chart));
	}

	#endregion

	#region Plot area and alarm zones

	public class PlotArea : ChartPart
	{
		bool boxed; Color backColor;
		internal Point location; internal Size size;
		internal PlotArea(ChartModel chart) : base(chart) { View3D = new View3D(chart); AlarmZones = new AlarmZonesCollection(chart); }
		public bool Boxed { get => boxed; set => Set(ref boxed, value); }
		public Color BackColor { get => backColor; set => Set(ref backColor, value); }
		public View3D View3D { get; }
		public AlarmZonesCollection AlarmZones { get; }
		/// <summary>Where the plot area lies in the chart, in pixels.</summary>
		public Point Location { get { chart.Arrange(); return location; } }
		public Size Size { get { chart.Arrange(); return size; } }
	}

	/// <summary>The 3D view's settings; they are kept, and the chart is drawn flat.</summary>
	public class View3D : ChartPart
	{
		int depth, rotation, elevation;
		internal View3D(ChartModel chart) : base(chart) { }
		public int Depth { get => depth; set => Set(ref depth, value); }
		public int Rotation { get => rotation; set => Set(ref rotation, value); }
		public int Elevation { get => elevation; set => Set(ref elevation, value); }
	}

	/// <summary>
	/// A zone filled behind the data. A rectangle or ellipse spans Near..Far in X and Lower..Upper in
	/// Y; a polygon's non-zero extents bound it the same way.
	/// </summary>
	public class AlarmZone : ChartPart
	{
		string name = ""; Color backColor; AlarmZoneShapeEnum shape; double upper, lower, far, near;
		bool visible = true, patternVisible; HatchStyle patternStyle; int minHeight, minWidth, groupIndex;
		internal AlarmZone(ChartModel chart) : base(chart) { PolygonData = new PolygonData(chart); }
		public string Name { get => name; set => Set(ref name, value); }
		public Color BackColor { get => backColor; set => Set(ref backColor, value); }
		public AlarmZoneShapeEnum Shape { get => shape; set => Set(ref shape, value); }
		public double UpperExtent { get => upper; set => Set(ref upper, value); }
		public double LowerExtent { get => lower; set => Set(ref lower, value); }
		public double FarExtent { get => far; set => Set(ref far, value); }
		public double NearExtent { get => near; set => Set(ref near, value); }
		public bool Visible { get => visible; set => Set(ref visible, value); }
		public HatchStyle PatternStyle { get => patternStyle; set => Set(ref patternStyle, value); }
		public bool PatternVisible { get => patternVisible; set => Set(ref patternVisible, value); }
		public int MinHeight { get => minHeight; set => Set(ref minHeight, value); }
		public int MinWidth { get => minWidth; set => Set(ref minWidth, value); }
		/// <summary>The chart group whose series a DataSeries polygon follows.</summary>
		public int GroupIndex { get => groupIndex; set => Set(ref groupIndex, value); }
		public PolygonData PolygonData { get; }
	}

	public class PolygonData : ChartPart
	{
		int seriesIndex; PolygonSourceEnum polygonSource;
		internal PolygonData(ChartModel chart) : base(chart) { X = new ChartDataArray(chart); Y = new ChartDataArray(chart); PointData = new ChartDataArray(chart); }
		public int SeriesIndex { get => seriesIndex; set => Set(ref seriesIndex, value); }
		public PolygonSourceEnum PolygonSource { get => polygonSource; set => Set(ref polygonSource, value); }
		public ChartDataArray X { get; }
		public ChartDataArray Y { get; }
		/// <summary>The polygon's corners as PointF values, in place of X and Y.</summary>
		public ChartDataArray PointData { get; }
	}

	public class AlarmZonesCollection : ChartCollection<AlarmZone>
	{
		internal AlarmZonesCollection(ChartModel chart) : base(chart) { }
		public AlarmZone AddNewZone() => AddNew(new AlarmZone(chart));
		public AlarmZone this[string name] => Find(z => z.Name == name);
		/// <summary>The topmost visible zone under the pixel (x, y), or null.</summary>
		public AlarmZone AlarmZoneAtCoord(int x, int y)
		{
			chart.Arrange();
			for (int i = Count - 1; i >= 0; i--)
				if (this[i].Visible)
					using (Region region = chart.ZoneRegion(this[i]))
						if (region.IsVisible(x, y)) return this[i];
			return null;
		}
	}

	#endregion

	#region Groups and data

	public class ChartGroup : ChartPart
	{
		Chart2DTypeEnum chartType; bool use3D, stacked, is100Percent, visible = true;
		internal ChartGroup(ChartModel chart) : base(chart)
		{
			ChartData = new ChartData(chart);
			Pie = new PieProperties(chart);
			Bar = new BarProperties(chart);
			Radar = new RadarProperties(chart);
			Polar = new Circular(chart);
		}
		public ChartData ChartData { get; }
		public Chart2DTypeEnum ChartType { get => chartType; set => Set(ref chartType, value); }
		/// <summary>Kept; the chart is drawn flat.</summary>
		public bool Use3D { get => use3D; set => Set(ref use3D, value); }
		public bool Stacked { get => stacked; set => Set(ref stacked, value); }
		public bool Is100Percent { get => is100Percent; set => Set(ref is100Percent, value); }
		/// <summary>Whether the group is drawn (the second one on AxisY2).</summary>
		public bool Visible { get => visible; set => Set(ref visible, value); }
		public PieProperties Pie { get; }
		public BarProperties Bar { get; }
		public RadarProperties Radar { get; }
		public Circular Polar { get; }

		/// <summary>The data values at the chart's pixel (x, y).</summary>
		public void CoordToDataCoord(int x, int y, ref double dataX, ref double dataY)
		{
			chart.Arrange();
			chart.ToData(new PointF(x, y), out dataX, out dataY);
		}

		/// <summary>The chart's pixel of the data values (dataX, dataY).</summary>
		public void DataCoordToCoord(double dataX, double dataY, ref int x, ref int y)
		{
			chart.Arrange();
			PointF p = chart.ToScreen(dataX, dataY);
			x = (int)Math.Round(p.X);
			y = (int)Math.Round(p.Y);
		}

		/// <summary>
		/// The series and point drawn nearest to the pixel (x, y), and their distance in pixels along
		/// the focus: 0 inside a bar or slice. All three are -1 where nothing is plotted.
		/// </summary>
		public void CoordToDataIndex(int x, int y, CoordinateFocusEnum focus, ref int seriesIndex, ref int pointIndex, ref int distance)
		{
			chart.Arrange();
			chart.Nearest(new Point(x, y), focus, out seriesIndex, out pointIndex, out distance);
		}
	}

	public class ChartGroupsCollection : ChartCollection<ChartGroup>
	{
		internal ChartGroupsCollection(ChartModel chart) : base(chart) { }
		public ChartGroup Group0 => this[0];
		public ChartGroup Group1 => this[1];
	}

	public class Circular : ChartPart
	{
		int start;
		internal Circular(ChartModel chart) : base(chart) { }
		/// <summary>The angle, in degrees clockwise from three o'clock, where the first slice starts; on a polar chart, counter-clockwise, where X = 0 lies.</summary>
		public int Start { get => start; set => Set(ref start, value); }
	}

	public class PieProperties : Circular
	{
		int innerRadius;
		internal PieProperties(ChartModel chart) : base(chart) { }
		/// <summary>The hole in the middle, in percent of the radius.</summary>
		public int InnerRadius { get => innerRadius; set => Set(ref innerRadius, value); }
	}

	public class BarProperties : ChartPart
	{
		int clusterWidth = 60; BarAppearanceEnum appearance;
		internal BarProperties(ChartModel chart) : base(chart) { }
		/// <summary>Cone and Pyramid bars taper to their stack's top (seen flat, both are triangles); a Cylinder is seen as a bar.</summary>
		public BarAppearanceEnum Appearance { get => appearance; set => Set(ref appearance, value); }
		/// <summary>The width of a cluster of bars, in percent of the space between two X values.</summary>
		public int ClusterWidth { get => clusterWidth; set => Set(ref clusterWidth, value); }
	}

	public class RadarProperties : ChartPart
	{
		bool filled;
		internal RadarProperties(ChartModel chart) : base(chart) { }
		public bool Filled { get => filled; set => Set(ref filled, value); }
	}

	public class ChartData : ChartPart
	{
		internal ChartData(ChartModel chart) : base(chart)
		{
			SeriesList = new ChartDataSeriesCollection(chart);
			PointStylesList = new PointStylesCollection(chart);
			HighLight = new Highlight(chart);
		}
		public ChartDataSeriesCollection SeriesList { get; }
		public PointStylesCollection PointStylesList { get; }
		public Highlight HighLight { get; }
		public ChartDataSeries this[int index] => SeriesList[index];
		public double MinY => SeriesList.Min(s => s.MinY);
		public double MaxY => SeriesList.Max(s => s.MaxY);
	}

	public class ChartDataSeriesCollection : ChartCollection<ChartDataSeries>
	{
		internal ChartDataSeriesCollection(ChartModel chart) : base(chart) { }
		/// <summary>A new series, its colours following those of the earlier groups' series.</summary>
		public ChartDataSeries AddNewSeries() => AddNew(new ChartDataSeries(chart, chart.ChartGroups.TakeWhile(g => g.ChartData.SeriesList != this).Sum(g => g.ChartData.SeriesList.Count) + Count));
	}

	public class ChartDataSeries : ChartPart
	{
		static readonly Color[] colors = { Color.RoyalBlue, Color.Crimson, Color.SeaGreen, Color.DarkOrange, Color.MediumPurple, Color.Teal };
		string label, tooltipText = ""; bool autoEnumerate; int offset; FitTypeEnum fitType;

		internal ChartDataSeries(ChartModel chart, int index) : base(chart)
		{
			Color c = colors[index % colors.Length];
			label = "Series " + (index + 1);
			LineStyle = new ChartLineStyle(chart, c);
			SymbolStyle = new ChartSymbolStyle(chart, c);
			FillStyle = new ChartFillStyle(chart, Color.Empty);
			X = new ChartDataArray(chart);
			Y = new ChartDataArray(chart) { values = true };
			Y1 = new ChartDataArray(chart) { values = true };
			Y2 = new ChartDataArray(chart) { values = true };
			Y3 = new ChartDataArray(chart) { values = true };
		}

		public string Label { get => label; set => Set(ref label, value); }
		public ChartLineStyle LineStyle { get; }
		public ChartSymbolStyle SymbolStyle { get; }
		/// <summary>The fill of bars, slices and areas; an unset Color1 fills in the line colour.</summary>
		public ChartFillStyle FillStyle { get; }
		public ChartDataArray X { get; }
		public ChartDataArray Y { get; }
		/// <summary>The low (Y1), open (Y2) and close (Y3) values of the Hi-Lo types; Y is the high.</summary>
		public ChartDataArray Y1 { get; }
		public ChartDataArray Y2 { get; }
		public ChartDataArray Y3 { get; }
		/// <summary>How a line joins the points: straight, a spline through them, or Bezier curves that they steer.</summary>
		public FitTypeEnum FitType { get => fitType; set => Set(ref fitType, value); }
		/// <summary>Whether the X values are the point indexes 0, 1, 2... (also where X holds no data).</summary>
		public bool AutoEnumerate { get => autoEnumerate; set => Set(ref autoEnumerate, value); }
		/// <summary>How far, in pixels, the series' pie slices are pulled out.</summary>
		public int Offset { get => offset; set => Set(ref offset, value); }
		/// <summary>The tool tip of a point: {#TEXT} is the label, {#XVAL} and {#YVAL} the values, each with an optional :format.</summary>
		public string TooltipText { get => tooltipText; set => Set(ref tooltipText, value); }
		public double MinX => Xs.Min();
		public double MaxX => Xs.Max();
		public double MinY => Ys.Min();
		public double MaxY => Ys.Max();

		internal int Count => autoEnumerate || X.Length == 0 ? Y.Length : Math.Min(X.Length, Y.Length);
		internal double XValue(int i) => autoEnumerate || X.Length == 0 ? i : X.Value(i);
		internal double YValue(int i) => Y.Value(i);
		IEnumerable<double> Xs => Enumerable.Range(0, Count).Select(XValue);
		IEnumerable<double> Ys => Enumerable.Range(0, Count).Select(YValue);
	}

	/// <summary>The values of one coordinate of a series: copied in, or bound to a column of the chart's DataSource.</summary>
	public class ChartDataArray : ChartPart
	{
		internal Array data = new double[0]; string dataField = ""; internal bool values;
		internal ChartDataArray(ChartModel chart) : base(chart) { }

		/// <summary>Copies in an array of numbers, strings (plotted at their indexes) or PointF.</summary>
		public void CopyDataIn(object array) { data = (Array)((Array)array).Clone(); chart.Changed(); }
		public object CopyDataOut() => data.Clone();
		public object this[int index] => data.GetValue(index);
		public string DataField { get => dataField; set { dataField = value; Bind(); } }

		internal int Length => data.Length;
		internal double Value(int i) { object v = data.GetValue(i); return v is string ? i : Convert.ToDouble(v); }

		/// <summary>Takes the DataField column of the chart's DataSource (a DataTable or DataView), row by row; text stays text, but for the values (Y to Y3), which read it as numbers.</summary>
		internal void Bind()
		{
			DataView view = chart.DataSource as DataView ?? (chart.DataSource as DataTable)?.DefaultView;
			if (view == null || string.IsNullOrEmpty(dataField)) return;
			bool text = view.Table.Columns[dataField].DataType == typeof(string) && !values;
			data = text ? (Array)new string[view.Count] : new double[view.Count];
			for (int i = 0; i < view.Count; i++)
			{
				object v = view[i][dataField];
				data.SetValue(text ? v.ToString() : v is DBNull ? double.NaN : Convert.ToDouble(v, System.Globalization.CultureInfo.InvariantCulture), i);
			}
			chart.Changed();
		}
	}

	/// <summary>A style for the points it selects, in place of their series' symbol.</summary>
	public class PointStyle : ChartPart
	{
		PointStyleSelectionEnum selection; int seriesIndex = -1, pointIndex = -1; string label = ""; bool legendEntry;
		internal PointStyle(ChartModel chart) : base(chart)
		{
			SymbolStyle = new ChartSymbolStyle(chart, Color.Empty);
			LineStyle = new ChartLineStyle(chart, Color.Empty);
		}
		public PointStyleSelectionEnum Selection { get => selection; set => Set(ref selection, value); }
		/// <summary>The series it applies to; -1 for all (SeriesPointIndex selects one point of one series).</summary>
		public int SeriesIndex { get => seriesIndex; set => Set(ref seriesIndex, value); }
		public int PointIndex { get => pointIndex; set => Set(ref pointIndex, value); }
		public ChartSymbolStyle SymbolStyle { get; }
		public ChartLineStyle LineStyle { get; }
		public string Label { get => label; set => Set(ref label, value); }
		public bool LegendEntry { get => legendEntry; set => Set(ref legendEntry, value); }
		/// <summary>Raised for each point, as it is drawn, by a DataRange style; the handler says whether it applies.</summary>
		public event PointStyleSelectEventHandler Select;

		internal bool Applies(ChartDataSeries series, int s, int p)
		{
			if (seriesIndex >= 0 && seriesIndex != s) return false;
			switch (selection)
			{
				case PointStyleSelectionEnum.DataRange:
					var e = new PointStyleSelectEventArgs(s, p);
					Select?.Invoke(this, e);
					return e.Selected;
				case PointStyleSelectionEnum.Maximum: return series.YValue(p) == series.MaxY;
				case PointStyleSelectionEnum.Minimum: return series.YValue(p) == series.MinY;
				default: return seriesIndex == s && pointIndex == p;
			}
		}
	}

	public class PointStylesCollection : ChartCollection<PointStyle>
	{
		internal PointStylesCollection(ChartModel chart) : base(chart) { }
		public PointStyle AddNewPointStyle() => AddNew(new PointStyle(chart));
	}

	/// <summary>How the point or series under the mouse is shown, and when it is picked.</summary>
	public class Highlight : ChartPart
	{
		PlotElementEnum plotElement; HighlightActivationEnum activation; DataAppearanceEnum appearance;
		internal Highlight(ChartModel chart) : base(chart)
		{
			LineStyle = new ChartLineStyle(chart, Color.Red) { Thickness = 2 };
			FillStyle = new ChartFillStyle(chart, Color.Yellow);
			SymbolStyle = new ChartSymbolStyle(chart, Color.Yellow) { OutlineColor = Color.Black, Size = 8 };
		}
		public PlotElementEnum PlotElement { get => plotElement; set => Set(ref plotElement, value); }
		public HighlightActivationEnum Activation { get => activation; set => Set(ref activation, value); }
		public DataAppearanceEnum Appearance { get => appearance; set => Set(ref appearance, value); }
		public ChartLineStyle LineStyle { get; }
		public ChartFillStyle FillStyle { get; }
		public ChartSymbolStyle SymbolStyle { get; }
	}

	#endregion

	#region Labels

	/// <summary>The chart's labels; each new one starts with DefaultLabelStyle's settings.</summary>
	public class ChartLabels : ChartPart
	{
		internal ChartLabels(ChartModel chart) : base(chart)
		{
			DefaultLabelStyle = new Style(chart);
			LabelsCollection = new LabelsCollection(chart);
		}
		public Style DefaultLabelStyle { get; }
		public LabelsCollection LabelsCollection { get; }
	}

	public class LabelsCollection : ChartCollection<Label>
	{
		internal LabelsCollection(ChartModel chart) : base(chart) { }
		public Label AddNewLabel() => AddNew(new Label(chart));
	}

	/// <summary>A text (and image) attached to a data point: Offset pixels to its Compass side, joined to it by a line where Connected.</summary>
	public class Label : ChartPart
	{
		string text = ""; LabelCompassEnum compass; int offset; bool connected, visible; AttachMethodEnum attachMethod; Image image; Size size;
		internal Label(ChartModel chart) : base(chart)
		{
			Style = chart.ChartLabels.DefaultLabelStyle.Copy();
			AttachMethodData = new AttachMethodData(chart);
		}
		public string Text { get => text; set => Set(ref text, value); }
		public LabelCompassEnum Compass { get => compass; set => Set(ref compass, value); }
		public int Offset { get => offset; set => Set(ref offset, value); }
		public bool Connected { get => connected; set => Set(ref connected, value); }
		public bool Visible { get => visible; set => Set(ref visible, value); }
		public AttachMethodEnum AttachMethod { get => attachMethod; set => Set(ref attachMethod, value); }
		public AttachMethodData AttachMethodData { get; }
		/// <summary>Drawn above the text.</summary>
		public Image Image { get => image; set => Set(ref image, value); }
		/// <summary>The box's size; empty fits the text (and image).</summary>
		public Size Size { get => size; set => Set(ref size, value); }
		public Style Style { get; }
	}

	/// <summary>The data point a label is attached to.</summary>
	public class AttachMethodData : ChartPart
	{
		int groupIndex, seriesIndex, pointIndex;
		internal AttachMethodData(ChartModel chart) : base(chart) { }
		public int GroupIndex { get => groupIndex; set => Set(ref groupIndex, value); }
		public int SeriesIndex { get => seriesIndex; set => Set(ref seriesIndex, value); }
		public int PointIndex { get => pointIndex; set => Set(ref pointIndex, value); }
	}

	#endregion

	#region Interaction

	public class Interaction : ChartPart
	{
		bool enabled;
		internal Interaction(ChartModel chart) : base(chart)
		{
			Actions = new ActionsCollection(chart)
			{
				new Action(chart, "Rotate", MouseButtons.Left, Keys.None),
				new Action(chart, "Scale", MouseButtons.Left, Keys.Shift),
				new Action(chart, "Translate", MouseButtons.Left, Keys.Control),
				new Action(chart, "Zoom", MouseButtons.Right, Keys.None),
			};
		}
		/// <summary>Whether mouse drags perform the actions.</summary>
		public bool Enabled { get => enabled; set => Set(ref enabled, value); }
		public ActionsCollection Actions { get; }
	}

	/// <summary>A mouse action (Rotate, Scale, Translate or Zoom) and the button and keys that start it.</summary>
	public class Action : ChartPart
	{
		MouseButtons mouseButton; Keys modifier; AxisFlagEnum axis = AxisFlagEnum.X | AxisFlagEnum.Y;
		internal Action(ChartModel chart, string name, MouseButtons button, Keys modifier) : base(chart)
		{
			Name = name; mouseButton = button; this.modifier = modifier;
		}
		public string Name { get; }
		public MouseButtons MouseButton { get => mouseButton; set => Set(ref mouseButton, value); }
		public Keys Modifier { get => modifier; set => Set(ref modifier, value); }
		/// <summary>The axes that Scale, Translate and Zoom change.</summary>
		public AxisFlagEnum Axis { get => axis; set => Set(ref axis, value); }
	}

	public class ActionsCollection : ChartCollection<Action>
	{
		internal ActionsCollection(ChartModel chart) : base(chart) { }
		public Action this[string name] => Find(a => a.Name == name);
	}

	public class ChartToolTip : ChartPart
	{
		bool enabled;
		internal ChartToolTip(ChartModel chart) : base(chart) { }
		/// <summary>Whether a point under the mouse shows its series' TooltipText.</summary>
		public bool Enabled { get => enabled; set => Set(ref enabled, value); }
	}

	#endregion

	#region Events and enums

	public delegate void HighlightChangedEventHandler(object sender, HighlightChangedEventArgs e);

	public class HighlightChangedEventArgs : EventArgs
	{
		internal HighlightChangedEventArgs(ChartDataSeries series) { Series = series; }
		/// <summary>The series now highlighted, or null.</summary>
		public ChartDataSeries Series { get; }
	}

	public delegate void PointStyleSelectEventHandler(object sender, PointStyleSelectEventArgs e);

	public class PointStyleSelectEventArgs : EventArgs
	{
		internal PointStyleSelectEventArgs(int seriesIndex, int pointIndex) { SeriesIndex = seriesIndex; PointIndex = pointIndex; }
		public int SeriesIndex { get; }
		public int PointIndex { get; }
		public bool Selected { get; set; }
	}

	public enum Chart2DTypeEnum { XYPlot, XY, Scatter, Bar, Pie, Area, Radar, Polar, Step, HiLo, HiLoOpenClose, Candle }
	public enum SymbolShapeEnum { None, Box, Dia, Dot, Diamond, Tri }
	public enum LinePatternEnum { Solid, Dash, None }
	public enum FillTypeEnum { Solid, Gradient }
	public enum GradientStyleEnum { None, RightToLeft, UpDiagonal, ElipticalGlow }
	public enum BorderStyleEnum { None, Solid, Inset, GradientInset, Empty }
	public enum AlignImageEnum { StretchBestFit, Top }
	public enum FitTypeEnum { Line, Spline, Beziers }
	public enum BarAppearanceEnum { Normal, Cylinder, Cone, Pyramid }
	public enum LabelCompassEnum { East }
	public enum AttachMethodEnum { DataIndex }
	public enum CompassEnum { North, South, East, West }
	public enum AnnotationMethodEnum { Values, ValueLabels, Mixed }
	public enum ValueLabelAppearanceEnum { Label, Box }
	public enum AlarmZoneShapeEnum { Rectangle, Ellipse, Polygon }
	public enum PolygonSourceEnum { Fixed, DataSeries }
	public enum PlotElementEnum { Points, Series }
	public enum HighlightActivationEnum { None, MouseMove, MouseClick }
	public enum DataAppearanceEnum { BarPie, XYBar }
	public enum PointStyleSelectionEnum { SeriesPointIndex, DataRange, Maximum, Minimum }
	public enum CoordinateFocusEnum { XCoord, YCoord, XandYCoord }
	public enum ChartRegionEnum { None, Header, Footer, Legend, ChartArea, PlotArea }
	public enum ScrollBarAppearanceEnum { Flat, XP, Office2007 }
	[Flags] public enum AxisScrollBarButtonFlags { ScrollButtons = 1, ScaleButton = 2 }
	[Flags] public enum AxisFlagEnum { X = 1, Y = 2 }

	#endregion
}
