/*
 * Declares a toolbox component that keeps one field per typed view, each starting null, and whose
 * two constructors both run InitializeComponent, one of them after joining a designer container.
 */
using System.ComponentModel;
using C1.C1DataExtender.Design;
using C1.C1DataExtender;
namespace C1.Demo {
	[ToolboxItem(true)]
	[LicenseProvider(typeof(LicenseProvider))]
	public partial class C1DemoDataViewSet : C1TypedDataViewSet {
		private System.ComponentModel.IContainer components = null;
		[C1GeneratedMember()]
		private CustomersView m_CustomersView = null;
        [C1GeneratedMember()]
        private OrdersView m_OrdersView = null;
        [C1GeneratedMember()]
        private Order_DetailsView m_Order_DetailsView = null;
        [C1GeneratedMember()]
        private Product_DetailsView m_Product_DetailsView = null;
        [C1GeneratedMember()]
        private Employee_OrdersView m_Employee_OrdersView = null;
        [C1GeneratedMember()]
        private International_SuppliersView m_International_SuppliersView = null;
        [C1GeneratedMember()]
        private EmployeesView m_EmployeesView = null;
        [C1GeneratedMember()]
        private SuppliersView m_SuppliersView = null;
        [C1GeneratedMember()]
        private ProductsView m_ProductsView = null;
        [C1GeneratedMember()]
        private Order_SummariesView m_Order_SummariesView = null;

		/// <summary>
		/// Used when the component is created without a container, so nothing else tracks it and
		/// the caller handles its lifetime.
		/// </summary>
		public C1DemoDataViewSet() {
			this.InitializeComponent();

		}
		
		public C1DemoDataViewSet(IContainer container) {
			// Registering happens before initialization, so the container tracks this component; a
			// null container throws here and initialization never runs.
			container.Add(this);
			this.InitializeComponent();
		}
	}
}
