/*
 * Plots the same quarterly category sales as the bar chart page, but as a 3D scatter in the page's
 * chart. Page_Load reads the XML, fills the grid with quarters on X and categories on Y, and
 * formats the axes. The public DropLines method changes one setting on the first chart group. It
 * leaves the data and axis setup intact.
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
using System.ComponentModel;
using C1.Web.C1WebChart3D;
using C1.Win.C1Chart3D;

[C1Description("Scatter plots consist of one or more series of individual points, with optional drop lines between the plotted points and the origin.")]
public partial class WebForms_C1WebChart3D_ScatterCharts : C1WebPage
{
    #region Event handlers

    protected void Page_Load(object sender, EventArgs e)
    {
        DataSet ds = new DataSet();
        ds.ReadXml(Page.MapPath("~/App_Data/CategorySalesByQuarter.xml"));
        // Only the first table of the inferred DataSet is read. Column 0 supplies the category
        // label and columns 1 to 4 supply the four quarter values.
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
        // The trailing comma scales values by 1,000 under .NET numeric formatting, so 8,600 is
        // shown as 9. This is why the axis text says $1,000's.
        axisz.AnnoFormatString = "#,";
        axisz.Text = "$1,000's";
        axisz.UnitMajor = axisz.UnitMinor;
        axisz.MajorGrid.IsOnXZPlane = true;
        axisz.MajorGrid.IsOnYZPlane = true;
        axisz.MajorGrid.Style.Color = Color.LightGray;
    }
    #endregion

    #region Public methods

    /// <summary>
    /// Turns on drop lines for the elevation of group 0. Each point then gets a line toward the
    /// origin. Nothing else is touched.
    /// </summary>
    [DisplayName("Drop Lines")]
    public void DropLines() {
        C1WebChart3D1.ChartGroups.Group0.Elevation.DropLines = true;
    }
    #endregion
}
