// Stand-in for the vendor's 3D web chart: a 3D chart (C1.Win.C1Chart3D) shown as a PNG picture in the page.
using System;
using System.Drawing;
using System.Drawing.Imaging;
using System.IO;
using System.Web.UI;
using System.Web.UI.WebControls;
using C1.Win.C1Chart3D;

namespace C1.Web.C1WebChart3D
{
    /// <summary>
    /// The chart's settings are made in code or in the markup (e.g. ChartGroups-Group0-ChartType="Bar");
    /// it is drawn when the page renders, at the control's Width and Height in pixels.
    /// </summary>
    public class C1WebChart3D : WebControl
    {
        readonly C1Chart3D chart = new C1Chart3D();

        public C1WebChart3D() : base(HtmlTextWriterTag.Img)
        {
        }

        public Chart3DGroups ChartGroups => chart.ChartGroups;
        public Chart3DArea ChartArea => chart.ChartArea;

        protected override void AddAttributesToRender(HtmlTextWriter writer)
        {
            base.AddAttributesToRender(writer);
            Size size = new Size(Width.IsEmpty ? 400 : (int)Width.Value, Height.IsEmpty ? 300 : (int)Height.Value);
            using (System.Drawing.Image image = chart.GetImage(size))
            using (MemoryStream png = new MemoryStream())
            {
                image.Save(png, ImageFormat.Png);
                writer.AddAttribute(HtmlTextWriterAttribute.Src, "data:image/png;base64," + Convert.ToBase64String(png.ToArray()));
            }
            writer.AddAttribute(HtmlTextWriterAttribute.Alt, "chart");
        }
    }
}
