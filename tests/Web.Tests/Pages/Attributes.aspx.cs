using System.ComponentModel;

// A page for the tests: its texts and its variations' texts, beside plain descriptions.
[C1Description("Page description")]
[C1Instructions("Page instructions")]
[Description("Plain page description")]
public partial class WebForms_Tests_Attributes : C1WebPage
{
    [C1Description("Shown description")]
    public void Shown() { Result.Text = "Shown ran"; }

    [Description("Plain description")]
    public void Plain() { Result.Text = "Plain ran"; }

    void Hidden() { Result.Text = "Hidden ran"; }
}
