/*
 * Shows the quarterly category sales as a 3D surface in the page's chart. Page_Load reads the XML
 * into a grid, where each cell is a height keyed by quarter on X and by category on Y, and then
 * formats the axes. TopView switches the view to a flat projection from above. It also moves the X
 * and Y annotations to the far side, which overrides the Near position that Page_Load gives the Y
 * axis.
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

[C1Description("3D surface charts display the data as a shaded or meshed surface in a 3D view with a Z-axis. These charts honor rotation and perspective control.")]
public partial class WebForms_C1WebChart3D_SurfaceCharts : C1WebPage
{
    #region Event handlers

    protected void Page_Load(object sender, EventArgs e)
    {
        DataSet ds = new DataSet();
        ds.ReadXml(Page.MapPath("~/App_Data/CategorySalesByQuarter.xml"));
        // The code relies on the XML yielding at least one table whose rows carry a label and four
        // numeric columns. A missing table makes the index fail.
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
          // Each row adds one strip of four surface heights, from Q1 at index 0 to Q4 at index 3.
          // The category name goes on the Y axis at the same index c.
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
        // Under .NET numeric formatting, the trailing comma drops three digits, so 45,000 displays
        // as 45.
        axisz.AnnoFormatString = "#,";
        axisz.Text = "$1,000's";
        // Using the minor unit as the major unit gives denser major grid lines.
        axisz.UnitMajor = axisz.UnitMinor;
        axisz.MajorGrid.IsOnXZPlane = true;
        axisz.MajorGrid.IsOnYZPlane = true;
        axisz.MajorGrid.Style.Color = Color.LightGray;
    }
    #endregion

    #region Public methods

    /// <summary>
    /// In the flat top view, the annotations are moved to the Far side for both horizontal axes.
    /// The X grid, the Y grid and the data stay as Page_Load set them.
    /// </summary>
    [DisplayName("2D Projection")]
    public void TopView() {
        C1WebChart3D1.ChartArea.View.View3D = View3DEnum.FlatTop;
        C1WebChart3D1.ChartArea.AxisX.AnnoPosition = AnnoPositionEnum.Far;
        C1WebChart3D1.ChartArea.AxisY.AnnoPosition = AnnoPositionEnum.Far;
    }
    #endregion
}
