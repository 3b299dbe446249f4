/*
 * Parses and formats four-sided values, lengths in Widths and colors in C1DColors, using a comma
 * shorthand. One value sets all sides; two set top and bottom, then right and left; three set top,
 * then right and left, then bottom; four set top, right, bottom and left in clockwise order. Each
 * class's implicit string operator writes back the shortest of these forms. Its nested
 * TypeConverter sends TypeDescriptor string conversions through the string constructor and that
 * operator. XmlMisc supplies the delimiter characters.
 */
namespace C1.C1PrintDocument.DocEngine.Src {
	using System;
	using System.ComponentModel;
	using System.Drawing;
	using C1.C1PrintDocument.Util; 

	#region XmlMisc

	[EditorBrowsable(EditorBrowsableState.Advanced)]
	public class XmlMisc {
		/// <summary>
		/// Only the comma is used by code in this document, through PositionalDelimChars, to split
		/// the shorthand strings below.
		/// </summary>
		public const char PositionalDelimChar = ',';
		public const string PositionalDelimStr = ",";
		public const char NamedDelimChar = ';';
		public const char KeyNameDelimChar = ':';

		/// <summary>
		/// The array forms exist because String.Split takes a char array; NamedKeyDelimChars splits
		/// on either ';' or ':' in one pass.
		/// </summary>
		public static readonly char[] PositionalDelimChars = 
            { PositionalDelimChar };
		public static readonly char[] NamedKeyDelimChars = 
			{ NamedDelimChar, KeyNameDelimChar };
        public static readonly char[] NamedDelimChars = { NamedDelimChar };
        public static readonly char[] KeyNameDelimChars = { KeyNameDelimChar };
	}
	#endregion XmlMisc

	#region Widths
	// Following a pattern that I encountered in Beta2 of the Framework SDK, I'm
	// using two classes to reprsesent widths: the struct with actual widths: Widths,
	// and the type converter class: WidthsConverter.  By itself, this seems overkill.
	// However, it works nicely, because TypeDescriptor.GetConverter uses an attribute
	// to determine which converter class to return for the object.  This way the
	// exact same semantics used by TypeConverter can be used with Widths objects.

    [TypeConverter(typeof(Widths.TypeConverter))]
	[EditorBrowsable(EditorBrowsableState.Advanced)]
	public class Widths {
		/// <summary>
		/// An empty shorthand string and the parameterless constructor both leave all four sides at
		/// their field defaults.
		/// </summary>
		private LengthInUnits _top;
		private LengthInUnits _right;
		private LengthInUnits _bottom;
		private LengthInUnits _left;

        /// <summary>
        /// Named by the TypeConverter attribute on Widths, this converter hands both directions to
        /// the string constructor and the implicit string operator, so the text form is the
        /// shorthand.
        /// </summary>
        public class TypeConverter : TypeConverterBase {
            protected override object ObjFromString(string str) {
                return new Widths(str);
            }
            protected override string StringFromObj(object o) {
                // The cast yields a Widths, which the return statement turns into a string through
                // the implicit operator below.
                return (Widths)o;
            }
        }

        public Widths() {}
		/// <summary>
		/// Arguments follow the same clockwise order, top, right, bottom, left, that the shorthand
		/// uses.
		/// </summary>
		public Widths(LengthInUnits top, LengthInUnits right, LengthInUnits bottom, LengthInUnits left) {
			_top = top;
			_right = right;
			_bottom = bottom;
			_left = left;
		}

        // create from one, two, three, or four comma-separated values
		public Widths(String str) {
            // An empty string keeps the defaults; a null string throws when Length is read.
            if (str.Length == 0) return;
            // Pieces are not trimmed, so each one, spaces included, goes as it is to the
            // LengthInUnits string conversion.
            String[] args = str.Split(XmlMisc.PositionalDelimChars);
            switch (args.Length) {
            case 1:_top = (LengthInUnits)args[0];
                _right = (LengthInUnits)args[0];
                _bottom = (LengthInUnits)args[0];
                _left = (LengthInUnits)args[0];
                break;

            // "1,2" gives top 1, right 2, bottom 1, left 2.
            case 2: _top = (LengthInUnits)args[0];
                _right = (LengthInUnits)args[1];
                _bottom = (LengthInUnits)args[0];
                _left = (LengthInUnits)args[1];
                break;

            // With three values the middle one serves both right and left, so "1,2,3" gives 1, 2,
            // 3, 2.
            case 3: _top = (LengthInUnits)args[0];
                _right = (LengthInUnits)args[1];
                _bottom = (LengthInUnits)args[2];
                _left = (LengthInUnits)args[1];
                break;

            case 4: _top = (LengthInUnits)args[0];
                _right = (LengthInUnits)args[1];
                _bottom = (LengthInUnits)args[2];
                _left = (LengthInUnits)args[3];
                break;

            // Five or more values, for example "1,2,3,4,5", are rejected.
            default:
                throw new ArgumentOutOfRangeException();
            }
        }

        /// <summary>
        /// Picks the shortest shorthand that covers the sides, comparing them with
        /// LengthInUnits.Equals. For example, top 1, right 2, bottom 1, left 2 gives "1,2".
        /// </summary>
        public static implicit operator string(Widths widths) {
            if (widths.Left.Equals(widths.Right)) {
                if (widths.Top.Equals(widths.Bottom)) {
                    // When all four sides are equal the result is a single value, which relies on
                    // LengthInUnits converting to string implicitly.
                    if (widths.Left.Equals(widths.Top)) return widths.Left;
                    else return widths.Top + "," + widths.Left;
                }
                else {
                    return widths.Top + "," + widths.Right + "," + widths.Bottom;
                }
            }
            else {
                // Left differs from right, so only the full four-value form can express the sides,
                // whatever top and bottom are.
                return widths.Top + "," + widths.Right + "," + widths.Bottom + "," +
                    widths.Left;
            }
        }
        /// <summary>
        /// Lets a shorthand string be assigned directly wherever a Widths is expected.
        /// </summary>
        public static implicit operator Widths(string str) {
            return new Widths(str);
        }

		public LengthInUnits Top {
			get { return _top; }
			set { _top = value; }
		}
		
		public LengthInUnits Right {
			get { return _right; }
			set { _right = value; }
		}

		public LengthInUnits Bottom {
			get { return _bottom; }
			set { _bottom = value; }
		}

		public LengthInUnits Left {
			get { return _left; }
			set { _left = value; }
		}

	}
	#endregion Widths

	#region C1DColors

	// There are four colors here, because we want to be able to specify four-sided borders.

    [TypeConverter(typeof(C1DColors.TypeConverter))]
	[EditorBrowsable(EditorBrowsableState.Advanced)]
	public class C1DColors {
		/// <summary>
		/// Unlike Widths, the sides here start as black, which an empty string or the parameterless
		/// constructor keeps.
		/// </summary>
		private Color _top = Color.Black;
		private Color _right = Color.Black;
		private Color _bottom = Color.Black;
		private Color _left = Color.Black;

        /// <summary>
        /// Uses the same converter scheme as Widths.TypeConverter, with each side read and written
        /// as a color name.
        /// </summary>
        public class TypeConverter : C1.C1PrintDocument.Util.TypeConverterBase {
            protected override object ObjFromString(string str) {
                return new C1DColors(str);
            }
            protected override string StringFromObj(object o) {
                return (C1DColors)o;
            }
        }

		public C1DColors() {}
		public C1DColors(Color top, Color right, Color bottom, Color left) {
			_top = top;
			_right = right;
			_bottom = bottom;
			_left = left;
		}

        // create from one, two, three, or four comma-separated values
		public C1DColors(String str) {
            if (str.Length == 0) return;
            String[] args = str.Split(XmlMisc.PositionalDelimChars);
            switch (args.Length) {
            // Each piece goes to Color.FromName, so sides are given as color names such as "Red".
            case 1:_top = Color.FromName(args[0]);
                _right = Color.FromName(args[0]);
                _bottom = Color.FromName(args[0]);
                _left = Color.FromName(args[0]);
                break;

            // Uses the same side mapping as Widths, so "Red,Blue" gives red top and bottom and
            // blue right and left.
            case 2: _top = Color.FromName(args[0]);
                _right = Color.FromName(args[1]);
                _bottom = Color.FromName(args[0]);
                _left = Color.FromName(args[1]);
                break;

            case 3: _top = Color.FromName(args[0]);
                _right = Color.FromName(args[1]);
                _bottom = Color.FromName(args[2]);
                _left = Color.FromName(args[1]);
                break;

            case 4: _top = Color.FromName(args[0]);
                _right = Color.FromName(args[1]);
                _bottom = Color.FromName(args[2]);
                _left = Color.FromName(args[3]);
                break;

            // More than four values are rejected.
            default:
                throw new ArgumentOutOfRangeException();
            }
        }

        public static implicit operator C1DColors(string str) {
            return new C1DColors(str);
        }

        /// <summary>
        /// A single Color fills all four sides.
        /// </summary>
        public static implicit operator C1DColors(Color color) {
            return new C1DColors(color, color, color, color);
        }

        /// <summary>
        /// Makes the same shortest-form choice as the Widths operator, but compares with Color's ==
        /// operator and writes each side's Name.
        /// </summary>
        public static implicit operator string(C1DColors colors) {
            if (colors.Left == colors.Right) {
                if (colors.Top == colors.Bottom) {
                    if (colors.Left == colors.Top) return colors.Left.Name;
                    else return colors.Top.Name + "," + colors.Left.Name;
                }
                else {
                    return colors.Top.Name + "," + colors.Right.Name + "," +
                        colors.Bottom.Name;
                }
            }
            else {
                return colors.Top.Name + "," + colors.Right.Name + "," +
                    colors.Bottom.Name + "," + colors.Left.Name;
            }
        }

		public Color Top {
			get { return _top; }
			set { _top = value; }
		}
		
		public Color Right {
			get { return _right; }
			set { _right = value; }
		}

		public Color Bottom {
			get { return _bottom; }
			set { _bottom = value; }
		}

		public Color Left {
			get { return _left; }
			set { _left = value; }
		}

        /// <summary>
        /// Two objects are equal when all four sides compare equal with Color's ==; null or any
        /// object that is not a C1DColors is unequal.
        /// </summary>
        public override bool Equals(Object o) {
            C1DColors c = o as C1DColors;
            if (c == null) return false;
            return (c.Left == this.Left && c.Top == this.Top &&
                c.Right == this.Right && c.Bottom == this.Bottom);
        }

        /// <summary>
        /// Combines the same four sides that Equals compares, so equal objects get equal hashes.
        /// </summary>
        public override int GetHashCode() {
            return _top.GetHashCode() ^ _right.GetHashCode() ^
                _bottom.GetHashCode() ^ _left.GetHashCode();
        }
        
    }
	#endregion C1DColors
}
