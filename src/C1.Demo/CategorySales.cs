/*
 * A toolbox-visible XML data source preloaded with seven category sales tables held as resources.
 */
namespace C1.Demo
{
	using CD = System.ComponentModel.Design;
    using System.ComponentModel;

	[ToolboxItem(true)]
    public class CategorySales : XmlBindingSource
    {
        /// <summary>
        /// Runs the base load first, then adds each resource as a data member in the order listed.
        /// </summary>
        protected override void LoadXml()
        {
            base.LoadXml();

			AddDataMember(C1.Demo.Properties.Resources.CategorySalesByMonth);
			AddDataMember(C1.Demo.Properties.Resources.CategorySalesByQuarter);
			AddDataMember(C1.Demo.Properties.Resources.CategorySalesByYear);
			AddDataMember(C1.Demo.Properties.Resources.MonthlySalesByCategory);
			AddDataMember(C1.Demo.Properties.Resources.QuarterlySalesByCategory);
			AddDataMember(C1.Demo.Properties.Resources.YearlySalesByCategory);
			AddDataMember(C1.Demo.Properties.Resources.TotalSalesByCategory);
		}
	}
}
