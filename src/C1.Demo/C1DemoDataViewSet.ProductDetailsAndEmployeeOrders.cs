/*
 * Wraps an untyped view set with strongly typed views, rows and event arguments, so callers read
 * cells as string, decimal, short, bool, int or DateTime and subscribe to events that hand them
 * the matching row or view type. The base view calls the CreateCrude factory overrides to build
 * row and event-argument objects, then passes those objects back into the On overrides. Each On
 * override raises the typed event first and then calls the base implementation. Rows reach their
 * cells through the owning view's column properties, which look a column up by name on first use
 * and cache it. The Is...Null properties let callers test a cell before a typed getter casts it.
 */
namespace C1.Demo
{
	using System;
	using System.Data;
	using System.ComponentModel;
	using C1.C1DataExtender;
	
	/// <summary>
	///Represents a strongly typed DataViewSet
	///</summary>
	public partial class C1DemoDataViewSet : C1.C1DataExtender.C1TypedDataViewSet
	{
		
		/// <summary>
		///Represents strongly typed DataView named Product_DetailsView
		///</summary>
		public partial class Product_DetailsView : C1.C1DataExtender.C1TypedDataView
		{

            /// <summary>
            /// Raises the typed RowChanged handlers before the base handling runs. The cast to
            /// Product_DetailsRowChangeEventArgs succeeds because CreateCrudeRowChangeEventArgs
            /// below supplies that type; arguments of any other type would make the cast throw
            /// InvalidCastException before any handler runs.
            /// </summary>
            protected override void OnRowChanged(C1ViewRowChangeEventArgs e)
            {
                if ((this.__RowChangedEvent != null))
                {
                    __RowChangedEvent(this, ((Product_DetailsRowChangeEventArgs)(e)));
                }
                base.OnRowChanged(e);
            }

            /// <summary>
            /// Factory the base view uses when it needs row-change arguments; returning the derived
            /// type here is what lets OnRowChanged cast them and gives handlers a typed Row
            /// property.
            /// </summary>
            protected override C1ViewRowChangeEventArgs CreateCrudeRowChangeEventArgs()
            {
                return new Product_DetailsRowChangeEventArgs();
            }

            /// <summary>
            /// Column-changing handlers run first, then the base; the cast relies on
            /// CreateCrudeColumnChangeEventArgs returning Product_DetailsColumnChangeEventArgs.
            /// </summary>
            protected override void OnColumnChanging(C1ViewColumnChangeEventArgs e)
            {
                if ((this.__ColumnChangingEvent != null))
                {
                    __ColumnChangingEvent(this, ((Product_DetailsColumnChangeEventArgs)(e)));
                }
                base.OnColumnChanging(e);
            }

            /// <summary>
            /// Same shape as OnColumnChanging, but for the notification after the change; both
            /// casts rely on the one argument type from CreateCrudeColumnChangeEventArgs.
            /// </summary>
            protected override void OnColumnChanged(C1ViewColumnChangeEventArgs e)
            {
                if ((this.__ColumnChangedEvent != null))
                {
                    __ColumnChangedEvent(this, ((Product_DetailsColumnChangeEventArgs)(e)));
                }
                base.OnColumnChanged(e);
            }

            /// <summary>
            /// Supplies the single argument type used by both the column-changing and
            /// column-changed notifications.
            /// </summary>
            protected override C1ViewColumnChangeEventArgs CreateCrudeColumnChangeEventArgs()
            {
                return new Product_DetailsColumnChangeEventArgs();
            }

            /// <summary>
            /// Raises typed RowAddNew handlers with the row being added, then the base; the cast
            /// depends on CreateCrudeRowAddNewEventArgs.
            /// </summary>
            protected override void OnRowAddNew(C1ViewRowAddNewEventArgs e)
            {
                if ((this.__RowAddNewEvent != null))
                {
                    __RowAddNewEvent(this, ((Product_DetailsRowAddNewEventArgs)(e)));
                }
                base.OnRowAddNew(e);
            }

            /// <summary>
            /// Supplies the argument type that OnRowAddNew casts to.
            /// </summary>
            protected override C1ViewRowAddNewEventArgs CreateCrudeRowAddNewEventArgs()
            {
                return new Product_DetailsRowAddNewEventArgs();
            }

            /// <summary>
            /// Typed handlers receive arguments whose View property is already narrowed to
            /// Product_DetailsView; the base runs after them.
            /// </summary>
            protected override void OnCurrentChanged(C1ViewCurrentChangedEventArgs e)
            {
                if ((this.__CurrentChangedEvent != null))
                {
                    __CurrentChangedEvent(this, ((Product_DetailsCurrentChangedEventArgs)(e)));
                }
                base.OnCurrentChanged(e);
            }

            /// <summary>
            /// Supplies the argument type that OnCurrentChanged casts to.
            /// </summary>
            protected override C1ViewCurrentChangedEventArgs CreateCrudeCurrentChangedEventArgs()
            {
                return new Product_DetailsCurrentChangedEventArgs();
            }
			
			/// <summary>
			/// Column caches, one per column of this view, each starting null; in
			/// Employee_OrdersView the same kind of field is filled on the first read of its column
			/// property by a lookup by name.
			/// </summary>
			private C1ViewColumn m_ProductColumn = null;
			
			private C1ViewColumn m_CategoryColumn = null;
			
			private C1ViewColumn m_SupplierColumn = null;
			
			private C1ViewColumn m_QuantityPerUnitColumn = null;
			
			private C1ViewColumn m_UnitPriceColumn = null;
			
			private C1ViewColumn m_UnitsInStockColumn = null;
			
			private C1ViewColumn m_UnitsOnOrderColumn = null;
			
			private C1ViewColumn m_ReorderLevelColumn = null;
			
			private C1ViewColumn m_DiscontinuedColumn = null;
			
			private C1ViewColumn m_ProductIDColumn = null;
			
			/// <summary>
			/// Nothing to set up here; the state lives in the base view and the column caches
			/// above.
			/// </summary>
			public Product_DetailsView()
			{
			}
		}
		
		/// <summary>
		///Represents strongly typed DataViewRow.
		///</summary>
		[C1.C1DataExtender.Design.C1GeneratedMemberAttribute()]
		public class Product_DetailsRow : C1.C1DataExtender.C1TypedViewRow
		{
			
			/// <summary>
			///Gets typed view the to which DataViewRow corresponds.
			///</summary>
			public Product_DetailsView View
			{
				// Casts the base view; the cast holds only while this row belongs to a
				// Product_DetailsView, and every typed getter and setter below goes through it to
				// find its column.
				get
				{
					return ((Product_DetailsView)(base.View));
				}
			}
			
			/// <summary>
			/// The getter reads the cell through the view's column object and casts it to string;
			/// the setter stores the value through the same base indexer.
			/// </summary>
			public string Product
			{
				get
				{
					return ((string)(this[this.View.ProductColumn]));
				}
				set
				{
					this[this.View.ProductColumn] = value;
				}
			}
			
			/// <summary>
			/// Delegates to the base IsNull for the Product column; test it before reading a cell
			/// that may be empty.
			/// </summary>
			public bool IsProductNull
			{
				get
				{
					return this.IsNull(this.View.ProductColumn);
				}
			}
			
			public string Category
			{
				get
				{
					return ((string)(this[this.View.CategoryColumn]));
				}
				set
				{
					this[this.View.CategoryColumn] = value;
				}
			}
			
			public bool IsCategoryNull
			{
				get
				{
					return this.IsNull(this.View.CategoryColumn);
				}
			}
			
			public string Supplier
			{
				get
				{
					return ((string)(this[this.View.SupplierColumn]));
				}
				set
				{
					this[this.View.SupplierColumn] = value;
				}
			}
			
			public bool IsSupplierNull
			{
				get
				{
					return this.IsNull(this.View.SupplierColumn);
				}
			}
			
			public string QuantityPerUnit
			{
				get
				{
					return ((string)(this[this.View.QuantityPerUnitColumn]));
				}
				set
				{
					this[this.View.QuantityPerUnitColumn] = value;
				}
			}
			
			public bool IsQuantityPerUnitNull
			{
				get
				{
					return this.IsNull(this.View.QuantityPerUnitColumn);
				}
			}
			
			/// <summary>
			/// Unboxing needs the cell to hold a boxed decimal exactly: a boxed 18.00m reads fine,
			/// but a boxed double 18.0 throws InvalidCastException, and an empty cell fails too, so
			/// check IsUnitPriceNull first.
			/// </summary>
			public decimal UnitPrice
			{
				get
				{
					return ((decimal)(this[this.View.UnitPriceColumn]));
				}
				set
				{
					this[this.View.UnitPriceColumn] = value;
				}
			}
			
			/// <summary>
			/// Guard for UnitPrice, since a null cell cannot be unboxed to decimal.
			/// </summary>
			public bool IsUnitPriceNull
			{
				get
				{
					return this.IsNull(this.View.UnitPriceColumn);
				}
			}
			
			/// <summary>
			/// The cell must hold a boxed short: a boxed int 5 throws on unboxing even though 5
			/// fits in a short.
			/// </summary>
			public short UnitsInStock
			{
				get
				{
					return ((short)(this[this.View.UnitsInStockColumn]));
				}
				set
				{
					this[this.View.UnitsInStockColumn] = value;
				}
			}
			
			public bool IsUnitsInStockNull
			{
				get
				{
					return this.IsNull(this.View.UnitsInStockColumn);
				}
			}
			
			/// <summary>
			/// Same unboxing rule as UnitsInStock; check IsUnitsOnOrderNull first when the cell may
			/// be empty.
			/// </summary>
			public short UnitsOnOrder
			{
				get
				{
					return ((short)(this[this.View.UnitsOnOrderColumn]));
				}
				set
				{
					this[this.View.UnitsOnOrderColumn] = value;
				}
			}
			
			public bool IsUnitsOnOrderNull
			{
				get
				{
					return this.IsNull(this.View.UnitsOnOrderColumn);
				}
			}
			
			/// <summary>
			/// Unboxes to short under the same rule; an empty cell throws rather than reading as 0.
			/// </summary>
			public short ReorderLevel
			{
				get
				{
					return ((short)(this[this.View.ReorderLevelColumn]));
				}
				set
				{
					this[this.View.ReorderLevelColumn] = value;
				}
			}
			
			public bool IsReorderLevelNull
			{
				get
				{
					return this.IsNull(this.View.ReorderLevelColumn);
				}
			}
			
			/// <summary>
			/// Needs a boxed bool; an empty cell cannot read as false, so IsDiscontinuedNull is
			/// what tells an unset value apart from false.
			/// </summary>
			public bool Discontinued
			{
				get
				{
					return ((bool)(this[this.View.DiscontinuedColumn]));
				}
				set
				{
					this[this.View.DiscontinuedColumn] = value;
				}
			}
			
			public bool IsDiscontinuedNull
			{
				get
				{
					return this.IsNull(this.View.DiscontinuedColumn);
				}
			}
			
			/// <summary>
			/// Unboxes to int; a boxed long or short fails the cast even when its value fits.
			/// </summary>
			public int ProductID
			{
				get
				{
					return ((int)(this[this.View.ProductIDColumn]));
				}
				set
				{
					this[this.View.ProductIDColumn] = value;
				}
			}
			
			/// <summary>
			/// Guard before reading ProductID, whose int unboxing fails on an empty cell.
			/// </summary>
			public bool IsProductIDNull
			{
				get
				{
					return this.IsNull(this.View.ProductIDColumn);
				}
			}
		}
		
		/// <summary>
		///Represents event argument of C1DemoDataViewSet.Product_Details.CalculateColumnEventHandler.
		///</summary>
		[C1.C1DataExtender.Design.C1GeneratedMemberAttribute()]
		public class Product_DetailsCalculateColumnEventArgs : C1.C1DataExtender.C1ViewColumnCalculateEventArgs
		{
			
			/// <summary>
			/// Narrows the base row so column-calculation handlers can use the typed properties;
			/// the cast holds for rows of a Product_DetailsView.
			/// </summary>
			public Product_DetailsRow Row
			{
				get
				{
					return ((Product_DetailsRow)(base.Row));
				}
			}
		}
		
		/// <summary>
		///Represents event argument of C1DemoDataViewSet.Product_Details.RowChangingEventHandler and
		///C1DemoDataViewSet.Product_Details.RowChangedEventHand.
		///</summary>
		[C1.C1DataExtender.Design.C1GeneratedMemberAttribute()]
		public class Product_DetailsRowChangeEventArgs : C1.C1DataExtender.C1ViewRowChangeEventArgs
		{
			
			/// <summary>
			/// Typed row for both row-changing and row-changed handlers; one class serves both
			/// because the view creates a single kind of row-change arguments.
			/// </summary>
			public Product_DetailsRow Row
			{
				get
				{
					return ((Product_DetailsRow)(base.Row));
				}
			}
		}
		
		/// <summary>
		///Represents event argument of C1DemoDataViewSet.Product_Details.ColumnChangingEventHandler and
		///C1DemoDataViewSet.Product_Details.ColumnChangedEventHandler.
		///</summary>
		[C1.C1DataExtender.Design.C1GeneratedMemberAttribute()]
		public class Product_DetailsColumnChangeEventArgs : C1.C1DataExtender.C1ViewColumnChangeEventArgs
		{
			
			/// <summary>
			/// Typed row whose column is changing or has changed, shared by both column
			/// notifications.
			/// </summary>
			public Product_DetailsRow Row
			{
				get
				{
					return ((Product_DetailsRow)(base.Row));
				}
			}
		}
		
		/// <summary>
		///Represents event argument of C1DemoDataViewSet.Product_Details.RowAddNewEventHandler.
		///</summary>
		[C1.C1DataExtender.Design.C1GeneratedMemberAttribute()]
		public class Product_DetailsRowAddNewEventArgs : C1.C1DataExtender.C1ViewRowAddNewEventArgs
		{
			
			/// <summary>
			/// Typed row being added, through which a handler can set values with the typed
			/// setters.
			/// </summary>
			public Product_DetailsRow Row
			{
				get
				{
					return ((Product_DetailsRow)(base.Row));
				}
			}
		}
		
		/// <summary>
		///Represents event argument of C1DemoDataViewSet.Product_Details.CurrentChangedEventHandler.
		///</summary>
		[C1.C1DataExtender.Design.C1GeneratedMemberAttribute()]
		public class Product_DetailsCurrentChangedEventArgs : C1.C1DataExtender.C1ViewCurrentChangedEventArgs
		{
			
			/// <summary>
			/// Exposes the view whose current position moved, narrowed to Product_DetailsView,
			/// rather than a row.
			/// </summary>
			public Product_DetailsView View
			{
				get
				{
					return ((Product_DetailsView)(base.View));
				}
			}
		}
		
		/// <summary>
		///Represents strongly typed DataView named Employee_OrdersView
		///</summary>
		[C1.C1DataExtender.Design.C1GeneratedMemberAttribute()]
		public class Employee_OrdersView : C1.C1DataExtender.C1TypedDataView
		{
			
			/// <summary>
			/// Backing delegates for the events below; each is null while it has no subscribers,
			/// which is what the On overrides test before invoking.
			/// </summary>
			private Employee_OrdersCalculateColumnEventHandler CalculateColumnEvent;
			
			private Employee_OrdersRowChangeEventHandler RowChangingEvent;
			
			private Employee_OrdersRowChangeEventHandler RowChangedEvent;
			
			private Employee_OrdersColumnChangeEventHandler ColumnChangingEvent;
			
			private Employee_OrdersColumnChangeEventHandler ColumnChangedEvent;
			
			private Employee_OrdersRowAddNewEventHandler RowAddNewEvent;
			
			private Employee_OrdersCurrentChangedEventHandler CurrentChangedEvent;
			
			/// <summary>
			/// MethodImplOptions.Synchronized on these instance accessors takes a lock on the view
			/// itself, so concurrent adds and removes on one view do not lose each other's
			/// handlers. Removing a handler that was never added leaves the list unchanged.
			/// </summary>
			public event Employee_OrdersCalculateColumnEventHandler CalculateColumn
			{
				[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
				add
				{
					this.CalculateColumnEvent += value;
				}
				[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
				remove
				{
					this.CalculateColumnEvent -= value;
				}
			}
			
			/// <summary>
			/// Raised from OnRowChanging, before the base implementation runs.
			/// </summary>
			public event Employee_OrdersRowChangeEventHandler RowChanging
			{
				[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
				add
				{
					this.RowChangingEvent += value;
				}
				[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
				remove
				{
					this.RowChangingEvent -= value;
				}
			}
			
			/// <summary>
			/// Raised from OnRowChanged with the same argument type as RowChanging.
			/// </summary>
			public event Employee_OrdersRowChangeEventHandler RowChanged
			{
				[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
				add
				{
					this.RowChangedEvent += value;
				}
				[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
				remove
				{
					this.RowChangedEvent -= value;
				}
			}
			
			/// <summary>
			/// Raised from OnColumnChanging, ahead of the base handling.
			/// </summary>
			public event Employee_OrdersColumnChangeEventHandler ColumnChanging
			{
				[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
				add
				{
					this.ColumnChangingEvent += value;
				}
				[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
				remove
				{
					this.ColumnChangingEvent -= value;
				}
			}
			
			/// <summary>
			/// Raised from OnColumnChanged; shares its argument type with ColumnChanging.
			/// </summary>
			public event Employee_OrdersColumnChangeEventHandler ColumnChanged
			{
				[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
				add
				{
					this.ColumnChangedEvent += value;
				}
				[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
				remove
				{
					this.ColumnChangedEvent -= value;
				}
			}
			
			/// <summary>
			/// Raised from OnRowAddNew with the typed new row.
			/// </summary>
			public event Employee_OrdersRowAddNewEventHandler RowAddNew
			{
				[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
				add
				{
					this.RowAddNewEvent += value;
				}
				[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
				remove
				{
					this.RowAddNewEvent -= value;
				}
			}
			
			/// <summary>
			/// Raised from OnCurrentChanged; handlers read the new current row through the view's
			/// Current property.
			/// </summary>
			public event Employee_OrdersCurrentChangedEventHandler CurrentChanged
			{
				[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
				add
				{
					this.CurrentChangedEvent += value;
				}
				[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
				remove
				{
					this.CurrentChangedEvent -= value;
				}
			}
			
			/// <summary>
			/// Hidden from property browsers. On the first read the column named "Country" is
			/// fetched from Columns and cached; later reads return the cached object. If the lookup
			/// yields null the cache stays null and the next read searches again.
			/// </summary>
			[System.ComponentModel.BrowsableAttribute(false)]
			public C1ViewColumn CountryColumn
			{
				get
				{
					if ((this.m_CountryColumn == null))
					{
						this.m_CountryColumn = this.Columns["Country"];
					}
					return this.m_CountryColumn;
				}
			}
			
			/// <summary>
			/// Same lazy lookup keyed by "Category"; this cache field belongs to this view and is
			/// separate from Product_DetailsView's field of the same name.
			/// </summary>
			[System.ComponentModel.BrowsableAttribute(false)]
			public C1ViewColumn CategoryColumn
			{
				get
				{
					if ((this.m_CategoryColumn == null))
					{
						this.m_CategoryColumn = this.Columns["Category"];
					}
					return this.m_CategoryColumn;
				}
			}
			
			/// <summary>
			/// Lazy lookup keyed by "Salesperson", cached in m_SalespersonColumn.
			/// </summary>
			[System.ComponentModel.BrowsableAttribute(false)]
			public C1ViewColumn SalespersonColumn
			{
				get
				{
					if ((this.m_SalespersonColumn == null))
					{
						this.m_SalespersonColumn = this.Columns["Salesperson"];
					}
					return this.m_SalespersonColumn;
				}
			}
			
			[System.ComponentModel.BrowsableAttribute(false)]
			public C1ViewColumn ProductColumn
			{
				get
				{
					if ((this.m_ProductColumn == null))
					{
						this.m_ProductColumn = this.Columns["Product"];
					}
					return this.m_ProductColumn;
				}
			}
			
			/// <summary>
			/// Lazy lookup keyed by "OrderDate"; the OrderDate row property unboxes this column's
			/// cells as DateTime.
			/// </summary>
			[System.ComponentModel.BrowsableAttribute(false)]
			public C1ViewColumn OrderDateColumn
			{
				get
				{
					if ((this.m_OrderDateColumn == null))
					{
						this.m_OrderDateColumn = this.Columns["OrderDate"];
					}
					return this.m_OrderDateColumn;
				}
			}
			
			[System.ComponentModel.BrowsableAttribute(false)]
			public C1ViewColumn QuantityColumn
			{
				get
				{
					if ((this.m_QuantityColumn == null))
					{
						this.m_QuantityColumn = this.Columns["Quantity"];
					}
					return this.m_QuantityColumn;
				}
			}
			
			[System.ComponentModel.BrowsableAttribute(false)]
			public C1ViewColumn UnitPriceColumn
			{
				get
				{
					if ((this.m_UnitPriceColumn == null))
					{
						this.m_UnitPriceColumn = this.Columns["UnitPrice"];
					}
					return this.m_UnitPriceColumn;
				}
			}
			
			/// <summary>
			/// Lazy lookup keyed by "EmployeeID"; the row reads it as int.
			/// </summary>
			[System.ComponentModel.BrowsableAttribute(false)]
			public C1ViewColumn EmployeeIDColumn
			{
				get
				{
					if ((this.m_EmployeeIDColumn == null))
					{
						this.m_EmployeeIDColumn = this.Columns["EmployeeID"];
					}
					return this.m_EmployeeIDColumn;
				}
			}
			
			/// <summary>
			/// Lazy lookup keyed by "OrderID", distinct from the Order_Details_OrderID column
			/// below.
			/// </summary>
			[System.ComponentModel.BrowsableAttribute(false)]
			public C1ViewColumn OrderIDColumn
			{
				get
				{
					if ((this.m_OrderIDColumn == null))
					{
						this.m_OrderIDColumn = this.Columns["OrderID"];
					}
					return this.m_OrderIDColumn;
				}
			}
			
			[System.ComponentModel.BrowsableAttribute(false)]
			public C1ViewColumn Order_Details_OrderIDColumn
			{
				get
				{
					if ((this.m_Order_Details_OrderIDColumn == null))
					{
						// The lookup key "Order Details_OrderID" contains a space and so differs
						// from the property name; the string must match the column name exactly,
						// otherwise the lookup will not find the column.
						this.m_Order_Details_OrderIDColumn = this.Columns["Order Details_OrderID"];
					}
					return this.m_Order_Details_OrderIDColumn;
				}
			}
			
			[System.ComponentModel.BrowsableAttribute(false)]
			public C1ViewColumn ProductIDColumn
			{
				get
				{
					if ((this.m_ProductIDColumn == null))
					{
						this.m_ProductIDColumn = this.Columns["ProductID"];
					}
					return this.m_ProductIDColumn;
				}
			}
			
			/// <summary>
			/// Casts the base row at the position; the cast holds because CreateCrudeRow makes each
			/// row of this view an Employee_OrdersRow. The base indexer decides what happens for an
			/// index out of range.
			/// </summary>
			[System.ComponentModel.BrowsableAttribute(false)]
			public Employee_OrdersRow this[int index]
			{
				get
				{
					return ((Employee_OrdersRow)(base[index]));
				}
			}
			
			/// <summary>
			/// If the base reports no current row as null, this returns null too, since a reference
			/// cast of null yields null.
			/// </summary>
			[System.ComponentModel.BrowsableAttribute(false)]
			public Employee_OrdersRow Current
			{
				get
				{
					return ((Employee_OrdersRow)(base.Current));
				}
			}
			
			/// <summary>
			/// Narrows the owning set to C1DemoDataViewSet, so callers reach its members without a
			/// cast of their own.
			/// </summary>
			[System.ComponentModel.BrowsableAttribute(false)]
			public C1DemoDataViewSet ViewSet
			{
				get
				{
					return ((C1DemoDataViewSet)(base.ViewSet));
				}
			}
			
			/// <summary>
			/// Factory the base calls to make row objects; returning Employee_OrdersRow here is
			/// what makes the casts in the indexer, Current and each event argument's Row property
			/// succeed.
			/// </summary>
			protected override C1ViewRow CreateCrudeRow()
			{
				return new Employee_OrdersRow();
			}
			
			/// <summary>
			/// Raises typed CalculateColumn handlers, then the base; the cast relies on
			/// CreateCrudeCalculateColumnEventArgs below.
			/// </summary>
			protected override void OnCalculateColumn(C1ViewColumnCalculateEventArgs e)
			{
				if ((this.CalculateColumnEvent != null))
				{
					CalculateColumnEvent(this, ((Employee_OrdersCalculateColumnEventArgs)(e)));
				}
				base.OnCalculateColumn(e);
			}
			
			/// <summary>
			/// Supplies the argument type OnCalculateColumn casts to, whose Row is typed.
			/// </summary>
			protected override C1ViewColumnCalculateEventArgs CreateCrudeCalculateColumnEventArgs()
			{
				return new Employee_OrdersCalculateColumnEventArgs();
			}
			
			/// <summary>
			/// Typed RowChanging handlers see the row before the base implementation runs.
			/// </summary>
			protected override void OnRowChanging(C1ViewRowChangeEventArgs e)
			{
				if ((this.RowChangingEvent != null))
				{
					RowChangingEvent(this, ((Employee_OrdersRowChangeEventArgs)(e)));
				}
				base.OnRowChanging(e);
			}
			
			/// <summary>
			/// Typed RowChanged handlers run before the base implementation.
			/// </summary>
			protected override void OnRowChanged(C1ViewRowChangeEventArgs e)
			{
				if ((this.RowChangedEvent != null))
				{
					RowChangedEvent(this, ((Employee_OrdersRowChangeEventArgs)(e)));
				}
				base.OnRowChanged(e);
			}
			
			/// <summary>
			/// One argument type backs both RowChanging and RowChanged, so both casts succeed.
			/// </summary>
			protected override C1ViewRowChangeEventArgs CreateCrudeRowChangeEventArgs()
			{
				return new Employee_OrdersRowChangeEventArgs();
			}
			
			/// <summary>
			/// Typed ColumnChanging handlers run first; the cast relies on
			/// CreateCrudeColumnChangeEventArgs.
			/// </summary>
			protected override void OnColumnChanging(C1ViewColumnChangeEventArgs e)
			{
				if ((this.ColumnChangingEvent != null))
				{
					ColumnChangingEvent(this, ((Employee_OrdersColumnChangeEventArgs)(e)));
				}
				base.OnColumnChanging(e);
			}
			
			/// <summary>
			/// Typed ColumnChanged handlers run first, sharing the argument type with
			/// ColumnChanging.
			/// </summary>
			protected override void OnColumnChanged(C1ViewColumnChangeEventArgs e)
			{
				if ((this.ColumnChangedEvent != null))
				{
					ColumnChangedEvent(this, ((Employee_OrdersColumnChangeEventArgs)(e)));
				}
				base.OnColumnChanged(e);
			}
			
			/// <summary>
			/// Supplies the one column-change argument type used by both column notifications.
			/// </summary>
			protected override C1ViewColumnChangeEventArgs CreateCrudeColumnChangeEventArgs()
			{
				return new Employee_OrdersColumnChangeEventArgs();
			}
			
			/// <summary>
			/// Typed RowAddNew handlers receive the new row before the base runs.
			/// </summary>
			protected override void OnRowAddNew(C1ViewRowAddNewEventArgs e)
			{
				if ((this.RowAddNewEvent != null))
				{
					RowAddNewEvent(this, ((Employee_OrdersRowAddNewEventArgs)(e)));
				}
				base.OnRowAddNew(e);
			}
			
			/// <summary>
			/// Supplies the argument type OnRowAddNew casts to.
			/// </summary>
			protected override C1ViewRowAddNewEventArgs CreateCrudeRowAddNewEventArgs()
			{
				return new Employee_OrdersRowAddNewEventArgs();
			}
			
			/// <summary>
			/// Typed CurrentChanged handlers run before the base implementation.
			/// </summary>
			protected override void OnCurrentChanged(C1ViewCurrentChangedEventArgs e)
			{
				if ((this.CurrentChangedEvent != null))
				{
					CurrentChangedEvent(this, ((Employee_OrdersCurrentChangedEventArgs)(e)));
				}
				base.OnCurrentChanged(e);
			}
			
			/// <summary>
			/// Supplies the argument type OnCurrentChanged casts to, whose View is typed.
			/// </summary>
			protected override C1ViewCurrentChangedEventArgs CreateCrudeCurrentChangedEventArgs()
			{
				return new Employee_OrdersCurrentChangedEventArgs();
			}
			
			/// <summary>
			/// Column caches, each null until its column property looks the column up by name.
			/// </summary>
			private C1ViewColumn m_CountryColumn = null;
			
			private C1ViewColumn m_CategoryColumn = null;
			
			private C1ViewColumn m_SalespersonColumn = null;
			
			private C1ViewColumn m_ProductColumn = null;
			
			private C1ViewColumn m_OrderDateColumn = null;
			
			private C1ViewColumn m_QuantityColumn = null;
			
			private C1ViewColumn m_UnitPriceColumn = null;
			
			private C1ViewColumn m_EmployeeIDColumn = null;
			
			private C1ViewColumn m_OrderIDColumn = null;
			
			private C1ViewColumn m_Order_Details_OrderIDColumn = null;
			
			private C1ViewColumn m_ProductIDColumn = null;
			
			/// <summary>
			/// Nothing to set up here; columns are found lazily through the properties above.
			/// </summary>
			public Employee_OrdersView()
			{
			}
		}
		
		/// <summary>
		///Represents strongly typed DataViewRow.
		///</summary>
		[C1.C1DataExtender.Design.C1GeneratedMemberAttribute()]
		public class Employee_OrdersRow : C1.C1DataExtender.C1TypedViewRow
		{
			
			/// <summary>
			///Gets typed view the to which DataViewRow corresponds.
			///</summary>
			public Employee_OrdersView View
			{
				// Casts the base view; the column properties each typed accessor uses come from
				// it, so the row must belong to an Employee_OrdersView.
				get
				{
					return ((Employee_OrdersView)(base.View));
				}
			}
			
			/// <summary>
			/// Reads and writes the "Country" cell through the view's cached column, cast to
			/// string.
			/// </summary>
			public string Country
			{
				get
				{
					return ((string)(this[this.View.CountryColumn]));
				}
				set
				{
					this[this.View.CountryColumn] = value;
				}
			}
			
			/// <summary>
			/// Delegates to the base IsNull for the Country column.
			/// </summary>
			public bool IsCountryNull
			{
				get
				{
					return this.IsNull(this.View.CountryColumn);
				}
			}
			
			public string Category
			{
				get
				{
					return ((string)(this[this.View.CategoryColumn]));
				}
				set
				{
					this[this.View.CategoryColumn] = value;
				}
			}
			
			public bool IsCategoryNull
			{
				get
				{
					return this.IsNull(this.View.CategoryColumn);
				}
			}
			
			public string Salesperson
			{
				get
				{
					return ((string)(this[this.View.SalespersonColumn]));
				}
				set
				{
					this[this.View.SalespersonColumn] = value;
				}
			}
			
			public bool IsSalespersonNull
			{
				get
				{
					return this.IsNull(this.View.SalespersonColumn);
				}
			}
			
			public string Product
			{
				get
				{
					return ((string)(this[this.View.ProductColumn]));
				}
				set
				{
					this[this.View.ProductColumn] = value;
				}
			}
			
			public bool IsProductNull
			{
				get
				{
					return this.IsNull(this.View.ProductColumn);
				}
			}
			
			/// <summary>
			/// Unboxes to DateTime; an empty cell fails the unboxing, so check IsOrderDateNull
			/// first.
			/// </summary>
			public System.DateTime OrderDate
			{
				get
				{
					return ((System.DateTime)(this[this.View.OrderDateColumn]));
				}
				set
				{
					this[this.View.OrderDateColumn] = value;
				}
			}
			
			public bool IsOrderDateNull
			{
				get
				{
					return this.IsNull(this.View.OrderDateColumn);
				}
			}
			
			/// <summary>
			/// The cell must hold a boxed short; a boxed int 3 throws on unboxing although 3 fits.
			/// </summary>
			public short Quantity
			{
				get
				{
					return ((short)(this[this.View.QuantityColumn]));
				}
				set
				{
					this[this.View.QuantityColumn] = value;
				}
			}
			
			public bool IsQuantityNull
			{
				get
				{
					return this.IsNull(this.View.QuantityColumn);
				}
			}
			
			/// <summary>
			/// Needs a boxed decimal exactly; a boxed double fails the unboxing.
			/// </summary>
			public decimal UnitPrice
			{
				get
				{
					return ((decimal)(this[this.View.UnitPriceColumn]));
				}
				set
				{
					this[this.View.UnitPriceColumn] = value;
				}
			}
			
			public bool IsUnitPriceNull
			{
				get
				{
					return this.IsNull(this.View.UnitPriceColumn);
				}
			}
			
			/// <summary>
			/// Unboxes to int; check IsEmployeeIDNull when the cell may be empty.
			/// </summary>
			public int EmployeeID
			{
				get
				{
					return ((int)(this[this.View.EmployeeIDColumn]));
				}
				set
				{
					this[this.View.EmployeeIDColumn] = value;
				}
			}
			
			public bool IsEmployeeIDNull
			{
				get
				{
					return this.IsNull(this.View.EmployeeIDColumn);
				}
			}
			
			public int OrderID
			{
				get
				{
					return ((int)(this[this.View.OrderIDColumn]));
				}
				set
				{
					this[this.View.OrderIDColumn] = value;
				}
			}
			
			public bool IsOrderIDNull
			{
				get
				{
					return this.IsNull(this.View.OrderIDColumn);
				}
			}
			
			/// <summary>
			/// Reads the column keyed "Order Details_OrderID" through the view's cached column;
			/// separate from OrderID although both hold int values.
			/// </summary>
			public int Order_Details_OrderID
			{
				get
				{
					return ((int)(this[this.View.Order_Details_OrderIDColumn]));
				}
				set
				{
					this[this.View.Order_Details_OrderIDColumn] = value;
				}
			}
			
			public bool IsOrder_Details_OrderIDNull
			{
				get
				{
					return this.IsNull(this.View.Order_Details_OrderIDColumn);
				}
			}
			
			public int ProductID
			{
				get
				{
					return ((int)(this[this.View.ProductIDColumn]));
				}
				set
				{
					this[this.View.ProductIDColumn] = value;
				}
			}
			
			public bool IsProductIDNull
			{
				get
				{
					return this.IsNull(this.View.ProductIDColumn);
				}
			}
		}
		
		/// <summary>
		///Represents event argument of C1DemoDataViewSet.Employee_Orders.CalculateColumnEventHandler.
		///</summary>
		[C1.C1DataExtender.Design.C1GeneratedMemberAttribute()]
		public class Employee_OrdersCalculateColumnEventArgs : C1.C1DataExtender.C1ViewColumnCalculateEventArgs
		{
			
			/// <summary>
			/// Narrows the base row for column-calculation handlers; the cast holds because
			/// CreateCrudeRow returns Employee_OrdersRow.
			/// </summary>
			public Employee_OrdersRow Row
			{
				get
				{
					return ((Employee_OrdersRow)(base.Row));
				}
			}
		}
		
		/// <summary>
		///Represents event argument of C1DemoDataViewSet.Employee_Orders.RowChangingEventHandler and
		///C1DemoDataViewSet.Employee_Orders.RowChangedEventHand.
		///</summary>
		[C1.C1DataExtender.Design.C1GeneratedMemberAttribute()]
		public class Employee_OrdersRowChangeEventArgs : C1.C1DataExtender.C1ViewRowChangeEventArgs
		{
			
			/// <summary>
			/// Typed row for both row-changing and row-changed handlers.
			/// </summary>
			public Employee_OrdersRow Row
			{
				get
				{
					return ((Employee_OrdersRow)(base.Row));
				}
			}
		}
		
		/// <summary>
		///Represents event argument of C1DemoDataViewSet.Employee_Orders.ColumnChangingEventHandler and
		///C1DemoDataViewSet.Employee_Orders.ColumnChangedEventHandler.
		///</summary>
		[C1.C1DataExtender.Design.C1GeneratedMemberAttribute()]
		public class Employee_OrdersColumnChangeEventArgs : C1.C1DataExtender.C1ViewColumnChangeEventArgs
		{
			
			/// <summary>
			/// Typed row for both column-changing and column-changed handlers.
			/// </summary>
			public Employee_OrdersRow Row
			{
				get
				{
					return ((Employee_OrdersRow)(base.Row));
				}
			}
		}
		
		/// <summary>
		///Represents event argument of C1DemoDataViewSet.Employee_Orders.RowAddNewEventHandler.
		///</summary>
		[C1.C1DataExtender.Design.C1GeneratedMemberAttribute()]
		public class Employee_OrdersRowAddNewEventArgs : C1.C1DataExtender.C1ViewRowAddNewEventArgs
		{
			
			/// <summary>
			/// Typed row being added, whose typed setters a handler can use.
			/// </summary>
			public Employee_OrdersRow Row
			{
				get
				{
					return ((Employee_OrdersRow)(base.Row));
				}
			}
		}
		
		/// <summary>
		///Represents event argument of C1DemoDataViewSet.Employee_Orders.CurrentChangedEventHandler.
		///</summary>
		[C1.C1DataExtender.Design.C1GeneratedMemberAttribute()]
		public class Employee_OrdersCurrentChangedEventArgs : C1.C1DataExtender.C1ViewCurrentChangedEventArgs
		{
			
			/// <summary>
			/// Narrows the view so a handler reads the new current row through its typed Current.
			/// </summary>
			public Employee_OrdersView View
			{
				get
				{
					return ((Employee_OrdersView)(base.View));
				}
			}
		}
		
		/// <summary>
		///Represents strongly typed DataView named International_SuppliersView
		///</summary>
		[C1.C1DataExtender.Design.C1GeneratedMemberAttribute()]
		public partial class International_SuppliersView : C1.C1DataExtender.C1TypedDataView
		{
			
			/// <summary>
			/// Backing delegates for the events below; each stays null until a handler subscribes.
			/// </summary>
			private International_SuppliersCalculateColumnEventHandler CalculateColumnEvent;
			
			private International_SuppliersRowChangeEventHandler RowChangingEvent;
			
			private International_SuppliersRowChangeEventHandler RowChangedEvent;
			
			private International_SuppliersColumnChangeEventHandler ColumnChangingEvent;
			
			private International_SuppliersColumnChangeEventHandler ColumnChangedEvent;
			
			private International_SuppliersRowAddNewEventHandler RowAddNewEvent;
			
			private International_SuppliersCurrentChangedEventHandler CurrentChangedEvent;
			
			/// <summary>
			/// Synchronized accessors lock on the view while combining or removing handlers, as in
			/// Employee_OrdersView.
			/// </summary>
			public event International_SuppliersCalculateColumnEventHandler CalculateColumn
			{
				[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
				add
				{
					this.CalculateColumnEvent += value;
				}
				[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
				remove
				{
					this.CalculateColumnEvent -= value;
				}
			}
			
			/// <summary>
			/// Adds and removes RowChanging handlers under the view's lock.
			/// </summary>
			public event International_SuppliersRowChangeEventHandler RowChanging
			{
				[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
				add
				{
					this.RowChangingEvent += value;
				}
				[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
				remove
				{
					this.RowChangingEvent -= value;
				}
			}
			
			/// <summary>
			/// Adds and removes RowChanged handlers under the view's lock.
			/// </summary>
			public event International_SuppliersRowChangeEventHandler RowChanged
			{
				[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
				add
				{
					this.RowChangedEvent += value;
				}
				[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
				remove
				{
					this.RowChangedEvent -= value;
				}
			}
			
			/// <summary>
			/// Adds and removes ColumnChanging handlers under the view's lock.
			/// </summary>
			public event International_SuppliersColumnChangeEventHandler ColumnChanging
			{
				[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
				add
				{
					this.ColumnChangingEvent += value;
				}
				[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
				remove
				{
					this.ColumnChangingEvent -= value;
				}
			}
			
			/// <summary>
			/// Adds and removes ColumnChanged handlers under the view's lock.
			/// </summary>
			public event International_SuppliersColumnChangeEventHandler ColumnChanged
			{
				[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
				add
				{
					this.ColumnChangedEvent += value;
				}
				[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
				remove
				{
					this.ColumnChangedEvent -= value;
				}
			}
			
			/// <summary>
			/// Adds and removes RowAddNew handlers under the view's lock.
			/// </summary>
			public event International_SuppliersRowAddNewEventHandler RowAddNew
			{
				[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
				add
				{
					this.RowAddNewEvent += value;
				}
				[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
				remove
				{
					this.RowAddNewEvent -= value;
				}
			}
		}
	}
}
