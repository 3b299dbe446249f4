using System;
using C1.Win.C1Chart;

// The pie chart page for the tests, its chart made in code: it writes out the series
// (label=value/offset) and the labels ([text], "hidden", "image") as the page and its variation left them.
public partial class WebForms_Tests_PieData : WebForms_C1WebChart_PieCharts
{
    protected override void OnInit(EventArgs e)
    {
        C1WebChart1 = new C1.Web.C1WebChart.C1WebChart();
        base.OnInit(e);
    }

    protected override void OnPreRenderComplete(EventArgs e)
    {
        base.OnPreRenderComplete(e);
        foreach (ChartDataSeries s in C1WebChart1.ChartGroups[0].ChartData.SeriesList)
            Result.Text += s.Label + "=" + s.Y[0] + "/" + s.Offset + " ";
        foreach (C1.Win.C1Chart.Label l in C1WebChart1.ChartLabels.LabelsCollection)
            Result.Text += "[" + l.Text + (l.Visible ? "" : " hidden") + (l.Image != null ? " image" : "") + "]";
    }
}
