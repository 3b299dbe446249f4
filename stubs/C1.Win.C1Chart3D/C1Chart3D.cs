// Stand-in for the vendor's 3D chart library: the model the web pages set (grid data, axes with value labels and grid lines, drop lines, view) and a plain picture of it: bars, points or a shaded surface in one fixed slanted view, or seen from the top.
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Drawing.Drawing2D;
using System.Linq;

namespace C1.Win.C1Chart3D
{
	public enum Chart3DTypeEnum { Surface, Bar, Scatter }
	public enum AnnotationMethodEnum { Values, ValueLabels }
	public enum AnnoPositionEnum { Auto, Near, Far }
	public enum FormatEnum { General, Numeric }
	public enum View3DEnum { Default, FlatTop }

	/// <summary>A grid of Z values: ColumnCount points along X by RowCount along Y, point [c, r] at X = c, Y = r. Setting a count empties the grid.</summary>
	public class Chart3DDataSetGrid
	{
		double[,] values = new double[0, 0];
		public int ColumnCount { get => values.GetLength(0); set => values = new double[value, RowCount]; }
		public int RowCount { get => values.GetLength(1); set => values = new double[ColumnCount, value]; }
		public double this[int column, int row] { get => values[column, row]; set => values[column, row] = value; }
		internal IEnumerable<double> Values => values.Cast<double>();
	}

	public class Chart3DData
	{
		public Chart3DDataSetGrid SetGrid { get; } = new Chart3DDataSetGrid();
	}

	/// <summary>DropLines: a line from each data point down to the floor.</summary>
	public class Chart3DElevation
	{
		public bool DropLines { get; set; }
	}

	public class Chart3DGroup
	{
		public Chart3DTypeEnum ChartType { get; set; }
		public Chart3DData ChartData { get; } = new Chart3DData();
		public Chart3DElevation Elevation { get; } = new Chart3DElevation();
	}

	public class Chart3DGroups
	{
		public Chart3DGroup Group0 { get; } = new Chart3DGroup();
	}

	public class Chart3DStyle
	{
		public Color Color { get; set; } = Color.Gray;
	}

	/// <summary>Grid lines at the axis' marks on the planes that are switched on: the floor (XY) and the back walls (XZ, YZ).</summary>
	public class Chart3DGrid
	{
		public bool IsOnXYPlane { get; set; }
		public bool IsOnXZPlane { get; set; }
		public bool IsOnYZPlane { get; set; }
		public Chart3DStyle Style { get; } = new Chart3DStyle();
	}

	/// <summary>Texts shown at values of an axis whose AnnoMethod is ValueLabels.</summary>
	public class Chart3DValueLabels : SortedList<double, string>
	{
	}

	public class Chart3DAxis
	{
		readonly Func<IEnumerable<double>> data;
		readonly bool grid;
		double unitMajor = double.NaN, unitMinor = double.NaN;
		internal double Lo, Hi;

		/// <summary>An axis over the given values; a grid axis (X, Y) has whole units and keeps the grid's ends.</summary>
		internal Chart3DAxis(Func<IEnumerable<double>> data, bool grid)
		{
			this.data = data;
			this.grid = grid;
		}

		public Chart3DValueLabels ValueLabels { get; } = new Chart3DValueLabels();
		public AnnotationMethodEnum AnnoMethod { get; set; }
		public AnnoPositionEnum AnnoPosition { get; set; }
		public bool AnnoRotated { get; set; }
		public FormatEnum AnnoFormat { get; set; }
		/// <summary>The .NET format of the numbers when AnnoFormat is Numeric.</summary>
		public string AnnoFormatString { get; set; } = "";
		public string Text { get; set; } = "";
		public Chart3DGrid MajorGrid { get; } = new Chart3DGrid();
		/// <summary>Spacing of the numbers and major grid lines; until set, about a fifth of the data's extent.</summary>
		public double UnitMajor { get => double.IsNaN(unitMajor) ? Unit(5) : unitMajor; set => unitMajor = value; }
		/// <summary>Until set, about a tenth of the data's extent.</summary>
		public double UnitMinor { get => double.IsNaN(unitMinor) ? Unit(10) : unitMinor; set => unitMinor = value; }

		double Unit(int steps)
		{
			IEnumerable<double> values = data().DefaultIfEmpty(0);
			double extent = Math.Max(values.Max(), 0) - Math.Min(values.Min(), 0), step = (extent > 0 ? extent : 1) / steps;
			double e = Math.Pow(10, Math.Floor(Math.Log10(step))), f = step / e;
			double unit = (f < 1.5 ? 1 : f < 3 ? 2 : f < 7 ? 5 : 10) * e;
			return grid ? Math.Max(1, Math.Round(unit)) : unit;
		}

		/// <summary>The range shown: a value axis widens to whole units and to zero.</summary>
		internal void SetRange(double lo, double hi)
		{
			double u = UnitMajor;
			if (!grid)
			{
				lo = Math.Floor(Math.Min(lo, 0) / u) * u;
				hi = Math.Ceiling(Math.Max(hi, 0) / u) * u;
			}
			Lo = lo;
			Hi = hi > lo ? hi : lo + u;
		}

		internal double Norm(double v) => (v - Lo) / (Hi - Lo);

		/// <summary>The values marked on the axis with their texts: the value labels in range, or numbers at UnitMajor.</summary>
		internal IEnumerable<KeyValuePair<double, string>> Marks()
		{
			if (AnnoMethod == AnnotationMethodEnum.ValueLabels)
				return ValueLabels.Where(l => l.Key >= Lo && l.Key <= Hi);
			double u = UnitMajor;
			return Enumerable.Range(0, (int)Math.Floor((Hi - Lo) / u + 1e-9) + 1).Select(i => Math.Ceiling(Lo / u - 1e-9) * u + i * u).Where(v => v <= Hi + 1e-9)
				.Select(v => new KeyValuePair<double, string>(v, v.ToString(AnnoFormat == FormatEnum.Numeric && AnnoFormatString != "" ? AnnoFormatString : "G")));
		}
	}

	public class Chart3DView
	{
		public View3DEnum View3D { get; set; }
	}

	public class Chart3DArea
	{
		internal Chart3DArea(Chart3DDataSetGrid grid)
		{
			AxisX = new Chart3DAxis(() => Enumerable.Range(0, grid.ColumnCount).Select(i => (double)i), true);
			AxisY = new Chart3DAxis(() => Enumerable.Range(0, grid.RowCount).Select(i => (double)i), true);
			AxisZ = new Chart3DAxis(() => grid.Values, false);
		}

		public Chart3DAxis AxisX { get; }
		public Chart3DAxis AxisY { get; }
		public Chart3DAxis AxisZ { get; }
		public Chart3DView View { get; } = new Chart3DView();
	}

	/// <summary>The chart (no window of its own: the web chart shows its picture).</summary>
	public class C1Chart3D
	{
		static readonly Color[] palette = { Color.SteelBlue, Color.IndianRed, Color.SeaGreen, Color.Goldenrod, Color.MediumPurple, Color.Teal, Color.Chocolate, Color.SlateGray };
		readonly Font font = new Font(FontFamily.GenericSansSerif, 8);
		double rotation, elevation, scale;
		PointF origin;

		public C1Chart3D()
		{
			ChartArea = new Chart3DArea(ChartGroups.Group0.ChartData.SetGrid);
		}

		public Chart3DGroups ChartGroups { get; } = new Chart3DGroups();
		public Chart3DArea ChartArea { get; }

		/// <summary>The view of a point: across (right), up and depth (away from the eye), the cube's middle at 0.</summary>
		double[] View(double x, double y, double z)
		{
			double u = ChartArea.AxisX.Norm(x) - .5, v = ChartArea.AxisY.Norm(y) - .5, w = (ChartArea.AxisZ.Norm(z) - .5) * .8;
			double across = u * Math.Cos(rotation) + v * Math.Sin(rotation), back = v * Math.Cos(rotation) - u * Math.Sin(rotation);
			return new[] { across, w * Math.Cos(elevation) + back * Math.Sin(elevation), back * Math.Cos(elevation) - w * Math.Sin(elevation) };
		}

		PointF Point(double x, double y, double z)
		{
			double[] p = View(x, y, z);
			return new PointF(origin.X + (float)(p[0] * scale), origin.Y - (float)(p[1] * scale));
		}

		/// <summary>The chart drawn in a picture of the given size.</summary>
		public Image GetImage(Size size)
		{
			Bitmap image = new Bitmap(size.Width, size.Height);
			using (Graphics g = Graphics.FromImage(image))
				Draw(g, new Rectangle(0, 0, size.Width, size.Height));
			return image;
		}

		void Draw(Graphics g, Rectangle bounds)
		{
			Chart3DGroup group = ChartGroups.Group0;
			Chart3DDataSetGrid data = group.ChartData.SetGrid;
			Chart3DAxis ax = ChartArea.AxisX, ay = ChartArea.AxisY, az = ChartArea.AxisZ;
			bool bars = group.ChartType == Chart3DTypeEnum.Bar, top = ChartArea.View.View3D == View3DEnum.FlatTop;
			ax.SetRange(-.5, data.ColumnCount - .5);
			ay.SetRange(-.5, data.RowCount - .5);
			double low = data.Values.DefaultIfEmpty(0).Min(), high = data.Values.DefaultIfEmpty(0).Max();
			az.SetRange(low, high);
			rotation = top ? 0 : Math.PI / 6;
			elevation = top ? Math.PI / 2 : Math.PI / 7;

			// Fit the cube's corners into the picture, leaving room for the annotations.
			var corners = (from x in new[] { ax.Lo, ax.Hi } from y in new[] { ay.Lo, ay.Hi } from z in new[] { az.Lo, az.Hi } select View(x, y, z)).ToList();
			double w = corners.Max(c => c[0]) - corners.Min(c => c[0]), h = corners.Max(c => c[1]) - corners.Min(c => c[1]);
			Rectangle room = Rectangle.FromLTRB(bounds.Left + 70, bounds.Top + 30, bounds.Right - 70, bounds.Bottom - 90);
			scale = Math.Min(room.Width / w, room.Height / h);
			origin = new PointF(room.Left + room.Width / 2f - (float)((corners.Max(c => c[0]) + corners.Min(c => c[0])) / 2 * scale),
				room.Top + room.Height / 2f + (float)((corners.Max(c => c[1]) + corners.Min(c => c[1])) / 2 * scale));

			g.SmoothingMode = SmoothingMode.AntiAlias;
			g.Clear(Color.White);
			double floor = Math.Max(az.Lo, Math.Min(az.Hi, 0));
			// Grid lines on the floor (XY) and on the back walls (YZ at the lowest X, XZ at the highest Y).
			Chart3DGrid gx = ax.MajorGrid, gy = ay.MajorGrid, gz = az.MajorGrid;
			foreach (var mark in ax.Marks())
				GridLines(g, gx, Point(mark.Key, ay.Lo, az.Lo), Point(mark.Key, ay.Hi, az.Lo), Point(mark.Key, ay.Hi, az.Hi), gx.IsOnXYPlane, gx.IsOnXZPlane);
			foreach (var mark in ay.Marks())
				GridLines(g, gy, Point(ax.Hi, mark.Key, az.Lo), Point(ax.Lo, mark.Key, az.Lo), Point(ax.Lo, mark.Key, az.Hi), gy.IsOnXYPlane, gy.IsOnYZPlane);
			foreach (var mark in az.Marks())
				GridLines(g, gz, Point(ax.Lo, ay.Lo, mark.Key), Point(ax.Lo, ay.Hi, mark.Key), Point(ax.Hi, ay.Hi, mark.Key), gz.IsOnYZPlane, gz.IsOnXZPlane);

			// The data: faces of bars or cells of the surface, far ones first; points last.
			var faces = new List<Tuple<double, PointF[], Color>>();
			for (int c = 0; c < data.ColumnCount; c++)
				for (int r = 0; r < data.RowCount; r++)
				{
					if (group.Elevation.DropLines)
						g.DrawLine(Pens.Gray, Point(c, r, data[c, r]), Point(c, r, floor));
					if (bars)
						faces.AddRange(Box(c - .4, c + .4, r - .4, r + .4, floor, data[c, r], palette[r % palette.Length]));
					else if (group.ChartType == Chart3DTypeEnum.Surface && c > 0 && r > 0)
					{
						double[][] cell = { new double[] { c - 1, r - 1, data[c - 1, r - 1] }, new double[] { c, r - 1, data[c, r - 1] }, new double[] { c, r, data[c, r] }, new double[] { c - 1, r, data[c - 1, r] } };
						double f = (cell.Average(p => p[2]) - low) / (high - low);
						faces.Add(Face(cell, Color.FromArgb((int)(255 * f), 80, (int)(255 * (1 - f)))));
					}
				}
			foreach (var face in faces.OrderByDescending(f => f.Item1))
			{
				using (Brush fill = new SolidBrush(face.Item3))
					g.FillPolygon(fill, face.Item2);
				g.DrawPolygon(Pens.DimGray, face.Item2);
			}
			if (group.ChartType == Chart3DTypeEnum.Scatter)
				for (int c = 0; c < data.ColumnCount; c++)
					for (int r = 0; r < data.RowCount; r++)
						using (Brush fill = new SolidBrush(palette[r % palette.Length]))
						{
							PointF p = Point(c, r, data[c, r]);
							g.FillEllipse(fill, p.X - 4, p.Y - 4, 8, 8);
						}

			// Each axis runs along an edge of the floor (Z: up a corner): the one nearer the eye, or the far one where AnnoPosition is Far.
			Axis(g, ax, v => Point(v, ax.AnnoPosition == AnnoPositionEnum.Far ? ay.Hi : ay.Lo, az.Lo));
			Axis(g, ay, v => Point(ay.AnnoPosition == AnnoPositionEnum.Far ? ax.Lo : ax.Hi, v, az.Lo));
			Axis(g, az, v => Point(ax.Lo, az.AnnoPosition == AnnoPositionEnum.Far ? ay.Hi : ay.Lo, v));
		}

		/// <summary>A grid line from a over b to c: its first part where first, its second where second.</summary>
		static void GridLines(Graphics g, Chart3DGrid grid, PointF a, PointF b, PointF c, bool first, bool second)
		{
			using (Pen pen = new Pen(grid.Style.Color))
			{
				if (first) g.DrawLine(pen, a, b);
				if (second) g.DrawLine(pen, b, c);
			}
		}

		Tuple<double, PointF[], Color> Face(double[][] corners, Color color)
		{
			return Tuple.Create(corners.Average(p => View(p[0], p[1], p[2])[2]), corners.Select(p => Point(p[0], p[1], p[2])).ToArray(), color);
		}

		/// <summary>The six faces of a box, its top lightest and its sides darker.</summary>
		IEnumerable<Tuple<double, PointF[], Color>> Box(double x0, double x1, double y0, double y1, double z0, double z1, Color color)
		{
			double[][] c = (from z in new[] { z0, z1 } from y in new[] { y0, y1 } from x in new[] { x0, x1 } select new[] { x, y, z }).ToArray();
			Color side = Shade(color, .75), front = Shade(color, .6);
			yield return Face(new[] { c[0], c[1], c[3], c[2] }, side);
			yield return Face(new[] { c[0], c[1], c[5], c[4] }, front);
			yield return Face(new[] { c[2], c[3], c[7], c[6] }, front);
			yield return Face(new[] { c[0], c[2], c[6], c[4] }, side);
			yield return Face(new[] { c[1], c[3], c[7], c[5] }, side);
			yield return Face(new[] { c[4], c[5], c[7], c[6] }, color);
		}

		static Color Shade(Color c, double f) => Color.FromArgb((int)(c.R * f), (int)(c.G * f), (int)(c.B * f));

		/// <summary>The axis line where at(value) places its values, its marks set off from the cube, and its title beyond its end.</summary>
		void Axis(Graphics g, Chart3DAxis axis, Func<double, PointF> at)
		{
			PointF a = at(axis.Lo), b = at(axis.Hi);
			PointF middle = Point((ChartArea.AxisX.Lo + ChartArea.AxisX.Hi) / 2, (ChartArea.AxisY.Lo + ChartArea.AxisY.Hi) / 2, (ChartArea.AxisZ.Lo + ChartArea.AxisZ.Hi) / 2);
			float length = Distance(a, b);
			if (length < 1) return;     // seen end on, as Z from the top
			g.DrawLine(Pens.Black, a, b);
			// The marks lie off the line, on the side away from the cube's middle.
			float nx = (a.Y - b.Y) / length, ny = (b.X - a.X) / length;
			if (nx * (a.X + b.X - 2 * middle.X) + ny * (a.Y + b.Y - 2 * middle.Y) < 0) { nx = -nx; ny = -ny; }
			foreach (var mark in axis.Marks())
				Label(g, mark.Value, at(mark.Key), nx, ny, axis.AnnoRotated);
			if (axis.Text != "")
				Label(g, axis.Text, b, (b.X - a.X) / length, (b.Y - a.Y) / length, false);
		}

		static float Distance(PointF a, PointF b) => (float)Math.Sqrt((a.X - b.X) * (a.X - b.X) + (a.Y - b.Y) * (a.Y - b.Y));

		/// <summary>A text set off from p in the direction (dx, dy): upright, or turned to run that way.</summary>
		void Label(Graphics g, string text, PointF p, float dx, float dy, bool rotated)
		{
			SizeF size = g.MeasureString(text, font);
			GraphicsState state = g.Save();
			if (rotated)
			{
				g.TranslateTransform(p.X + dx * 4, p.Y + dy * 4);
				g.RotateTransform((float)(Math.Atan(dy / dx) * 180 / Math.PI));
				g.DrawString(text, font, Brushes.Black, dx < 0 ? -size.Width : 0, -size.Height / 2);
			}
			else
				g.DrawString(text, font, Brushes.Black, p.X + dx * (4 + size.Width / 2) - size.Width / 2, p.Y + dy * (4 + size.Height / 2) - size.Height / 2);
			g.Restore(state);
		}
	}
}
