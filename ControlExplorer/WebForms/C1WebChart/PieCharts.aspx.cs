/*
 * Binds total sales per category to a pie chart in which each series is one slice, then labels
 * every slice with its first value as currency. Variant methods set 3D and doughnut mode on the
 * first chart group through ConfigureChart. ImageLabels also hides the value labels, adds picture
 * labels for two series and pulls their slices outward with ExplodeSlice. Labels and offsets are
 * tied to series by index, so they depend on the series order that data binding produces.
 */
using System;
using System.Linq;
using System.Web;
using System.Web.UI;
using System.Web.UI.WebControls;
using System.Data;
using System.Drawing;
using System.ComponentModel;
using C1.Web.C1WebChart;
using C1.Win.C1Chart;

[C1Description("Pie charts draw each series as a slice in a pie. The number of pies is the number of points in the data. Each pie displays the nth data point in each series. A slice of a pie chart can be emphasized by exploding it, which extrudes the slice from the rest of the pie.")]
public partial class WebForms_C1WebChart_PieCharts : C1WebPage
{
    protected C1.Web.C1WebChart.C1WebChart C1WebChart1;

    protected void Page_Load(object sender, EventArgs e)
    {
        // load the chart's data
        DataSet ds = new DataSet();
        ds.ReadXml(Page.MapPath("~/App_Data/TotalSalesByCategory.xml"));
        C1WebChart1.DataSource = ds.Tables[0];
        // AnnotateSlices reads the bound series values, so it must run after DataBind.
        C1WebChart1.DataBind();

        // annotate the slices with values
        AnnotateSlices(C1WebChart1);
    }


    // explode a slice
    void ExplodeSlice(C1WebChart chart, int series, int offset, bool exclusive)
    {
        // get group
        ChartGroup group = chart.ChartGroups.Group0;

        // translate pie/doughnut index to series index
        ChartDataSeriesCollection seriesList = group.ChartData.SeriesList;
        // With exclusive set, every series gets an offset: the target gets the given value and all
        // others get 0. Without it, only the target changes and the loop stops there. For example,
        // series 3 with offset 10, non-exclusive, sets only seriesList[3].Offset to 10. An index
        // past the end changes nothing, unless exclusive is set, which then zeroes all offsets.
        for (int i = 0; i < seriesList.Count; i++)
        {
            if (exclusive) // zero other slices
            {
                seriesList[i].Offset = (i == series) ? offset : 0;
            }
            else if (i == series) // keep others
            {
                seriesList[i].Offset = offset;
                break;
            }
        }
    }

    // annotate slices
    void AnnotateSlices(C1WebChart chart)
    {
        // set default label styles
        C1.Win.C1Chart.Style style = chart.ChartLabels.DefaultLabelStyle;
        style.BackColor = SystemColors.Info;
        style.Opaque = true;
        style.Border.BorderStyle = BorderStyleEnum.Solid;

        // get chart series
        ChartDataSeriesCollection seriesList = chart.ChartGroups[0].ChartData.SeriesList;
        for (int i = 0; i < seriesList.Count; i++)
        {
            // create a new label
            C1.Win.C1Chart.Label label = chart.ChartLabels.LabelsCollection.AddNewLabel();
            // Only point 0 of each series is shown. C0 formats as currency with no decimals in the
            // current culture, so 1234.5 becomes 1,235 with that culture's currency symbol.
            label.Text = string.Format("{0:C0}", seriesList[i].Y[0]);
            label.Compass = LabelCompassEnum.East;
            label.Offset = 20;
            label.Connected = true;
            label.Visible = true;
            label.AttachMethod = AttachMethodEnum.DataIndex;
            AttachMethodData amd = label.AttachMethodData;
            amd.GroupIndex = 0;
            amd.SeriesIndex = i;
            amd.PointIndex = 0;
        }
    }

    void ConfigureChart(bool threed, bool doughnut)
    {
        ChartGroup group = C1WebChart1.ChartGroups.Group0;
        group.Use3D = threed;
        // An inner radius of 0 draws a full pie, while 30 cuts out the centre to make a doughnut.
        // Both settings are written on every call, so each variant replaces the previous one.
        group.Pie.InnerRadius = doughnut ? 30 : 0;
    }

    [DisplayName("Doughnut")]
    public void Donut()
    {
        ConfigureChart(false, true);
    }

    [DisplayName("3D")]
    public void Threed()
    {
        ConfigureChart(true, false);
    }

    [DisplayName("3D Doughnut")]
    public void ThreedDonut()
    {
        ConfigureChart(true, true);
    }

    [DisplayName("Image Labels")]
    public void ImageLabels()
    {
        // configure display
        ConfigureChart(true, false);

        // get labels
        LabelsCollection labels = C1WebChart1.ChartLabels.LabelsCollection;

        // hide existing labels
        for (int i = 0; i < labels.Count; i++)
        {
            // Only labels that exist before this method adds its own are hidden, which here are
            // the value labels from AnnotateSlices.
            labels[i].Visible = false;
        }

        // load image labels for the first and fourth categories
        string[] knownLabels = new string[] { "Beverages", "Condiments", "Confections", "Dairy", "Grains", "Meat", "Produce", "Seafood" };
        // i takes only the values 0 and 3, so two image labels are added, for series 0 and 3.
        for (int i = 0; i <= 3; i += 3)
        {
            // create a new label
            C1.Win.C1Chart.Label label = labels.AddNewLabel();

            // get image filename
            string name = string.Format("~/images/{0}.gif", knownLabels[i]);

            // translate file name into an Image object
            System.Drawing.Image image = System.Drawing.Image.FromFile(Page.MapPath(name));

            // make it small
            label.Image = image.GetThumbnailImage(
                image.Width / 2, image.Height / 2, null, IntPtr.Zero);
            // The thumbnail is a separate image at half size, using integer division so 65 by 40
            // becomes 32 by 20. The full-size original can therefore be released.
            image.Dispose();

            // configure style
            label.Style.BackColor = Color.Transparent;
            label.Style.Border.BorderStyle = BorderStyleEnum.Empty;
            label.Style.GradientStyle = GradientStyleEnum.None;
            label.Style.ImageAlignment = AlignImageEnum.Top;

            // configure attachment behavior
            label.Size = label.Image.Size + new System.Drawing.Size(0, 20);
            // The label was sized to the thumbnail plus 20 pixels of height, leaving room for the
            // text under the top-aligned image.
            label.Compass = LabelCompassEnum.East;
            label.Offset = 30;
            label.Connected = false;
            label.Visible = true;
            label.AttachMethod = AttachMethodEnum.DataIndex;
            // If AnnotateSlices added the first labels in series order, labels[i] is the hidden
            // value label for series i, so the image label repeats that value.
            label.Text = labels[i].Text;
            AttachMethodData amd = label.AttachMethodData;
            amd.GroupIndex = 0;
            amd.SeriesIndex = i;
            amd.PointIndex = 0;

            // explode slice
            ExplodeSlice(C1WebChart1, i, 10, false);
        }
    }
}
