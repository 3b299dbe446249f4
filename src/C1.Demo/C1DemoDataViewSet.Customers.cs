/*
 * Gives typed access to a customers view and an orders view inside the C1DemoDataViewSet view set.
 * Each view looks up its columns by name on first use and keeps them in fields. Row types read and
 * write their fields through those columns. Each view raises its own strongly typed events before
 * passing control to the base class. Factory overrides create the typed row and event-argument
 * objects, which are the types the casts in the event methods and accessors expect. Application
 * code uses these typed members so it does not have to index columns by string or cast rows
 * itself.
 */
using System.Runtime;
using System.ComponentModel;
using System.Runtime.CompilerServices;
using C1.C1DataExtender;
using C1.C1DataExtender.Design;

#pragma warning disable 1591

namespace C1.Demo
{
    public partial class C1DemoDataViewSet : C1TypedDataViewSet
    {
		/// <summary>
		/// Typed wrapper over the base data view for customer rows. It adds one lazily resolved
		/// column property per field, typed row access, and a typed counterpart for each base event
		/// it overrides.
		/// </summary>
		[C1GeneratedMember]
		public class CustomersView : C1TypedDataView
		{
			public event CustomersCalculateColumnEventHandler CalculateColumn;
			public event CustomersRowChangeEventHandler RowChanging;
			public event CustomersRowChangeEventHandler RowChanged;
			public event CustomersColumnChangeEventHandler ColumnChanging;
			public event CustomersColumnChangeEventHandler ColumnChanged;
			public event CustomersRowAddNewEventHandler RowAddNew;
			public event CustomersCurrentChangedEventHandler CurrentChanged;
			/// <summary>
			/// Cache fields for the column lookups. Each starts null and is filled by its property
			/// on first access, so later reads skip the name lookup in Columns.
			/// </summary>
			private C1.C1DataExtender.C1ViewColumn m_CustomerIDColumn = null;
			private C1.C1DataExtender.C1ViewColumn m_CompanyNameColumn = null;
			private C1.C1DataExtender.C1ViewColumn m_ContactNameColumn = null;
			private C1.C1DataExtender.C1ViewColumn m_ContactTitleColumn = null;
			private C1.C1DataExtender.C1ViewColumn m_AddressColumn = null;
			private C1.C1DataExtender.C1ViewColumn m_CityColumn = null;
			private C1.C1DataExtender.C1ViewColumn m_RegionColumn = null;
			private C1.C1DataExtender.C1ViewColumn m_PostalCodeColumn = null;
			private C1.C1DataExtender.C1ViewColumn m_CountryColumn = null;
			private C1.C1DataExtender.C1ViewColumn m_PhoneColumn = null;
			private C1.C1DataExtender.C1ViewColumn m_FaxColumn = null;
			/// <summary>
			/// Resolves the column on first read and reuses it afterwards. If the lookup yields
			/// null, the field stays null and the next read looks it up again instead of caching a
			/// miss. The other column properties follow the same pattern.
			/// </summary>
			[Browsable(false)]
			public C1DataExtender.C1ViewColumn CustomerIDColumn { get {
				if ((this.m_CustomerIDColumn == null))
				{
					// The string literal is the only link between this property and the underlying
					// column. Renaming the column means changing this string too.
					this.m_CustomerIDColumn = this.Columns["CustomerID"];
				}
				
				return this.m_CustomerIDColumn;
			}}
			[Browsable(false)]
			public C1DataExtender.C1ViewColumn CompanyNameColumn { get {
				if ((this.m_CompanyNameColumn == null))
				{
					this.m_CompanyNameColumn = this.Columns["CompanyName"];
				}
				
				return this.m_CompanyNameColumn;
			}}
			[Browsable(false)]
			public C1DataExtender.C1ViewColumn ContactNameColumn { get {
				if ((this.m_ContactNameColumn == null))
				{
					this.m_ContactNameColumn = this.Columns["ContactName"];
				}
				
				return this.m_ContactNameColumn;
			}}
			[Browsable(false)]
			public C1DataExtender.C1ViewColumn ContactTitleColumn { get {
				if ((this.m_ContactTitleColumn == null))
				{
					this.m_ContactTitleColumn = this.Columns["ContactTitle"];
				}
				
				return this.m_ContactTitleColumn;
			}}
			[Browsable(false)]
			public C1DataExtender.C1ViewColumn AddressColumn { get {
				if ((this.m_AddressColumn == null))
				{
					this.m_AddressColumn = this.Columns["Address"];
				}
				
				return this.m_AddressColumn;
			}}
			[Browsable(false)]
			public C1DataExtender.C1ViewColumn CityColumn { get {
				if ((this.m_CityColumn == null))
				{
					this.m_CityColumn = this.Columns["City"];
				}
				
				return this.m_CityColumn;
			}}
			[Browsable(false)]
			public C1DataExtender.C1ViewColumn RegionColumn { get {
				if ((this.m_RegionColumn == null))
				{
					this.m_RegionColumn = this.Columns["Region"];
				}
				
				return this.m_RegionColumn;
			}}
			[Browsable(false)]
			public C1DataExtender.C1ViewColumn PostalCodeColumn { get {
				if ((this.m_PostalCodeColumn == null))
				{
					this.m_PostalCodeColumn = this.Columns["PostalCode"];
				}
				
				return this.m_PostalCodeColumn;
			}}
			[Browsable(false)]
			public C1DataExtender.C1ViewColumn CountryColumn { get {
				if ((this.m_CountryColumn == null))
				{
					this.m_CountryColumn = this.Columns["Country"];
				}
				
				return this.m_CountryColumn;
			}}
			[Browsable(false)]
			public C1DataExtender.C1ViewColumn PhoneColumn { get {
				if ((this.m_PhoneColumn == null))
				{
					this.m_PhoneColumn = this.Columns["Phone"];
				}
				
				return this.m_PhoneColumn;
			}}
			[Browsable(false)]
			public C1DataExtender.C1ViewColumn FaxColumn { get {
				if ((this.m_FaxColumn == null))
				{
					this.m_FaxColumn = this.Columns["Fax"];
				}
				
				return this.m_FaxColumn;
			}}
			/// <summary>
			/// Hides the base indexer with a CustomersRow result. A row of another type makes the
			/// cast throw InvalidCastException, and null stays null. Code holding a base-typed
			/// reference still reaches the untyped base indexer.
			/// </summary>
			[Browsable(false)]
			public new CustomersRow this[int index] { get {
					return ((CustomersRow)(base[index]));
			} }
			/// <summary>
			/// Casts the base current row to CustomersRow. When the base has no current row and
			/// returns null, the result is null as well.
			/// </summary>
			[Browsable(false)]
			public new CustomersRow Current { get {
					return ((CustomersRow)(base.Current));
			} }
			/// <summary>
			/// Exposes the owning view set as C1DemoDataViewSet, so callers can reach sibling views
			/// without casting. A view set of any other type makes the cast throw.
			/// </summary>
			[Browsable(false)] 
			public new C1DemoDataViewSet ViewSet { get { return (C1DemoDataViewSet)base.ViewSet; } }
			
			/// <summary>
			/// Row factory override. It returns a CustomersRow, which is the type that the indexer,
			/// Current and the typed event arguments cast base rows to.
			/// </summary>
			protected override C1ViewRow CreateCrudeRow()
			{
				return new CustomersRow();
			}
			
			/// <summary>
			/// Raises the typed CalculateColumn event first and then calls the base method.
			/// Subscribers to this event therefore see the calculation before whatever the base
			/// implementation does with it. The remaining event overrides use the same order.
			/// </summary>
			protected override void OnCalculateColumn(C1.C1DataExtender.C1ViewColumnCalculateEventArgs e)
			{
				if ((this.CalculateColumn != null))
				{
					// The cast succeeds when the base passes arguments built by
					// CreateCrudeCalculateColumnEventArgs below. It runs only when there is a
					// subscriber, so without one no cast takes place.
					this.CalculateColumn(this, ((CustomersCalculateColumnEventArgs)(e)));
				}
				base.OnCalculateColumn(e);
			}
			
			/// <summary>
			/// Supplies the argument type that OnCalculateColumn casts to. Returning a base
			/// C1ViewColumnCalculateEventArgs here would make that cast throw whenever a handler is
			/// attached.
			/// </summary>
			protected override C1.C1DataExtender.C1ViewColumnCalculateEventArgs CreateCrudeCalculateColumnEventArgs()
			{
				return new CustomersCalculateColumnEventArgs();
			}
			
			/// <summary>
			/// Handlers of the typed RowChanging event run before the base RowChanging processing.
			/// </summary>
			protected override void OnRowChanging(C1.C1DataExtender.C1ViewRowChangeEventArgs e)
			{
				if ((this.RowChanging != null))
				{
					this.RowChanging(this, ((CustomersRowChangeEventArgs)(e)));
				}
				base.OnRowChanging(e);
			}
			
			protected override void OnRowChanged(C1.C1DataExtender.C1ViewRowChangeEventArgs e)
			{
				if ((this.RowChanged != null))
				{
					this.RowChanged(this, ((CustomersRowChangeEventArgs)(e)));
				}
				base.OnRowChanged(e);
			}
			
			/// <summary>
			/// The single row-change argument factory serves both RowChanging and RowChanged, so
			/// both casts expect CustomersRowChangeEventArgs.
			/// </summary>
			protected override C1.C1DataExtender.C1ViewRowChangeEventArgs CreateCrudeRowChangeEventArgs()
			{
				return new CustomersRowChangeEventArgs();
			}
			
			/// <summary>
			/// ColumnChanging and ColumnChanged share CustomersColumnChangeEventArgs, which is
			/// supplied by CreateCrudeColumnChangeEventArgs.
			/// </summary>
			protected override void OnColumnChanging(C1.C1DataExtender.C1ViewColumnChangeEventArgs e)
			{
				if ((this.ColumnChanging != null))
				{
					this.ColumnChanging(this, ((CustomersColumnChangeEventArgs)(e)));
				}
				base.OnColumnChanging(e);
			}
			
			protected override void OnColumnChanged(C1.C1DataExtender.C1ViewColumnChangeEventArgs e)
			{
				if ((this.ColumnChanged != null))
				{
					this.ColumnChanged(this, ((CustomersColumnChangeEventArgs)(e)));
				}
				base.OnColumnChanged(e);
			}
			
			protected override C1.C1DataExtender.C1ViewColumnChangeEventArgs CreateCrudeColumnChangeEventArgs()
			{
				return new CustomersColumnChangeEventArgs();
			}
			
			/// <summary>
			/// Typed RowAddNew handlers receive the new row as a CustomersRow through the Row
			/// property of the event arguments.
			/// </summary>
			protected override void OnRowAddNew(C1.C1DataExtender.C1ViewRowAddNewEventArgs e)
			{
				if ((this.RowAddNew != null))
				{
					this.RowAddNew(this, ((CustomersRowAddNewEventArgs)(e)));
				}
				base.OnRowAddNew(e);
			}
			
			protected override C1.C1DataExtender.C1ViewRowAddNewEventArgs CreateCrudeRowAddNewEventArgs()
			{
				return new CustomersRowAddNewEventArgs();
			}
			
			/// <summary>
			/// The current-changed arguments carry the view, not a row, so a handler reads the new
			/// position through e.View.Current.
			/// </summary>
			protected override void OnCurrentChanged(C1.C1DataExtender.C1ViewCurrentChangedEventArgs e)
			{
				if ((this.CurrentChanged != null))
				{
					this.CurrentChanged(this, ((CustomersCurrentChangedEventArgs)(e)));
				}
				base.OnCurrentChanged(e);
			}
			
			protected override C1.C1DataExtender.C1ViewCurrentChangedEventArgs CreateCrudeCurrentChangedEventArgs()
			{
				return new CustomersCurrentChangedEventArgs();
			}
		}
		
		/// <summary>
		/// Typed row for CustomersView. Each property pair maps one column to a string value and a
		/// null test, and all column access goes through the owning view's cached column
		/// properties.
		/// </summary>
		[C1GeneratedMember]
		public class CustomersRow : C1TypedViewRow
		{
			/// <summary>
			/// Every property below goes through this cast, so the row must belong to a
			/// CustomersView. A row attached to another view type makes the cast throw on the first
			/// field access.
			/// </summary>
			public new CustomersView View { get { return (CustomersView)base.View; } }
			/// <summary>
			/// The getter casts the stored object to string. Any stored value that is neither a
			/// string nor null makes it throw InvalidCastException. The setter passes the value
			/// unchanged to the base indexer.
			/// </summary>
			public string CustomerID { 
				get { return (string)this[this.View.CustomerIDColumn]; }
				set { this[this.View.CustomerIDColumn] = value; }}
			
			/// <summary>
			/// Uses the base IsNull check on the same column, which lets callers test a field
			/// before reading it through the string cast.
			/// </summary>
			public bool IsCustomerIDNull { get { return this.IsNull(this.View.CustomerIDColumn); } }

			public string CompanyName { 
				get { return (string)this[this.View.CompanyNameColumn]; }
				set { this[this.View.CompanyNameColumn] = value; }}
			
			public bool IsCompanyNameNull { get { return this.IsNull(this.View.CompanyNameColumn); } }

			public string ContactName { 
				get { return (string)this[this.View.ContactNameColumn]; }
				set { this[this.View.ContactNameColumn] = value; }}
			
			public bool IsContactNameNull { get { return this.IsNull(this.View.ContactNameColumn); } }

			public string ContactTitle { 
				get { return (string)this[this.View.ContactTitleColumn]; }
				set { this[this.View.ContactTitleColumn] = value; }}
			
			public bool IsContactTitleNull { get { return this.IsNull(this.View.ContactTitleColumn); } }

			public string Address { 
				get { return (string)this[this.View.AddressColumn]; }
				set { this[this.View.AddressColumn] = value; }}
			
			public bool IsAddressNull { get { return this.IsNull(this.View.AddressColumn); } }

			public string City { 
				get { return (string)this[this.View.CityColumn]; }
				set { this[this.View.CityColumn] = value; }}
			
			public bool IsCityNull { get { return this.IsNull(this.View.CityColumn); } }

			/// <summary>
			/// The Region, PostalCode, Phone and Fax properties below repeat the same pattern, with
			/// one column each.
			/// </summary>
			public string Region { 
				get { return (string)this[this.View.RegionColumn]; }
				set { this[this.View.RegionColumn] = value; }}
			
			public bool IsRegionNull { get { return this.IsNull(this.View.RegionColumn); } }

			public string PostalCode { 
				get { return (string)this[this.View.PostalCodeColumn]; }
				set { this[this.View.PostalCodeColumn] = value; }}
			
			public bool IsPostalCodeNull { get { return this.IsNull(this.View.PostalCodeColumn); } }

			public string Country { 
				get { return (string)this[this.View.CountryColumn]; }
				set { this[this.View.CountryColumn] = value; }}
			
			public bool IsCountryNull { get { return this.IsNull(this.View.CountryColumn); } }

			public string Phone { 
				get { return (string)this[this.View.PhoneColumn]; }
				set { this[this.View.PhoneColumn] = value; }}
			
			public bool IsPhoneNull { get { return this.IsNull(this.View.PhoneColumn); } }

			public string Fax { 
				get { return (string)this[this.View.FaxColumn]; }
				set { this[this.View.FaxColumn] = value; }}
			
			public bool IsFaxNull { get { return this.IsNull(this.View.FaxColumn); } }
		}
		
		/// <summary>
		/// Event arguments that hide the base Row with a CustomersRow. The same cast rule applies
		/// as in the view's indexer.
		/// </summary>
		[C1GeneratedMember]
		public class CustomersCalculateColumnEventArgs : C1ViewColumnCalculateEventArgs
		{
			public new CustomersRow Row { get { return (CustomersRow)base.Row; } }
		}
		
		/// <summary>
		/// Used by both RowChanging and RowChanged. Row casts the base row to CustomersRow.
		/// </summary>
		[C1GeneratedMember]
		public class CustomersRowChangeEventArgs : C1ViewRowChangeEventArgs
		{
			public new CustomersRow Row { get { return (CustomersRow)base.Row; } }
		}
		
		[C1GeneratedMember]
		public class CustomersColumnChangeEventArgs : C1ViewColumnChangeEventArgs
		{
			public new CustomersRow Row { get { return (CustomersRow)base.Row; } }
		}
		
		[C1GeneratedMember]
		public class CustomersRowAddNewEventArgs : C1ViewRowAddNewEventArgs
		{
			public new CustomersRow Row { get { return (CustomersRow)base.Row; } }
		}
		
		/// <summary>
		/// Unlike the other argument types, this one exposes the typed view rather than a row,
		/// which matches the base current-changed arguments.
		/// </summary>
		[C1GeneratedMember]
		public class CustomersCurrentChangedEventArgs : C1ViewCurrentChangedEventArgs
		{
			public new CustomersView View { get { return (CustomersView)base.View; } }
		}
		
		[C1GeneratedMember]
		public partial class OrdersView : C1TypedDataView
		{
			/// <summary>
			/// Typed events for OrdersView. They are raised from the overrides further down, each
			/// one before its base method runs, exactly as in CustomersView.
			/// </summary>
			public event OrdersCalculateColumnEventHandler CalculateColumn;
			public event OrdersRowChangeEventHandler RowChanging;
			public event OrdersRowChangeEventHandler RowChanged;
			public event OrdersColumnChangeEventHandler ColumnChanging;
			public event OrdersColumnChangeEventHandler ColumnChanged;
			public event OrdersRowAddNewEventHandler RowAddNew;
			public event OrdersCurrentChangedEventHandler CurrentChanged;
			/// <summary>
			/// Lazy column lookup for orders, using the same rule as CustomersView: the first
			/// successful lookup is kept, and a null result is retried on the next read.
			/// </summary>
			[Browsable(false)]
			public C1DataExtender.C1ViewColumn OrderIDColumn { get {
				if ((this.m_OrderIDColumn == null))
				{
					this.m_OrderIDColumn = this.Columns["OrderID"];
				}
				
				return this.m_OrderIDColumn;
			}}
			/// <summary>
			/// This property has the same name as CustomersView.CustomerIDColumn but belongs to
			/// this view. Each view resolves and caches its own column object.
			/// </summary>
			[Browsable(false)]
			public C1DataExtender.C1ViewColumn CustomerIDColumn { get {
				if ((this.m_CustomerIDColumn == null))
				{
					this.m_CustomerIDColumn = this.Columns["CustomerID"];
				}
				
				return this.m_CustomerIDColumn;
			}}
			[Browsable(false)]
			public C1DataExtender.C1ViewColumn EmployeeIDColumn { get {
				if ((this.m_EmployeeIDColumn == null))
				{
					this.m_EmployeeIDColumn = this.Columns["EmployeeID"];
				}
				
				return this.m_EmployeeIDColumn;
			}}
			[Browsable(false)]
			public C1DataExtender.C1ViewColumn OrderDateColumn { get {
				if ((this.m_OrderDateColumn == null))
				{
					this.m_OrderDateColumn = this.Columns["OrderDate"];
				}
				
				return this.m_OrderDateColumn;
			}}
			[Browsable(false)]
			public C1DataExtender.C1ViewColumn RequiredDateColumn { get {
				if ((this.m_RequiredDateColumn == null))
				{
					this.m_RequiredDateColumn = this.Columns["RequiredDate"];
				}
				
				return this.m_RequiredDateColumn;
			}}
			[Browsable(false)]
			public C1DataExtender.C1ViewColumn ShippedDateColumn { get {
				if ((this.m_ShippedDateColumn == null))
				{
					this.m_ShippedDateColumn = this.Columns["ShippedDate"];
				}
				
				return this.m_ShippedDateColumn;
			}}
			[Browsable(false)]
			public C1DataExtender.C1ViewColumn ShipViaColumn { get {
				if ((this.m_ShipViaColumn == null))
				{
					this.m_ShipViaColumn = this.Columns["ShipVia"];
				}
				
				return this.m_ShipViaColumn;
			}}
			[Browsable(false)]
			public C1DataExtender.C1ViewColumn FreightColumn { get {
				if ((this.m_FreightColumn == null))
				{
					this.m_FreightColumn = this.Columns["Freight"];
				}
				
				return this.m_FreightColumn;
			}}
			[Browsable(false)]
			public C1DataExtender.C1ViewColumn ShipNameColumn { get {
				if ((this.m_ShipNameColumn == null))
				{
					this.m_ShipNameColumn = this.Columns["ShipName"];
				}
				
				return this.m_ShipNameColumn;
			}}
			[Browsable(false)]
			public C1DataExtender.C1ViewColumn ShipAddressColumn { get {
				if ((this.m_ShipAddressColumn == null))
				{
					this.m_ShipAddressColumn = this.Columns["ShipAddress"];
				}
				
				return this.m_ShipAddressColumn;
			}}
			[Browsable(false)]
			public C1DataExtender.C1ViewColumn ShipCityColumn { get {
				if ((this.m_ShipCityColumn == null))
				{
					this.m_ShipCityColumn = this.Columns["ShipCity"];
				}
				
				return this.m_ShipCityColumn;
			}}
			[Browsable(false)]
			public C1DataExtender.C1ViewColumn ShipRegionColumn { get {
				if ((this.m_ShipRegionColumn == null))
				{
					this.m_ShipRegionColumn = this.Columns["ShipRegion"];
				}
				
				return this.m_ShipRegionColumn;
			}}
			[Browsable(false)]
			public C1DataExtender.C1ViewColumn ShipPostalCodeColumn { get {
				if ((this.m_ShipPostalCodeColumn == null))
				{
					this.m_ShipPostalCodeColumn = this.Columns["ShipPostalCode"];
				}
				
				return this.m_ShipPostalCodeColumn;
			}}
			[Browsable(false)]
			public C1DataExtender.C1ViewColumn ShipCountryColumn { get {
				if ((this.m_ShipCountryColumn == null))
				{
					this.m_ShipCountryColumn = this.Columns["ShipCountry"];
				}
				
				return this.m_ShipCountryColumn;
			}}
			/// <summary>
			/// Casts base rows to OrdersRow. This relies on CreateCrudeRow below producing
			/// OrdersRow instances.
			/// </summary>
			[Browsable(false)]
			public new OrdersRow this[int index] { get {
					return ((OrdersRow)(base[index]));
			} }
			[Browsable(false)]
			public new OrdersRow Current { get {
					return ((OrdersRow)(base.Current));
			} }
			[Browsable(false)] 
			public new C1DemoDataViewSet ViewSet { get { return (C1DemoDataViewSet)base.ViewSet; } }
			
			/// <summary>
			/// Row factory for the orders view. Its result type must stay in step with the casts in
			/// the indexer and in Current.
			/// </summary>
			protected override C1ViewRow CreateCrudeRow()
			{
				return new OrdersRow();
			}
			
			/// <summary>
			/// Typed CalculateColumn handlers run first, and then the base method does. The
			/// argument cast depends on CreateCrudeCalculateColumnEventArgs returning
			/// OrdersCalculateColumnEventArgs.
			/// </summary>
			protected override void OnCalculateColumn(C1.C1DataExtender.C1ViewColumnCalculateEventArgs e)
			{
				if ((this.CalculateColumn != null))
				{
					this.CalculateColumn(this, ((OrdersCalculateColumnEventArgs)(e)));
				}
				base.OnCalculateColumn(e);
			}
			
			protected override C1.C1DataExtender.C1ViewColumnCalculateEventArgs CreateCrudeCalculateColumnEventArgs()
			{
				return new OrdersCalculateColumnEventArgs();
			}
			
			protected override void OnRowChanging(C1.C1DataExtender.C1ViewRowChangeEventArgs e)
			{
				if ((this.RowChanging != null))
				{
					this.RowChanging(this, ((OrdersRowChangeEventArgs)(e)));
				}
				base.OnRowChanging(e);
			}
			
			protected override void OnRowChanged(C1.C1DataExtender.C1ViewRowChangeEventArgs e)
			{
				if ((this.RowChanged != null))
				{
					this.RowChanged(this, ((OrdersRowChangeEventArgs)(e)));
				}
				base.OnRowChanged(e);
			}
			
			/// <summary>
			/// A single factory serves both RowChanging and RowChanged for orders, so both casts
			/// expect OrdersRowChangeEventArgs.
			/// </summary>
			protected override C1.C1DataExtender.C1ViewRowChangeEventArgs CreateCrudeRowChangeEventArgs()
			{
				return new OrdersRowChangeEventArgs();
			}
			
			protected override void OnColumnChanging(C1.C1DataExtender.C1ViewColumnChangeEventArgs e)
			{
				if ((this.ColumnChanging != null))
				{
					this.ColumnChanging(this, ((OrdersColumnChangeEventArgs)(e)));
				}
				base.OnColumnChanging(e);
			}
			
			protected override void OnColumnChanged(C1.C1DataExtender.C1ViewColumnChangeEventArgs e)
			{
				if ((this.ColumnChanged != null))
				{
					this.ColumnChanged(this, ((OrdersColumnChangeEventArgs)(e)));
				}
				base.OnColumnChanged(e);
			}
			
			protected override C1.C1DataExtender.C1ViewColumnChangeEventArgs CreateCrudeColumnChangeEventArgs()
			{
				return new OrdersColumnChangeEventArgs();
			}
			
			protected override void OnRowAddNew(C1.C1DataExtender.C1ViewRowAddNewEventArgs e)
			{
				if ((this.RowAddNew != null))
				{
					this.RowAddNew(this, ((OrdersRowAddNewEventArgs)(e)));
				}
				base.OnRowAddNew(e);
			}
			
			protected override C1.C1DataExtender.C1ViewRowAddNewEventArgs CreateCrudeRowAddNewEventArgs()
			{
				return new OrdersRowAddNewEventArgs();
			}
			
			/// <summary>
			/// The typed CurrentChanged event is raised before the base method, with arguments
			/// created by the factory that follows.
			/// </summary>
			protected override void OnCurrentChanged(C1.C1DataExtender.C1ViewCurrentChangedEventArgs e)
			{
				if ((this.CurrentChanged != null))
				{
					this.CurrentChanged(this, ((OrdersCurrentChangedEventArgs)(e)));
				}
				base.OnCurrentChanged(e);
			}
			
			/// <summary>
			/// Supplies the typed current-changed arguments that OnCurrentChanged casts to when a
			/// handler is attached.
			/// </summary>
			protected override C1.C1DataExtender.C1ViewCurrentChangedEventArgs CreateCrudeCurrentChangedEventArgs()
			{
				return new OrdersCurrentChangedEventArgs();
			}
		}
	}
}

#pragma warning restore 1591
