/*
 * Reads category sales by quarter from an XML file in App_Data and loads it into the page's 3D
 * chart as a grid of bar heights, with quarters along the horizontal axis and categories along the
 * depth axis. Page_Load first fills the grid and then labels and formats the three axes.
 */
using System;
using C1;
using System.Drawing;
using System.Data;
using System.Web;
using System.Web.UI;
using System.Web.UI.WebControls;
using System.Web.UI.HtmlControls;
using System.Web.Profile;
using C1.Web.C1WebChart3D;
using C1.Win.C1Chart3D;

[C1Description("3D bar charts display each data point as a single bar drawn from the Z-value to the origin. Spacing between adjacent bars is honored when using either grid or irregular grid data layout.")]
public partial class WebForms_C1WebChart3D_BarCharts : C1WebPage
{
    #region Event handlers

    protected void Page_Load(object sender, EventArgs e)
    {
        DataSet ds = new DataSet();
        // The schema is inferred from the XML, and the loop below expects the first table to hold
        // a label in column 0 and four numeric quarter values in columns 1 to 4.
        ds.ReadXml(Page.MapPath("~/App_Data/CategorySalesByQuarter.xml"));
        DataRowCollection drc = ds.Tables[0].Rows;

        // configure the chart data...
        Chart3DDataSetGrid gdata = C1WebChart3D1.ChartGroups.Group0.ChartData.SetGrid;
        Chart3DAxis axisx = C1WebChart3D1.ChartArea.AxisX;
        Chart3DAxis axisy = C1WebChart3D1.ChartArea.AxisY;
        Chart3DAxis axisz = C1WebChart3D1.ChartArea.AxisZ;
        
        // configure the chart data...
        gdata.RowCount = drc.Count;
        gdata.ColumnCount = 4;
        for (int c = 0; c < drc.Count; c++) {
          DataRow dri = drc[c];
          gdata[0, c] = Convert.ToDouble(dri[1]);
          gdata[1, c] = Convert.ToDouble(dri[2]);
          gdata[2, c] = Convert.ToDouble(dri[3]);
          gdata[3, c] = Convert.ToDouble(dri[4]);
          axisy.ValueLabels.Add(c, dri[0].ToString());
        }

        axisx.ValueLabels.Add(0, "Q1");
        axisx.ValueLabels.Add(1, "Q2");
        axisx.ValueLabels.Add(2, "Q3");
        axisx.ValueLabels.Add(3, "Q4");

        // format the horizontal axis...
        axisx.AnnoMethod = AnnotationMethodEnum.ValueLabels;
        axisx.MajorGrid.IsOnXYPlane = true;
        axisx.MajorGrid.IsOnXZPlane = true;
        axisx.MajorGrid.Style.Color = Color.LightGray;

        // format the depth axis...
        axisy.AnnoMethod = AnnotationMethodEnum.ValueLabels;
        axisy.AnnoRotated = true;
        axisy.AnnoPosition = AnnoPositionEnum.Near;
        axisy.MajorGrid.IsOnXYPlane = true;
        axisy.MajorGrid.IsOnYZPlane = true;
        axisy.MajorGrid.Style.Color = Color.LightGray;

        // format the vertical axis...
        axisz.AnnoFormat = FormatEnum.Numeric;
        // A trailing comma in a .NET numeric format divides by 1,000, so 12,345 shows as 12, which
        // is why the title reads in thousands.
        axisz.AnnoFormatString = "#,";
        axisz.Text = "$1,000's";
        // Major ticks and grid lines are placed at the minor spacing.
        axisz.UnitMajor = axisz.UnitMinor;
        axisz.MajorGrid.IsOnXZPlane = true;
        axisz.MajorGrid.IsOnYZPlane = true;
        axisz.MajorGrid.Style.Color = Color.LightGray;
    }
    #endregion
}
