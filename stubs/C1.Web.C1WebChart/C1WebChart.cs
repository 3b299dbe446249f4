// Stand-in for the vendor's web chart: a chart (the ChartModel of C1.Win.C1Chart) bound to a table and shown as a PNG picture in the page.
using System;
using System.Collections.Generic;
using System.Data;
using System.Drawing;
using System.Drawing.Imaging;
using System.IO;
using System.Linq;
using System.Web.UI;
using System.Web.UI.WebControls;
using C1.Win.C1Chart;

namespace C1.Web.C1WebChart
{
    /// <summary>
    /// The chart's settings are made in code or in the markup (e.g. ChartGroups-Group0-ChartType="Area");
    /// it is drawn when the page renders, at the control's Width and Height in pixels.
    /// </summary>
    public class C1WebChart : WebControl
    {
        readonly ChartModel chart = new ChartModel();

        public C1WebChart() : base(HtmlTextWriterTag.Img)
        {
        }

        public ChartGroupsCollection ChartGroups => chart.ChartGroups;
        public Area ChartArea => chart.ChartArea;
        public Title Header => chart.Header;
        public Legend Legend => chart.Legend;
        public ChartLabels ChartLabels => chart.ChartLabels;
        /// <summary>The DataTable or DataView that DataBind charts.</summary>
        public object DataSource { get; set; }

        /// <summary>
        /// Charts the DataSource: its first column labels X, each other column is one series of the
        /// first group. A group of a Hi-Lo type takes one series of four columns (Y to Y3: high, low,
        /// open, close) and leaves the columns after them to the next group.
        /// </summary>
        public override void DataBind()
        {
            base.DataBind();
            DataTable table = DataSource as DataTable ?? ((DataView)DataSource).Table;
            Queue<string> columns = new Queue<string>(table.Columns.Cast<DataColumn>().Skip(1).Select(c => c.ColumnName));
            foreach (ChartGroup group in ChartGroups)
            {
                group.ChartData.SeriesList.Clear();
                bool hiLo = ChartModel.HiLo(group.ChartType);
                while (columns.Count > 0 && !(hiLo && group.ChartData.SeriesList.Count > 0))
                {
                    ChartDataSeries series = group.ChartData.SeriesList.AddNewSeries();
                    series.Label = columns.Peek();
                    series.X.DataField = table.Columns[0].ColumnName;
                    foreach (ChartDataArray values in hiLo ? new[] { series.Y, series.Y1, series.Y2, series.Y3 } : new[] { series.Y })
                        if (columns.Count > 0) values.DataField = columns.Dequeue();
                }
            }
            chart.DataSource = DataSource;
        }

        protected override void AddAttributesToRender(HtmlTextWriter writer)
        {
            base.AddAttributesToRender(writer);
            chart.Size = new Size(Width.IsEmpty ? 400 : (int)Width.Value, Height.IsEmpty ? 300 : (int)Height.Value);
            using (Bitmap image = new Bitmap(chart.Size.Width, chart.Size.Height))
            using (MemoryStream png = new MemoryStream())
            {
                using (Graphics g = Graphics.FromImage(image))
                    chart.Draw(g);
                image.Save(png, ImageFormat.Png);
                writer.AddAttribute(HtmlTextWriterAttribute.Src, "data:image/png;base64," + Convert.ToBase64String(png.ToArray()));
            }
            writer.AddAttribute(HtmlTextWriterAttribute.Alt, "chart");
        }
    }
}
