/*
 * Wraps the C1 data view library in typed classes for two views, Products and Order_Summaries, and
 * declares delegate types for Customers and Employee_Orders. Each view overrides the base view's
 * factory methods so that the base creates typed rows and typed event arguments. Each OnXxx
 * override casts the base argument to its typed form, invokes that view's typed handlers, and then
 * calls the base method. Row classes get and set cell values through their owning view's column
 * properties. Event argument classes re-expose Row or View as the typed class. The casts in the On
 * methods rely on the paired factory having created the argument object.
 */
using System;
using System.ComponentModel;
using System.Data.SqlClient;
using System.Data.OleDb;
using System.Resources;
using C1.C1DataExtender;
using C1.C1DataExtender.Design;

namespace C1.Demo
{
    // --------------------------------------------------------------------- //
    //  Typed DataViewSet                                                    //
    // --------------------------------------------------------------------- //

	public partial class C1DemoDataViewSet : C1TypedDataViewSet
	{
		#region class Products

		// ================================================================= //
		#region View class

		public partial class ProductsView : C1TypedDataView
		{
			// create CrudeXXX events and objects
			protected override C1ViewRow CreateCrudeRow()
						{ return new ProductsRow(); }
			/// <summary>
			/// Typed subscribers run before base.OnCalculateColumn, so they see the event ahead of
			/// whatever the base does with it. The cast succeeds when e came from
			/// CreateCrudeCalculateColumnEventArgs below; an argument of any other type throws
			/// InvalidCastException here.
			/// </summary>
			protected override void OnCalculateColumn(C1ViewColumnCalculateEventArgs e)
			{
				// Skips both the cast and the call when no handler is attached, so an argument of
				// the wrong type goes unnoticed until someone subscribes.
				if (CalculateColumn != null)
						CalculateColumn(this, (ProductsCalculateColumnEventArgs)e);
				// Runs after the typed handlers whether or not any were attached.
				base.OnCalculateColumn(e);
			}
			/// <summary>
			/// Must return the type that OnCalculateColumn casts to; changing it here breaks that
			/// cast.
			/// </summary>
			protected override C1ViewColumnCalculateEventArgs CreateCrudeCalculateColumnEventArgs()
						{ return new ProductsCalculateColumnEventArgs(); }
			/// <summary>
			/// Same order as OnCalculateColumn: the typed handlers first, then the base.
			/// </summary>
			protected override void OnRowChanging(C1ViewRowChangeEventArgs e)
			{
				if (RowChanging != null)
					RowChanging(this, (ProductsRowChangeEventArgs)e);
				// Base call comes last, so anything the base does for RowChanging happens after
				// the typed subscribers return.
				base.OnRowChanging(e);
			}
			/// <summary>
			/// Mirrors OnRowChanging, but for the Changed half of the pair.
			/// </summary>
			protected override void OnRowChanged(C1ViewRowChangeEventArgs e)
			{
				if (RowChanged != null)
					RowChanged(this, (ProductsRowChangeEventArgs)e);
				base.OnRowChanged(e);
			}
			/// <summary>
			/// One factory serves both OnRowChanging and OnRowChanged, so both casts depend on this
			/// return type.
			/// </summary>
			protected override C1ViewRowChangeEventArgs CreateCrudeRowChangeEventArgs()
						{ return new ProductsRowChangeEventArgs(); }
			/// <summary>
			/// Typed ColumnChanging subscribers run before the base handling.
			/// </summary>
			protected override void OnColumnChanging(C1ViewColumnChangeEventArgs e)
			{
				if (ColumnChanging != null)
					ColumnChanging(this, (ProductsColumnChangeEventArgs)e);
				base.OnColumnChanging(e);
			}
			/// <summary>
			/// Typed ColumnChanged subscribers run before the base handling.
			/// </summary>
			protected override void OnColumnChanged(C1ViewColumnChangeEventArgs e)
			{
				if (ColumnChanged != null)
					ColumnChanged(this, (ProductsColumnChangeEventArgs)e);
				base.OnColumnChanged(e);
			}
			/// <summary>
			/// Shared by OnColumnChanging and OnColumnChanged; both cast to this type.
			/// </summary>
			protected override C1ViewColumnChangeEventArgs CreateCrudeColumnChangeEventArgs()
						{ return new ProductsColumnChangeEventArgs(); }
			/// <summary>
			/// Casts to the type produced by CreateCrudeRowAddNewEventArgs, then calls the base.
			/// </summary>
			protected override void OnRowAddNew(C1ViewRowAddNewEventArgs e)
			{
				if (RowAddNew != null)
					RowAddNew(this, (ProductsRowAddNewEventArgs)e);
				base.OnRowAddNew(e);
			}
			/// <summary>
			/// Must stay in step with the cast in OnRowAddNew.
			/// </summary>
			protected override C1ViewRowAddNewEventArgs CreateCrudeRowAddNewEventArgs()
						{ return new ProductsRowAddNewEventArgs(); }
			/// <summary>
			/// Casts to the type produced by CreateCrudeCurrentChangedEventArgs, then calls the
			/// base.
			/// </summary>
			protected override void OnCurrentChanged(C1ViewCurrentChangedEventArgs e)
			{
				if (CurrentChanged != null)
					CurrentChanged(this, (ProductsCurrentChangedEventArgs)e);
				base.OnCurrentChanged(e);
			}
			/// <summary>
			/// Must stay in step with the cast in OnCurrentChanged.
			/// </summary>
			protected override C1ViewCurrentChangedEventArgs CreateCrudeCurrentChangedEventArgs()
						{ return new ProductsCurrentChangedEventArgs(); }

			// get columns
			private C1ViewColumn	m_ProductIDColumn		= null;
			/// <summary>
			/// Column references start null, like the ProductID field above.
			/// </summary>
			private C1ViewColumn	m_ProductNameColumn		= null;
			private C1ViewColumn	m_SupplierIDColumn		= null;
			private C1ViewColumn	m_CategoryIDColumn		= null;
			private C1ViewColumn	m_QuantityPerUnitColumn		= null;
			private C1ViewColumn	m_UnitPriceColumn		= null;
			private C1ViewColumn	m_UnitsInStockColumn		= null;
			private C1ViewColumn	m_UnitsOnOrderColumn		= null;
			private C1ViewColumn	m_ReorderLevelColumn		= null;
			private C1ViewColumn	m_DiscontinuedColumn		= null;
		}
		#endregion
		#region Row class

		/// <summary>
		/// Typed row for Products: each property indexes the row with the matching column object
		/// taken from the owning view.
		/// </summary>
		[C1GeneratedMember]
		public class ProductsRow : C1TypedViewRow
		{
			/// <summary>
			/// Casts the base view, so a row attached to a view other than ProductsView throws
			/// InvalidCastException on any accessor.
			/// </summary>
			public ProductsView View
				{ get { return (ProductsView)base.View; } }

			// column accessors
			public int ProductID
			{
				// Unboxes straight to int with no null path; a null or non-int cell makes this
				// throw, so check IsProductIDNull first.
				get { return (int)this[View.ProductIDColumn]; }
				set { this[View.ProductIDColumn] = value; }
			}
			/// <summary>
			/// The guard to call before reading ProductID.
			/// </summary>
			public bool IsProductIDNull
				{ get { return this.IsNull(View.ProductIDColumn); } }
			/// <summary>
			/// Casting null to string yields null, but any non-string object, such as a database
			/// null marker, throws InvalidCastException.
			/// </summary>
			public string ProductName
			{
				get { return (string)this[View.ProductNameColumn]; }
				set { this[View.ProductNameColumn] = value; }
			}
			public bool IsProductNameNull
				{ get { return this.IsNull(View.ProductNameColumn); } }
			/// <summary>
			/// Same unboxing rule as ProductID: the boxed value must be exactly an int.
			/// </summary>
			public int SupplierID
			{
				get { return (int)this[View.SupplierIDColumn]; }
				set { this[View.SupplierIDColumn] = value; }
			}
			public bool IsSupplierIDNull
				{ get { return this.IsNull(View.SupplierIDColumn); } }
			/// <summary>
			/// Same unboxing rule as ProductID: the boxed value must be exactly an int.
			/// </summary>
			public int CategoryID
			{
				get { return (int)this[View.CategoryIDColumn]; }
				set { this[View.CategoryIDColumn] = value; }
			}
			public bool IsCategoryIDNull
				{ get { return this.IsNull(View.CategoryIDColumn); } }
			public string QuantityPerUnit
			{
				get { return (string)this[View.QuantityPerUnitColumn]; }
				set { this[View.QuantityPerUnitColumn] = value; }
			}
			public bool IsQuantityPerUnitNull
				{ get { return this.IsNull(View.QuantityPerUnitColumn); } }
			/// <summary>
			/// Unboxing to decimal requires a boxed decimal; a boxed double or int in this cell
			/// throws InvalidCastException.
			/// </summary>
			public decimal UnitPrice
			{
				get { return (decimal)this[View.UnitPriceColumn]; }
				set { this[View.UnitPriceColumn] = value; }
			}
			public bool IsUnitPriceNull
				{ get { return this.IsNull(View.UnitPriceColumn); } }
			/// <summary>
			/// Unboxing needs an exact boxed short: a cell holding a boxed int 5 throws rather than
			/// converting to 5.
			/// </summary>
			public short UnitsInStock
			{
				get { return (short)this[View.UnitsInStockColumn]; }
				set { this[View.UnitsInStockColumn] = value; }
			}
			public bool IsUnitsInStockNull
				{ get { return this.IsNull(View.UnitsInStockColumn); } }
			/// <summary>
			/// Same exact-short rule as UnitsInStock.
			/// </summary>
			public short UnitsOnOrder
			{
				get { return (short)this[View.UnitsOnOrderColumn]; }
				set { this[View.UnitsOnOrderColumn] = value; }
			}
			public bool IsUnitsOnOrderNull
				{ get { return this.IsNull(View.UnitsOnOrderColumn); } }
			/// <summary>
			/// Same exact-short rule as UnitsInStock.
			/// </summary>
			public short ReorderLevel
			{
				get { return (short)this[View.ReorderLevelColumn]; }
				set { this[View.ReorderLevelColumn] = value; }
			}
			public bool IsReorderLevelNull
				{ get { return this.IsNull(View.ReorderLevelColumn); } }
			/// <summary>
			/// Requires a boxed bool; a boxed 0 or 1 throws instead of converting.
			/// </summary>
			public bool Discontinued
			{
				get { return (bool)this[View.DiscontinuedColumn]; }
				set { this[View.DiscontinuedColumn] = value; }
			}
			public bool IsDiscontinuedNull
				{ get { return this.IsNull(View.DiscontinuedColumn); } }
		}
		#endregion
		#region EventArgs class

		// calculate column event argument class
		[C1GeneratedMember]
		public class ProductsCalculateColumnEventArgs : C1ViewColumnCalculateEventArgs
		{
			/// <summary>
			/// Hides the base Row with the typed row; reading it through a base-typed reference
			/// returns the untyped row instead.
			/// </summary>
			public new ProductsRow Row { get { return (ProductsRow)base.Row; } }
		}

		// row change event argument class
		[C1GeneratedMember]
		public class ProductsRowChangeEventArgs : C1ViewRowChangeEventArgs
		{
			/// <summary>
			/// Typed Row for both RowChanging and RowChanged handlers.
			/// </summary>
			public new ProductsRow Row { get { return (ProductsRow)base.Row; } }
		}

		// column change event argument class
		[C1GeneratedMember]
		public class ProductsColumnChangeEventArgs : C1ViewColumnChangeEventArgs
		{
			/// <summary>
			/// Typed Row for both ColumnChanging and ColumnChanged handlers.
			/// </summary>
			public new ProductsRow Row { get { return (ProductsRow)base.Row; } }
		}

		// row add new event argument class
		[C1GeneratedMember]
		public class ProductsRowAddNewEventArgs : C1ViewRowAddNewEventArgs
		{
			/// <summary>
			/// Typed view of the newly added row.
			/// </summary>
			public new ProductsRow Row { get { return (ProductsRow)base.Row; } }
		}

		// current changed event argument class
		[C1GeneratedMember]
		public class ProductsCurrentChangedEventArgs : C1ViewCurrentChangedEventArgs
		{
			/// <summary>
			/// Exposes View rather than Row, so current-changed handlers reach the current row
			/// through View.
			/// </summary>
			public new ProductsView View { get { return (ProductsView)base.View; } }
		}
		#endregion
		#endregion
		// ----------------------------------------------------------------- //
		#region class Order_Summaries

		// ================================================================= //
		#region View class

		[C1GeneratedMember]
		public class Order_SummariesView : C1TypedDataView
		{
			// delegates
			private Order_SummariesCalculateColumnEventHandler m_delegateCalculateCrudeColumnEventHandler;
			/// <summary>
			/// Suffix 1 holds RowChanging subscribers and suffix 2 holds RowChanged subscribers;
			/// the column-change pair below follows the same split.
			/// </summary>
			private Order_SummariesRowChangeEventHandler m_delegateCrudeRowChangeEventHandler1;
			private Order_SummariesRowChangeEventHandler m_delegateCrudeRowChangeEventHandler2;
			private Order_SummariesColumnChangeEventHandler m_delegateCrudeColumnChangeEventHandler1;
			private Order_SummariesColumnChangeEventHandler m_delegateCrudeColumnChangeEventHandler2;
			private Order_SummariesRowAddNewEventHandler m_delegateCrudeRowAddNewEventHandler;
			private Order_SummariesCurrentChangedEventHandler m_delegateCrudeCurrentChangedEventHandler;
			// calculate crude column event handler
			public event Order_SummariesCalculateColumnEventHandler CalculateColumn
			{
				// The += and -= combine and remove through Delegate.Combine and Delegate.Remove;
				// removing a handler that was never added leaves the list unchanged.
				add { m_delegateCalculateCrudeColumnEventHandler += value; }
				remove { m_delegateCalculateCrudeColumnEventHandler -= value; }
			}

			// row change crude event handler
			public event Order_SummariesRowChangeEventHandler RowChanging
			{
				// Stores into the suffix-1 field, which OnRowChanging reads.
				add { m_delegateCrudeRowChangeEventHandler1 += value; }
				remove { m_delegateCrudeRowChangeEventHandler1 -= value; }
			}

			// row change crude event handler
			public event Order_SummariesRowChangeEventHandler RowChanged
			{
				// Stores into the suffix-2 field, which OnRowChanged reads.
				add { m_delegateCrudeRowChangeEventHandler2 += value; }
				remove { m_delegateCrudeRowChangeEventHandler2 -= value; }
			}

			// column change crude event handler
			public event Order_SummariesColumnChangeEventHandler ColumnChanging
			{
				// Stores into the suffix-1 field, which OnColumnChanging reads.
				add { m_delegateCrudeColumnChangeEventHandler1 += value; }
				remove { m_delegateCrudeColumnChangeEventHandler1 -= value; }
			}

			// column change crude event handler
			public event Order_SummariesColumnChangeEventHandler ColumnChanged
			{
				// Stores into the suffix-2 field, which OnColumnChanged reads.
				add { m_delegateCrudeColumnChangeEventHandler2 += value; }
				remove { m_delegateCrudeColumnChangeEventHandler2 -= value; }
			}

			// row add new crude event handler
			public event Order_SummariesRowAddNewEventHandler RowAddNew
			{
				// Stores into the field that OnRowAddNew reads.
				add { m_delegateCrudeRowAddNewEventHandler += value; }
				remove { m_delegateCrudeRowAddNewEventHandler -= value; }
			}
			// row current changed event handler
			public event Order_SummariesCurrentChangedEventHandler CurrentChanged
			{
				// Stores into the field that OnCurrentChanged reads.
				add { m_delegateCrudeCurrentChangedEventHandler += value; }
				remove { m_delegateCrudeCurrentChangedEventHandler -= value; }
			}

			// create CrudeXXX events and objects
			protected override C1ViewRow CreateCrudeRow()
						{ return new Order_SummariesRow(); }
			/// <summary>
			/// Invokes the private delegate field directly; the cast works when e came from
			/// CreateCrudeCalculateColumnEventArgs, and handlers run before the base.
			/// </summary>
			protected override void OnCalculateColumn(C1ViewColumnCalculateEventArgs e)
			{
				if (m_delegateCalculateCrudeColumnEventHandler != null)
						m_delegateCalculateCrudeColumnEventHandler(this, (Order_SummariesCalculateColumnEventArgs)e);
				base.OnCalculateColumn(e);
			}
			protected override C1ViewColumnCalculateEventArgs CreateCrudeCalculateColumnEventArgs()
						{ return new Order_SummariesCalculateColumnEventArgs(); }
			/// <summary>
			/// Reads the suffix-1 field; swapping it with suffix 2 would deliver RowChanging to
			/// RowChanged subscribers.
			/// </summary>
			protected override void OnRowChanging(C1ViewRowChangeEventArgs e)
			{
				if (m_delegateCrudeRowChangeEventHandler1 != null)
					m_delegateCrudeRowChangeEventHandler1(this, (Order_SummariesRowChangeEventArgs)e);
				base.OnRowChanging(e);
			}
			/// <summary>
			/// Reads the suffix-2 field filled by the RowChanged accessor.
			/// </summary>
			protected override void OnRowChanged(C1ViewRowChangeEventArgs e)
			{
				if (m_delegateCrudeRowChangeEventHandler2 != null)
					m_delegateCrudeRowChangeEventHandler2(this, (Order_SummariesRowChangeEventArgs)e);
				base.OnRowChanged(e);
			}
			/// <summary>
			/// Shared by OnRowChanging and OnRowChanged; both cast to this type.
			/// </summary>
			protected override C1ViewRowChangeEventArgs CreateCrudeRowChangeEventArgs()
						{ return new Order_SummariesRowChangeEventArgs(); }
			/// <summary>
			/// Reads the suffix-1 field filled by the ColumnChanging accessor.
			/// </summary>
			protected override void OnColumnChanging(C1ViewColumnChangeEventArgs e)
			{
				if (m_delegateCrudeColumnChangeEventHandler1 != null)
					m_delegateCrudeColumnChangeEventHandler1(this, (Order_SummariesColumnChangeEventArgs)e);
				base.OnColumnChanging(e);
			}
			/// <summary>
			/// Reads the suffix-2 field filled by the ColumnChanged accessor.
			/// </summary>
			protected override void OnColumnChanged(C1ViewColumnChangeEventArgs e)
			{
				if (m_delegateCrudeColumnChangeEventHandler2 != null)
					m_delegateCrudeColumnChangeEventHandler2(this, (Order_SummariesColumnChangeEventArgs)e);
				base.OnColumnChanged(e);
			}
			protected override C1ViewColumnChangeEventArgs CreateCrudeColumnChangeEventArgs()
						{ return new Order_SummariesColumnChangeEventArgs(); }
			/// <summary>
			/// Cast relies on CreateCrudeRowAddNewEventArgs having produced e.
			/// </summary>
			protected override void OnRowAddNew(C1ViewRowAddNewEventArgs e)
			{
				if (m_delegateCrudeRowAddNewEventHandler != null)
					m_delegateCrudeRowAddNewEventHandler(this, (Order_SummariesRowAddNewEventArgs)e);
				base.OnRowAddNew(e);
			}
			protected override C1ViewRowAddNewEventArgs CreateCrudeRowAddNewEventArgs()
						{ return new Order_SummariesRowAddNewEventArgs(); }
			/// <summary>
			/// Cast relies on CreateCrudeCurrentChangedEventArgs having produced e.
			/// </summary>
			protected override void OnCurrentChanged(C1ViewCurrentChangedEventArgs e)
			{
				if (m_delegateCrudeCurrentChangedEventHandler != null)
					m_delegateCrudeCurrentChangedEventHandler(this, (Order_SummariesCurrentChangedEventArgs)e);
				base.OnCurrentChanged(e);
			}
			protected override C1ViewCurrentChangedEventArgs CreateCrudeCurrentChangedEventArgs()
						{ return new Order_SummariesCurrentChangedEventArgs(); }

			// column accessors
			private C1ViewColumn	m_SalespersonColumn		= null;
			/// <summary>
			/// Each field caches the matching column after its property's first lookup.
			/// </summary>
			private C1ViewColumn	m_CountryColumn		= null;
			private C1ViewColumn	m_CategoryColumn		= null;
			private C1ViewColumn	m_ProductColumn		= null;
			private C1ViewColumn	m_OrderDateColumn		= null;
			private C1ViewColumn	m_QuantityColumn		= null;
			private C1ViewColumn	m_UnitPriceColumn		= null;
			private C1ViewColumn	m_AmountColumn		= null;
			private C1ViewColumn	m_EmployeeIDColumn		= null;
			private C1ViewColumn	m_OrderIDColumn		= null;
			private C1ViewColumn	m_Order_Details_OrderIDColumn		= null;
			private C1ViewColumn	m_ProductIDColumn		= null;

			/// <summary>
			/// Browsable(false) hides the property from the designer's property grid. The getter
			/// looks the column up by name once and caches it; if the lookup returns null, nothing
			/// is cached and the lookup repeats on the next read.
			/// </summary>
			[Browsable(false)]
			public C1ViewColumn SalespersonColumn
			{
				get
				{
					if (m_SalespersonColumn == null)
						m_SalespersonColumn = Columns["Salesperson"];
					return m_SalespersonColumn;
				}
			}
			[Browsable(false)]
			public C1ViewColumn CountryColumn
			{
				get
				{
					if (m_CountryColumn == null)
						m_CountryColumn = Columns["Country"];
					return m_CountryColumn;
				}
			}
			[Browsable(false)]
			public C1ViewColumn CategoryColumn
			{
				get
				{
					if (m_CategoryColumn == null)
						m_CategoryColumn = Columns["Category"];
					return m_CategoryColumn;
				}
			}
			[Browsable(false)]
			public C1ViewColumn ProductColumn
			{
				get
				{
					if (m_ProductColumn == null)
						m_ProductColumn = Columns["Product"];
					return m_ProductColumn;
				}
			}
			[Browsable(false)]
			public C1ViewColumn OrderDateColumn
			{
				get
				{
					if (m_OrderDateColumn == null)
						m_OrderDateColumn = Columns["OrderDate"];
					return m_OrderDateColumn;
				}
			}
			[Browsable(false)]
			public C1ViewColumn QuantityColumn
			{
				get
				{
					if (m_QuantityColumn == null)
						m_QuantityColumn = Columns["Quantity"];
					return m_QuantityColumn;
				}
			}
			[Browsable(false)]
			public C1ViewColumn UnitPriceColumn
			{
				get
				{
					if (m_UnitPriceColumn == null)
						m_UnitPriceColumn = Columns["UnitPrice"];
					return m_UnitPriceColumn;
				}
			}
			[Browsable(false)]
			public C1ViewColumn AmountColumn
			{
				get
				{
					if (m_AmountColumn == null)
						m_AmountColumn = Columns["Amount"];
					return m_AmountColumn;
				}
			}
			[Browsable(false)]
			public C1ViewColumn EmployeeIDColumn
			{
				get
				{
					if (m_EmployeeIDColumn == null)
						m_EmployeeIDColumn = Columns["EmployeeID"];
					return m_EmployeeIDColumn;
				}
			}
			[Browsable(false)]
			public C1ViewColumn OrderIDColumn
			{
				get
				{
					if (m_OrderIDColumn == null)
						m_OrderIDColumn = Columns["OrderID"];
					return m_OrderIDColumn;
				}
			}
			[Browsable(false)]
			public C1ViewColumn Order_Details_OrderIDColumn
			{
				get
				{
					// The column name contains a space, "Order Details_OrderID", while the
					// property name uses an underscore; the lookup must use the spaced name.
					if (m_Order_Details_OrderIDColumn == null)
						m_Order_Details_OrderIDColumn = Columns["Order Details_OrderID"];
					return m_Order_Details_OrderIDColumn;
				}
			}
			[Browsable(false)]
			public C1ViewColumn ProductIDColumn
			{
				get
				{
					if (m_ProductIDColumn == null)
						m_ProductIDColumn = Columns["ProductID"];
					return m_ProductIDColumn;
				}
			}
			// overrides of object returned from collection
			[Browsable(false)]
			public new Order_SummariesRow this[int index]
				{ get { return (Order_SummariesRow)base[index]; } }
			/// <summary>
			/// Casts the base Current, so the typed row is returned with no copy or conversion.
			/// </summary>
			[Browsable(false)]
			public new Order_SummariesRow Current
				{ get { return (Order_SummariesRow)base.Current; } }

			/// <summary>
			/// Casts the owning set to C1DemoDataViewSet; a view placed in another set type throws
			/// InvalidCastException here.
			/// </summary>
			[Browsable(false)]
			public new C1DemoDataViewSet ViewSet
				{ get { return (C1DemoDataViewSet)base.ViewSet; } }
		}
		#endregion
		#region Row class

		/// <summary>
		/// Typed row for Order_Summaries, built by the view's CreateCrudeRow and reading cells
		/// through the view's cached column properties.
		/// </summary>
		[C1GeneratedMember]
		public class Order_SummariesRow : C1TypedViewRow
		{
			/// <summary>
			/// Throws InvalidCastException if the row's view is not an Order_SummariesView.
			/// </summary>
			public Order_SummariesView View
				{ get { return (Order_SummariesView)base.View; } }

			// column accessors
			public string Salesperson
			{
				// A null cell gives null; a non-string object throws InvalidCastException.
				get { return (string)this[View.SalespersonColumn]; }
				set { this[View.SalespersonColumn] = value; }
			}
			public bool IsSalespersonNull
				{ get { return this.IsNull(View.SalespersonColumn); } }
			public string Country
			{
				get { return (string)this[View.CountryColumn]; }
				set { this[View.CountryColumn] = value; }
			}
			public bool IsCountryNull
				{ get { return this.IsNull(View.CountryColumn); } }
			public string Category
			{
				get { return (string)this[View.CategoryColumn]; }
				set { this[View.CategoryColumn] = value; }
			}
			public bool IsCategoryNull
				{ get { return this.IsNull(View.CategoryColumn); } }
			public string Product
			{
				get { return (string)this[View.ProductColumn]; }
				set { this[View.ProductColumn] = value; }
			}
			public bool IsProductNull
				{ get { return this.IsNull(View.ProductColumn); } }
			/// <summary>
			/// Unboxes to DateTime with no null path; check IsOrderDateNull first.
			/// </summary>
			public System.DateTime OrderDate
			{
				get { return (System.DateTime)this[View.OrderDateColumn]; }
				set { this[View.OrderDateColumn] = value; }
			}
			public bool IsOrderDateNull
				{ get { return this.IsNull(View.OrderDateColumn); } }
			/// <summary>
			/// Needs an exact boxed short; a boxed int throws InvalidCastException.
			/// </summary>
			public short Quantity
			{
				get { return (short)this[View.QuantityColumn]; }
				set { this[View.QuantityColumn] = value; }
			}
			public bool IsQuantityNull
				{ get { return this.IsNull(View.QuantityColumn); } }
			/// <summary>
			/// Needs a boxed decimal, the same rule as the Products UnitPrice.
			/// </summary>
			public decimal UnitPrice
			{
				get { return (decimal)this[View.UnitPriceColumn]; }
				set { this[View.UnitPriceColumn] = value; }
			}
			public bool IsUnitPriceNull
				{ get { return this.IsNull(View.UnitPriceColumn); } }
			/// <summary>
			/// Has no setter, so typed code can read Amount through this property but cannot write
			/// it.
			/// </summary>
			public decimal Amount
			{
				get { return (decimal)this[View.AmountColumn]; }
			}
			public bool IsAmountNull
				{ get { return this.IsNull(View.AmountColumn); } }
			public int EmployeeID
			{
				get { return (int)this[View.EmployeeIDColumn]; }
				set { this[View.EmployeeIDColumn] = value; }
			}
			public bool IsEmployeeIDNull
				{ get { return this.IsNull(View.EmployeeIDColumn); } }
			public int OrderID
			{
				get { return (int)this[View.OrderIDColumn]; }
				set { this[View.OrderIDColumn] = value; }
			}
			public bool IsOrderIDNull
				{ get { return this.IsNull(View.OrderIDColumn); } }
			/// <summary>
			/// Uses the column named "Order Details_OrderID", separate from OrderID above.
			/// </summary>
			public int Order_Details_OrderID
			{
				get { return (int)this[View.Order_Details_OrderIDColumn]; }
				set { this[View.Order_Details_OrderIDColumn] = value; }
			}
			public bool IsOrder_Details_OrderIDNull
				{ get { return this.IsNull(View.Order_Details_OrderIDColumn); } }
			public int ProductID
			{
				get { return (int)this[View.ProductIDColumn]; }
				set { this[View.ProductIDColumn] = value; }
			}
			public bool IsProductIDNull
				{ get { return this.IsNull(View.ProductIDColumn); } }
		}
		#endregion
		#region EventArgs class

		// calculate column event argument class
		[C1GeneratedMember]
		public class Order_SummariesCalculateColumnEventArgs : C1ViewColumnCalculateEventArgs
		{
			/// <summary>
			/// Typed Row for calculate-column handlers of this view.
			/// </summary>
			public new Order_SummariesRow Row { get { return (Order_SummariesRow)base.Row; } }
		}

		// row change event argument class
		[C1GeneratedMember]
		public class Order_SummariesRowChangeEventArgs : C1ViewRowChangeEventArgs
		{
			/// <summary>
			/// Typed Row shared by RowChanging and RowChanged handlers.
			/// </summary>
			public new Order_SummariesRow Row { get { return (Order_SummariesRow)base.Row; } }
		}

		// column change event argument class
		[C1GeneratedMember]
		public class Order_SummariesColumnChangeEventArgs : C1ViewColumnChangeEventArgs
		{
			/// <summary>
			/// Typed Row shared by ColumnChanging and ColumnChanged handlers.
			/// </summary>
			public new Order_SummariesRow Row { get { return (Order_SummariesRow)base.Row; } }
		}

		// row add new event argument class
		[C1GeneratedMember]
		public class Order_SummariesRowAddNewEventArgs : C1ViewRowAddNewEventArgs
		{
			/// <summary>
			/// Typed view of the newly added row.
			/// </summary>
			public new Order_SummariesRow Row { get { return (Order_SummariesRow)base.Row; } }
		}

		// current changed event argument class
		[C1GeneratedMember]
		public class Order_SummariesCurrentChangedEventArgs : C1ViewCurrentChangedEventArgs
		{
			/// <summary>
			/// Exposes the typed view; handlers reach the current row through View.Current.
			/// </summary>
			public new Order_SummariesView View { get { return (Order_SummariesView)base.View; } }
		}
		#endregion
		#endregion
		// ----------------------------------------------------------------- //
		#region class Customers

		// ================================================================= //
		#region - Event handler definitions
		#region Calculate column event handler

		// calculate column event handler
		[C1GeneratedMember]
		public delegate void CustomersCalculateColumnEventHandler(object sender, CustomersCalculateColumnEventArgs e);
		#endregion
		#region Row change event handler
		// row change event handler
		[C1GeneratedMember]
		public delegate void CustomersRowChangeEventHandler(object sender, CustomersRowChangeEventArgs e);
		#endregion
		#region Column change event handler
		// column change event handler
		[C1GeneratedMember]
		public delegate void CustomersColumnChangeEventHandler(object sender, CustomersColumnChangeEventArgs e);
		#endregion
		#region Row add new event handler
		// row add new event handler
		[C1GeneratedMember]
		public delegate void CustomersRowAddNewEventHandler(object sender, CustomersRowAddNewEventArgs e);
		#endregion
		#region Current changed event handler
		// current changed event handler
		[C1GeneratedMember]
		public delegate void CustomersCurrentChangedEventHandler(object sender, CustomersCurrentChangedEventArgs e);
		#endregion
		#endregion
		#endregion
		// ----------------------------------------------------------------- //
		#region class Employee_Orders

		// ================================================================= //
		#region - Event handler definitions
		#region Calculate column event handler

		// calculate column event handler
		[C1GeneratedMember]
		public delegate void Employee_OrdersCalculateColumnEventHandler(object sender, Employee_OrdersCalculateColumnEventArgs e);
		#endregion
		#region Row change event handler
		// row change event handler
		[C1GeneratedMember]
		public delegate void Employee_OrdersRowChangeEventHandler(object sender, Employee_OrdersRowChangeEventArgs e);
		#endregion
		#region Column change event handler
		// column change event handler
		[C1GeneratedMember]
		public delegate void Employee_OrdersColumnChangeEventHandler(object sender, Employee_OrdersColumnChangeEventArgs e);
		#endregion
		#region Row add new event handler
		// row add new event handler
		[C1GeneratedMember]
		public delegate void Employee_OrdersRowAddNewEventHandler(object sender, Employee_OrdersRowAddNewEventArgs e);
		#endregion
		#region Current changed event handler
		// current changed event handler
		[C1GeneratedMember]
		public delegate void Employee_OrdersCurrentChangedEventHandler(object sender, Employee_OrdersCurrentChangedEventArgs e);
		#endregion
		#endregion
		#endregion
	}
}
