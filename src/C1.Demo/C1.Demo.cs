/*
 * Typed view set that exposes named views of its base collection as strongly typed properties and
 * forwards other base members unchanged. At runtime, before a connection opens, it replaces the
 * connection string with one read from the entry assembly's application configuration. Each typed
 * view property looks its view up by name in Views on first use and caches it in its own backing
 * field. The re-declared base members only pass through to the base, and most are hidden from
 * designer serialization.
 */
using System;
using System.ComponentModel;
using System.Data;
using System.Windows.Forms;
using System.Configuration;
using System.Reflection;
using C1.C1DataExtender;

namespace C1.Demo
{
	/// <summary>
	/// Database definition.
	/// </summary>
	public partial class C1DemoDataViewSet : C1TypedDataViewSet
	{
		private void C1DemoDataViewSet_ConnectionOpening(object sender,ConnectionOpeningEventArgs e)
		{
			// Any failure is swallowed, and the connection keeps whatever string it already had.
			// GetEntryAssembly can return null, and a missing key makes the ConnectionStrings
			// indexer return null, so both cases end here as a NullReferenceException.
			try
			{
				// determine the executing assembly
				string szExecutingAssemblyName = Assembly.GetEntryAssembly().FullName;
				// Split always returns at least one element, so index 0 is safe even when the name
				// has no comma.
				string szExecutingAssemblyShortName = szExecutingAssemblyName.Split(",".ToCharArray())[0];

				// load connection string from the entry assembly's settings
				string szKey = szExecutingAssemblyShortName + ".Properties.Settings.ConnectionString";
				// Overwrites the connection string each time a connection opens, so a value set on
				// ConnectionString is replaced whenever the lookup succeeds.
				e.Connection.ConnectionString = 
					ConfigurationManager.ConnectionStrings[szKey].ConnectionString;
			}
			catch
			{
				// no op - if this doesn't of work, it may just be because we are
				// in the designer
			}
		}
		#region Component Designer generated code
		/// <summary>
		/// Owned components are disposed only on an explicit Dispose call, not from a finalizer.
		/// The base cleanup runs in both cases.
		/// </summary>
		protected override void Dispose( bool disposing )
		{
			/*
			 * Clean up any resources being used.
			 */
			if( disposing && components != null )
				components.Dispose();
			base.Dispose( disposing );
		}
		#endregion

		[Browsable(false)]
		[C1.C1DataExtender.Design.C1GeneratedMember]
		public CustomersView Customers
		{
			get
			{
				// The cast through object turns a missing view (null) into null, while a view of
				// another type throws InvalidCastException. A null result is not cached, so the
				// lookup repeats on every access until the view exists.
				if (m_CustomersView == null)
					m_CustomersView = (CustomersView)(object)Views["Customers"];
				return m_CustomersView;
			}
		}

		[Browsable(false)]
		[C1.C1DataExtender.Design.C1GeneratedMember]
		public OrdersView Orders
		{
			get
			{
				if (m_OrdersView == null)
					m_OrdersView = (OrdersView)(object)Views["Orders"];
				return m_OrdersView;
			}
		}

		[Browsable(false)]
		[C1.C1DataExtender.Design.C1GeneratedMember]
		public Order_DetailsView Order_Details
		{
			get
			{
				// The view's key contains a space ("Order Details"), while the property name uses
				// an underscore. Renaming the view breaks this lookup at runtime, not at compile
				// time.
				if (m_Order_DetailsView == null)
					m_Order_DetailsView = (Order_DetailsView)(object)Views["Order Details"];
				return m_Order_DetailsView;
			}
		}

		[Browsable(false)]
		[C1.C1DataExtender.Design.C1GeneratedMember]
		public Product_DetailsView Product_Details
		{
			get
			{
				if (m_Product_DetailsView == null)
					m_Product_DetailsView = (Product_DetailsView)(object)Views["Product Details"];
				return m_Product_DetailsView;
			}
		}

		[Browsable(false)]
		[C1.C1DataExtender.Design.C1GeneratedMember]
		public Employee_OrdersView Employee_Orders
		{
			get
			{
				if (m_Employee_OrdersView == null)
					m_Employee_OrdersView = (Employee_OrdersView)(object)Views["Employee Orders"];
				return m_Employee_OrdersView;
			}
		}

		[Browsable(false)]
		[C1.C1DataExtender.Design.C1GeneratedMember]
		public International_SuppliersView International_Suppliers
		{
			get
			{
				if (m_International_SuppliersView == null)
					m_International_SuppliersView = (International_SuppliersView)(object)Views["International Suppliers"];
				return m_International_SuppliersView;
			}
		}

		[Browsable(false)]
		[C1.C1DataExtender.Design.C1GeneratedMember]
		public EmployeesView Employees
		{
			get
			{
				// Same lazy lookup and caching pattern as the other typed view properties, keyed
				// by the view name "Employees".
				if (m_EmployeesView == null)
					m_EmployeesView = (EmployeesView)(object)Views["Employees"];
				return m_EmployeesView;
			}
		}

		[Browsable(false)]
		[C1.C1DataExtender.Design.C1GeneratedMember]
		public SuppliersView Suppliers
		{
			get
			{
				if (m_SuppliersView == null)
					m_SuppliersView = (SuppliersView)(object)Views["Suppliers"];
				return m_SuppliersView;
			}
		}

		[Browsable(false)]
		[C1.C1DataExtender.Design.C1GeneratedMember]
		public ProductsView Products
		{
			get
			{
				if (m_ProductsView == null)
					m_ProductsView = (ProductsView)(object)Views["Products"];
				return m_ProductsView;
			}
		}

		[Browsable(false)]
		[C1.C1DataExtender.Design.C1GeneratedMember]
		public Order_SummariesView Order_Summaries
		{
			get
			{
				// Keyed by "Order Summaries". A replaced view in Views is not seen once this field
				// is cached.
				if (m_Order_SummariesView == null)
					m_Order_SummariesView = (Order_SummariesView)(object)Views["Order Summaries"];
				return m_Order_SummariesView;
			}
		}

		/// <summary>
		/// Each member from here on re-declares the base member with new, which hides it from
		/// designer serialization. Reads and writes still go straight to the base, so no state is
		/// kept here.
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[C1.C1DataExtender.Design.C1GeneratedMember]
		public new ColumnStyleRuleCollection ColumnStyleRules
		{
			get { return base.ColumnStyleRules; }
		}

		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[C1.C1DataExtender.Design.C1GeneratedMember]
		public new ViewSetColumnStyleCollection ColumnStyles
		{
			get { return base.ColumnStyles; }
		}

		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[C1.C1DataExtender.Design.C1GeneratedMember]
		public new string ConnectionProvider
		{
			get { return base.ConnectionProvider; }
			// Setters forward to the base unchanged, with no validation at this level.
			set { base.ConnectionProvider = value; }
		}

		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[C1.C1DataExtender.Design.C1GeneratedMember]
		public new string ConnectionString
		{
			get { return base.ConnectionString; }
			set { base.ConnectionString = value; }
		}

		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[C1.C1DataExtender.Design.C1GeneratedMember]
		public new DataSet DataSet
		{
			get { return base.DataSet; }
			set { base.DataSet = value; }
		}

		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[C1.C1DataExtender.Design.C1GeneratedMember]
		public new C1.C1DataExtender.SchemaExtender.DataSetExtender SchemaExtender
		{
			get { return base.SchemaExtender; }
			set { base.SchemaExtender = value; }
		}

		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[C1.C1DataExtender.Design.C1GeneratedMember]
		public new C1DataViewCollection Views
		{
			// This is the collection that every typed view getter above indexes by name.
			get { return base.Views; }
		}

		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[C1.C1DataExtender.Design.C1GeneratedMember]
		public new string DiagramXML
		{
			get { return base.DiagramXML; }
			set { base.DiagramXML = value; }
		}

		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[C1.C1DataExtender.Design.C1GeneratedMember]
		public new C1ViewRelationCollection Relations
		{
			get { return base.Relations; }
		}

		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[C1.C1DataExtender.Design.C1GeneratedMember]
		public new string SchemaExtenderName
		{
			get { return base.SchemaExtenderName; }
			set { base.SchemaExtenderName = value; }
		}

		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[C1.C1DataExtender.Design.C1GeneratedMember]
		public new AutoFetchModeEnum AutoFetch
		{
			get { return base.AutoFetch; }
			// Read and written straight through to the base, like the other forwarded members.
			set { base.AutoFetch = value; }
		}
	}
}
