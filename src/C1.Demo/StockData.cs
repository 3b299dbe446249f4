/*
 * A toolbox-visible XML data source that loads a single data member from the StockData resource.
 */
namespace C1.Demo
{
	using CD = System.ComponentModel.Design;
	using System.ComponentModel;

	[ToolboxItem(true)]
	public class StockData : XmlBindingSource
	{
		protected override void LoadXml()
		{
			base.LoadXml();
			AddDataMember(C1.Demo.Properties.Resources.StockData);
		}
	}
}
