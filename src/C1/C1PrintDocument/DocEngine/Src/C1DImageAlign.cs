/*
 * Holds how an image is placed in a region (alignment on each axis, zoom, aspect, fit and tiling)
 * and converts those settings to and from a compact "key:value;key:value" text. The string
 * operator writes all five keys, the string-parsing operator reads that form back starting from
 * the field defaults, and the nested TypeConverter routes its conversions through these two
 * operators. Equals and GetHashCode cover the same seven fields.
 */
using System;
using System.ComponentModel;
using System.Globalization;

using C1.C1PrintDocument.DocEngine.Render;
using C1.C1PrintDocument.Util;

namespace C1.C1PrintDocument.DocEngine.Src
{
	/// <summary>
	/// Encapsulates an AlignHorz and AlignVert property.
	/// </summary>
	[EditorBrowsable(EditorBrowsableState.Advanced)]
	[TypeConverter(typeof(C1DImageAlign.TypeConverter))]
	public sealed class C1DImageAlign
	{
		/// <summary>
		/// Horizontal alignment of image in region.
		/// </summary>
		public Names.ImageAlignment	AlignHorz
		{
			get { return _alignHorz; }
			set { _alignHorz = value; }
		}

		/// <summary>
		/// Vertical alignment of image in region.
		/// </summary>
		public Names.ImageAlignment	AlignVert
		{
			get { return _alignVert; }
			set { _alignVert = value; }
		}

		/// <summary>
		/// Both horizontal and vertical alignment of image in region.
		/// </summary>
		public Names.ImageAlignment	Align
		{
			// Write-only: it sets both axes at once, so read AlignHorz and AlignVert separately.
			set { _alignHorz = _alignVert = value; }
		}

		/// <summary>
		/// Scaling factor.
		/// </summary>
		public float				Zoom
		{
			get { return _zoom; }
			set { _zoom = value; }
		}

		/// <summary>
		/// Aspect ratio setting used during scaling.
		/// </summary>
		public float				Aspect
		{
			get { return _aspect; }
			set { _aspect = value; }
		}

		/// <summary>
		/// Enlarges image as much as possible while preserving ratio?
		/// </summary>
		public bool					Fit
		{
			get { return _fit; }
			set { _fit = value; }
		}

		/// <summary>
		/// Does image get repeated horizontally?
		/// </summary>
		public bool					TileHorz
		{
			get { return _tileHorz; }
			set { _tileHorz = value; }
		}

		/// <summary>
		/// Does image get repeatd vertically?
		/// </summary>
		public bool					TileVert
		{
			get { return _tileVert; }
			set { _tileVert = value; }
		}

		/// <summary>
		/// Does image get repeated horizontally and vertically?
		/// </summary>
		public bool					Tile
		{
			// Write-only like Align; it sets both tiling flags together.
			set { _tileHorz = _tileVert = value; }
		}

		/// <summary>
		/// Two instances are equal when all seven stored settings match; a null or
		/// non-C1DImageAlign argument gives false.
		/// </summary>
		public override bool Equals(object o)
		{
			C1DImageAlign other = o as C1DImageAlign;
			if (other == null)
				return false;

			return other.AlignHorz == AlignHorz && other.AlignVert == AlignVert &&
				other.Zoom == Zoom && other.Aspect == Aspect && other.Fit == Fit &&
				other.TileHorz == TileHorz && other.TileVert == TileVert;
		}

		public override int GetHashCode()
		{
			// XOR over the same seven fields Equals compares, so equal instances always hash
			// alike.
			return	_alignHorz.GetHashCode() ^
					_alignVert.GetHashCode() ^
					 _zoom.GetHashCode() ^
					 _aspect.GetHashCode() ^
					 _fit.GetHashCode() ^
					 _tileHorz.GetHashCode() ^
					 _tileVert.GetHashCode();
		}

		/// <summary>
		/// For internal use only.
		/// </summary>
		public static readonly C1DImageAlign	DefaultImageAlign = new C1DImageAlign();

		/// <summary>
		/// Defaults: horizontal alignment takes the enum's zero value, vertical starts at top, zoom
		/// at 100, aspect at 0, and fit and both tiling flags are false; parsing starts from these.
		/// </summary>
		private Names.ImageAlignment			_alignHorz;
		private Names.ImageAlignment			_alignVert = Names.ImageAlignment.top;
		private float							_zoom = 100.0F;
		private float							_aspect;
		private bool							_fit;
		private bool							_tileHorz;
		private bool							_tileVert;

		/// <summary>
		/// Splitting on both ';' and ':' turns keys and values into one alternating list.
		/// </summary>
		private static char[]					s_delims = new char[] {';', ':'};
		/// <summary>
		/// Separates the horizontal and vertical halves of a two-part align or tile value.
		/// </summary>
		private static char[]					s_comma = new char[] {','};

		public class TypeConverter : TypeConverterBase
		{
			protected override object ObjFromString(string str)
			{
				return (C1DImageAlign) str;
			}
			protected override string StringFromObj(object o)
			{
				return (string) (C1DImageAlign) o;
			}
		}

		/// <summary>
		/// Each part becomes the pending key when none is pending, otherwise the value for that
		/// key. Unknown keys are skipped, an empty value ends parsing, and any parse exception is
		/// swallowed, so the result keeps what was set before the failure plus defaults. Traced:
		/// "align:top;zoom:50;tile:true,false" splits into align, top, zoom, 50, tile,
		/// "true,false", giving top on both axes, Zoom 50, TileHorz true and TileVert false.
		/// </summary>
		public static explicit operator C1DImageAlign(string str)
		{
			C1DImageAlign		ia = new C1DImageAlign();

			try
			{
				string[]			parts = str.Split(s_delims);
				string				prev = string.Empty;

				foreach (string p in parts)
				{
					if (prev.Length == 0)
					{
						prev = p;
						continue;
					}

					if (p.Length == 0)
						return ia;

					string		x = prev;

					prev = string.Empty;

					if (x == "align")
					{
						string[] q = p.Split(s_comma);

						// One value applies to both axes, two give horizontal then vertical, and
						// three or more leave alignment unchanged.
						if (q.Length == 1)
						{
							ia.AlignHorz = ia.AlignVert = (Names.ImageAlignment) Enum.Parse(typeof(Names.ImageAlignment), q[0]);
						}
						else if (q.Length == 2)
						{
							ia.AlignHorz = (Names.ImageAlignment) Enum.Parse(typeof(Names.ImageAlignment), q[0]);
							ia.AlignVert = (Names.ImageAlignment) Enum.Parse(typeof(Names.ImageAlignment), q[1]);
						}
					}
					else if (x == "zoom")
						ia.Zoom = float.Parse(p, System.Globalization.CultureInfo.InvariantCulture);
					else if (x == "aspect")
						ia.Aspect = float.Parse(p, System.Globalization.CultureInfo.InvariantCulture);
					else if (x == "fit")
						ia.Fit = bool.Parse(p);
					else if (x == "tile")
					{
						string[] q = p.Split(s_comma);

						if (q.Length == 1)
						{
							ia.TileHorz = ia.TileVert = bool.Parse(q[0]);
						}
						else if (q.Length == 2)
						{
							ia.TileHorz = bool.Parse(q[0]);
							ia.TileVert = bool.Parse(q[1]);
						}
					}
				}
			}
			catch (Exception)
			{
			}

			return ia;
		}

		/// <summary>
		/// Writes every key the parser reads; align and tile collapse to one value when both axes
		/// agree, and numbers use invariant culture so "zoom:50.5" reads back the same under any
		/// locale.
		/// </summary>
		public static explicit operator string(C1DImageAlign ia)
		{
			return "align:" + (ia.AlignHorz == ia.AlignVert ?
					  ia.AlignHorz.ToString() : ia.AlignHorz.ToString() + "," + ia.AlignVert.ToString()) +
				   ";zoom:" + ia.Zoom.ToString(System.Globalization.CultureInfo.InvariantCulture) +
				   ";aspect:" + ia.Aspect.ToString(System.Globalization.CultureInfo.InvariantCulture) +
				   ";fit:" + ia.Fit.ToString(System.Globalization.CultureInfo.InvariantCulture) +
				   ";tile:" + (ia.TileHorz == ia.TileVert ? ia.TileHorz.ToString(System.Globalization.CultureInfo.InvariantCulture) :
					ia.TileHorz.ToString(System.Globalization.CultureInfo.InvariantCulture) + "," +
					ia.TileVert.ToString(System.Globalization.CultureInfo.InvariantCulture));
		}
	}
}
