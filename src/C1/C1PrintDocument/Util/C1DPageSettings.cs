/*
 * Wraps a PageSettings and carries a nested type converter that turns it into a single string and
 * back. StringFromObj writes semicolon-separated key:value pairs for color, landscape, margins and
 * papersize. ObjFromString splits that text and fills a fresh PageSettings, or returns null if it
 * cannot read it.
 */
using System;
using System.Drawing;
using System.Drawing.Printing;

namespace C1.C1PrintDocument.Util
{
    [System.ComponentModel.TypeConverter(typeof(C1DPageSettings.TypeConverter))]
    [System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)]
    public sealed class C1DPageSettings
    {
        /// <summary>
        /// Leaves PageSettings null; converting such an instance to a string lands in the catch and
        /// yields null.
        /// </summary>
        public C1DPageSettings()
        {
        }

        public C1DPageSettings(PageSettings ps)
        {
            _pageSettings = ps;
        }

        PageSettings _pageSettings;
        public PageSettings PageSettings
        {
            get { return _pageSettings; }
        }
        public class TypeConverter : TypeConverterBase
        {
            public TypeConverter()
            {
            }
            /// <summary>
            /// Both ';' and ':' split, so the text becomes one flat list that alternates key and
            /// value.
            /// </summary>
            static char[] s_delims = new char[]{';',':'};
            static char[] s_comma = new char[]{','};

            protected override object ObjFromString(string str)
            {
                PageSettings res;
                try
                {
                    res = new PageSettings();
                    string[] toks = str.Split(s_delims);
                    // Empty means the next token is a key; it resets after each value. Example:
                    // "color:True;landscape:False" sets color from True and landscape from False,
                    // and a trailing key with no value is ignored.
                    string valWhat="";
                    foreach (string s in toks)
                    {
                        if (valWhat.Length == 0) valWhat = s;
                        else
                        {
                            // An empty value, as in "color::True", makes the whole parse return
                            // null instead of a partial result.
                            if (s.Length == 0)
                                return null;
                            string x = valWhat;
                            valWhat = "";
                            // Keys match case-sensitively and unknown keys are dropped; an
                            // unreadable bool throws into the outer catch and nulls the whole
                            // result.
                            if (x == "color")
                                res.Color = bool.Parse(s);
                            else if (x == "landscape")
                                res.Landscape = bool.Parse(s);
                            else if (x == "margins")
                            {
                                // Margins: Left,Top,Right,Bottom
                                string[] l = s.Split(s_comma);
                                // All four numbers are parsed before any is assigned, so the
                                // margins change together or not at all; a wrong count keeps the
                                // default margins.
                                if (l.Length == 4)
                                {
                                    try
                                    {
                                        int left = int.Parse(l[0]);
                                        int top = int.Parse(l[1]);
                                        int right = int.Parse(l[2]);
                                        int bottom = int.Parse(l[3]);
                                        res.Margins.Left = left; res.Margins.Top = top;
                                        res.Margins.Right = right; res.Margins.Bottom = bottom;
                                    }

                                    catch (Exception)
                                    {
                                    }
                                }
                            }

                            else if (x == "papersize")
                            {
                                // Papersize, width, height, name
                                string[] l = s.Split(s_comma);
                                // The name is Base64, which contains no comma, colon or semicolon,
                                // so it cannot break either split.
                                if (l.Length == 3)
                                {
                                    try
                                    {
                                        int width = int.Parse(l[0]);
                                        int height = int.Parse(l[1]);
                                        System.Text.UnicodeEncoding un = new System.Text.UnicodeEncoding();
                                        string name = un.GetString(Convert.FromBase64String(l[2]));
                                        res.PaperSize = new PaperSize(name, width, height);
                                    }

                                    catch
                                    {
                                    }
                                }
                            }
                        }
                    }

                    return new C1DPageSettings(res);
                }
                catch
                {
                    return null;
                }
            }

            protected override string StringFromObj(object o)
            {
                try
                {
                    System.Text.UnicodeEncoding un = new System.Text.UnicodeEncoding();
                    
                    PageSettings ps = ((C1DPageSettings)o).PageSettings;
                    // Example output:
                    // color:True;landscape:False;margins:100,100,100,100;papersize:850,1100,<Base64
                    // name>. bool.ToString gives True/False, which bool.Parse reads back.
                    return "color:" + ps.Color.ToString() + ";landscape:" + ps.Landscape.ToString() +
                        ";margins:" + ps.Margins.Left.ToString() + "," + ps.Margins.Top.ToString() + "," +
                        ps.Margins.Right.ToString() + "," + ps.Margins.Bottom.ToString() + 
                        ";papersize:" + ps.PaperSize.Width.ToString() + "," + ps.PaperSize.Height.ToString() + ","
                        + Convert.ToBase64String(un.GetBytes(ps.PaperSize.PaperName));
                }
                catch
                {
                    return null;
                }
            }
        }
    }
}
