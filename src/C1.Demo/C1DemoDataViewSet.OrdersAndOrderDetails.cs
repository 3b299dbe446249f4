#pragma warning disable 1591

namespace C1.Demo {
    
    
    public partial class C1DemoDataViewSet : global::C1.C1DataExtender.C1TypedDataViewSet {
        
        public partial class OrdersView : global::C1.C1DataExtender.C1TypedDataView {
            
            /// <summary>
            /// Holds the OrderID column object for this view and starts null; OrdersRow.OrderID
            /// reads and writes through View.OrderIDColumn, so the Orders row accessors depend on
            /// these slots being resolved.
            /// </summary>
            private global::C1.C1DataExtender.C1ViewColumn m_OrderIDColumn = null;
            
            /// <summary>
            /// Slot for the CustomerID column, which backs the string-typed CustomerID property of
            /// OrdersRow.
            /// </summary>
            private global::C1.C1DataExtender.C1ViewColumn m_CustomerIDColumn = null;
            
            private global::C1.C1DataExtender.C1ViewColumn m_EmployeeIDColumn = null;
            
            /// <summary>
            /// Slot for the OrderDate column, which backs a DateTime property on OrdersRow that
            /// cannot hold DBNull.
            /// </summary>
            private global::C1.C1DataExtender.C1ViewColumn m_OrderDateColumn = null;
            
            private global::C1.C1DataExtender.C1ViewColumn m_RequiredDateColumn = null;
            
            private global::C1.C1DataExtender.C1ViewColumn m_ShippedDateColumn = null;
            
            private global::C1.C1DataExtender.C1ViewColumn m_ShipViaColumn = null;
            
            /// <summary>
            /// Slot for the Freight column, which backs the decimal Freight property of OrdersRow.
            /// </summary>
            private global::C1.C1DataExtender.C1ViewColumn m_FreightColumn = null;
            
            private global::C1.C1DataExtender.C1ViewColumn m_ShipNameColumn = null;
            
            private global::C1.C1DataExtender.C1ViewColumn m_ShipAddressColumn = null;
            
            private global::C1.C1DataExtender.C1ViewColumn m_ShipCityColumn = null;
            
            private global::C1.C1DataExtender.C1ViewColumn m_ShipRegionColumn = null;
            
            private global::C1.C1DataExtender.C1ViewColumn m_ShipPostalCodeColumn = null;
            
            /// <summary>
            /// Slot for the ShipCountry column, the last of the fourteen Orders column slots
            /// declared here, each starting as null.
            /// </summary>
            private global::C1.C1DataExtender.C1ViewColumn m_ShipCountryColumn = null;
            
            /// <summary>
            /// Takes no arguments and does no setup of its own; the column slots above keep their
            /// null initial values, and all row, column and current-position handling comes from
            /// the C1TypedDataView base.
            /// </summary>
            public OrdersView() {
            }
        }
        
        /// <summary>
        /// Typed row for OrdersView: each field is a get/set property that indexes the row by a
        /// column object from the owning view, paired with an Is…Null property. When the stored
        /// object is DBNull, the value-type unboxing casts and the string casts all throw
        /// InvalidCastException, so callers should test the matching Is…Null property before
        /// reading.
        /// </summary>
        [global::C1.C1DataExtender.Design.C1GeneratedMemberAttribute()]
        public class OrdersRow : global::C1.C1DataExtender.C1TypedViewRow {
            
            /// <summary>
            ///Gets strongly typed View to which this row belongs.
            ///</summary>
            public new C1DemoDataViewSet.OrdersView View {
                // Hides the base View with a cast to OrdersView so the field accessors can reach
                // the typed column properties; a row owned by a view of another type makes this
                // cast throw InvalidCastException, and a null base view casts to null, so the
                // accessors then throw NullReferenceException.
                get {
                    return ((C1DemoDataViewSet.OrdersView)(base.View));
                }
            }

            /// <summary>
            /// The getter is an unboxing cast, so the stored object must be a boxed Int32 exactly;
            /// a boxed Int64 or DBNull throws InvalidCastException rather than being converted.
            /// Setting 10248 stores a boxed int, and reading it back yields 10248.
            /// </summary>
            public int OrderID {
                get {
                    return ((int)(this[View.OrderIDColumn]));
                }
                set {
                    // The write goes through the row indexer, so any change handling the base
                    // indexer performs for column edits applies to this assignment as well.
                    this[View.OrderIDColumn] = value;
                }
            }
            
            /// <summary>
            ///Indicates whether value is DBNull.
            ///</summary>
            public bool IsOrderIDNull {
                // A true result means the OrderID getter above would throw on its cast, so check
                // this first when the value may be absent.
                get {
                    return this.IsNull(View.OrderIDColumn);
                }
            }

            /// <summary>
            /// This is a reference cast: a stored DBNull throws InvalidCastException instead of
            /// yielding null, while a stored null reference is returned as null.
            /// </summary>
            public string CustomerID {
                get {
                    return ((string)(this[View.CustomerIDColumn]));
                }
                set {
                    this[View.CustomerIDColumn] = value;
                }
            }
            
            /// <summary>
            ///Indicates whether value is DBNull.
            ///</summary>
            public bool IsCustomerIDNull {
                get {
                    return this.IsNull(View.CustomerIDColumn);
                }
            }

            /// <summary>
            /// The getter unboxes an exact Int32, as OrderID does; a DBNull employee value must be
            /// detected with IsEmployeeIDNull before reading.
            /// </summary>
            public int EmployeeID {
                get {
                    return ((int)(this[View.EmployeeIDColumn]));
                }
                set {
                    this[View.EmployeeIDColumn] = value;
                }
            }
            
            /// <summary>
            ///Indicates whether value is DBNull.
            ///</summary>
            public bool IsEmployeeIDNull {
                get {
                    return this.IsNull(View.EmployeeIDColumn);
                }
            }

            /// <summary>
            /// The getter unboxes a System.DateTime and returns it exactly as stored; this property
            /// does no Kind or time-zone conversion.
            /// </summary>
            public System.DateTime OrderDate {
                get {
                    return ((System.DateTime)(this[View.OrderDateColumn]));
                }
                set {
                    this[View.OrderDateColumn] = value;
                }
            }
            
            /// <summary>
            ///Indicates whether value is DBNull.
            ///</summary>
            public bool IsOrderDateNull {
                get {
                    return this.IsNull(View.OrderDateColumn);
                }
            }

            /// <summary>
            /// The getter is the same DateTime unboxing as OrderDate; DBNull cannot unbox to
            /// DateTime, so IsRequiredDateNull guards reads.
            /// </summary>
            public System.DateTime RequiredDate {
                get {
                    return ((System.DateTime)(this[View.RequiredDateColumn]));
                }
                set {
                    this[View.RequiredDateColumn] = value;
                }
            }
            
            /// <summary>
            ///Indicates whether value is DBNull.
            ///</summary>
            public bool IsRequiredDateNull {
                get {
                    return this.IsNull(View.RequiredDateColumn);
                }
            }

            /// <summary>
            /// A ShippedDate that may be absent must be checked with IsShippedDateNull first,
            /// because the DateTime unboxing throws InvalidCastException on DBNull.
            /// </summary>
            public System.DateTime ShippedDate {
                get {
                    return ((System.DateTime)(this[View.ShippedDateColumn]));
                }
                set {
                    this[View.ShippedDateColumn] = value;
                }
            }
            
            /// <summary>
            ///Indicates whether value is DBNull.
            ///</summary>
            public bool IsShippedDateNull {
                get {
                    return this.IsNull(View.ShippedDateColumn);
                }
            }

            /// <summary>
            /// The getter unboxes an exact Int32; a value stored as another integer width, such as
            /// a boxed byte, throws rather than widening.
            /// </summary>
            public int ShipVia {
                get {
                    return ((int)(this[View.ShipViaColumn]));
                }
                set {
                    this[View.ShipViaColumn] = value;
                }
            }
            
            /// <summary>
            ///Indicates whether value is DBNull.
            ///</summary>
            public bool IsShipViaNull {
                get {
                    return this.IsNull(View.ShipViaColumn);
                }
            }

            /// <summary>
            /// The getter unboxes a decimal. A boxed double such as 32.38 stored by other code
            /// would throw, because unboxing never converts between numeric types; setting 32.38m
            /// stores a boxed decimal that reads back unchanged.
            /// </summary>
            public decimal Freight {
                get {
                    return ((decimal)(this[View.FreightColumn]));
                }
                set {
                    this[View.FreightColumn] = value;
                }
            }
            
            /// <summary>
            ///Indicates whether value is DBNull.
            ///</summary>
            public bool IsFreightNull {
                get {
                    return this.IsNull(View.FreightColumn);
                }
            }

            /// <summary>
            /// This is a string reference cast, like CustomerID: DBNull throws, while an empty
            /// string or null reference passes through as is.
            /// </summary>
            public string ShipName {
                get {
                    return ((string)(this[View.ShipNameColumn]));
                }
                set {
                    this[View.ShipNameColumn] = value;
                }
            }
            
            /// <summary>
            ///Indicates whether value is DBNull.
            ///</summary>
            public bool IsShipNameNull {
                get {
                    return this.IsNull(View.ShipNameColumn);
                }
            }

            public string ShipAddress {
                get {
                    return ((string)(this[View.ShipAddressColumn]));
                }
                set {
                    this[View.ShipAddressColumn] = value;
                }
            }
            
            /// <summary>
            ///Indicates whether value is DBNull.
            ///</summary>
            public bool IsShipAddressNull {
                get {
                    return this.IsNull(View.ShipAddressColumn);
                }
            }

            public string ShipCity {
                get {
                    return ((string)(this[View.ShipCityColumn]));
                }
                set {
                    this[View.ShipCityColumn] = value;
                }
            }
            
            /// <summary>
            ///Indicates whether value is DBNull.
            ///</summary>
            public bool IsShipCityNull {
                get {
                    return this.IsNull(View.ShipCityColumn);
                }
            }

            /// <summary>
            /// The getter is a reference cast to string; IsShipRegionNull is the only way this row
            /// offers to tell DBNull apart before reading.
            /// </summary>
            public string ShipRegion {
                get {
                    return ((string)(this[View.ShipRegionColumn]));
                }
                set {
                    this[View.ShipRegionColumn] = value;
                }
            }
            
            /// <summary>
            ///Indicates whether value is DBNull.
            ///</summary>
            public bool IsShipRegionNull {
                get {
                    return this.IsNull(View.ShipRegionColumn);
                }
            }

            /// <summary>
            /// The value is handled as a string, so postal codes keep any leading zeros or letters
            /// exactly as stored.
            /// </summary>
            public string ShipPostalCode {
                get {
                    return ((string)(this[View.ShipPostalCodeColumn]));
                }
                set {
                    this[View.ShipPostalCodeColumn] = value;
                }
            }
            
            /// <summary>
            ///Indicates whether value is DBNull.
            ///</summary>
            public bool IsShipPostalCodeNull {
                get {
                    return this.IsNull(View.ShipPostalCodeColumn);
                }
            }

            public string ShipCountry {
                get {
                    return ((string)(this[View.ShipCountryColumn]));
                }
                set {
                    this[View.ShipCountryColumn] = value;
                }
            }
            
            /// <summary>
            ///Indicates whether value is DBNull.
            ///</summary>
            public bool IsShipCountryNull {
                get {
                    return this.IsNull(View.ShipCountryColumn);
                }
            }
        }
        
        /// <summary>
        /// Argument type for Orders column calculation; it narrows Row to OrdersRow so handlers can
        /// read typed fields, which works when the base row was created as an OrdersRow.
        /// </summary>
        [global::C1.C1DataExtender.Design.C1GeneratedMemberAttribute()]
        public class OrdersCalculateColumnEventArgs : global::C1.C1DataExtender.C1ViewColumnCalculateEventArgs {
            
            /// <summary>
            ///Gets strongly typed Row which is adding new.
            ///</summary>
            public new C1DemoDataViewSet.OrdersRow Row {
                get {
                    // The cast throws InvalidCastException if the base Row is of another row type;
                    // a null base Row casts to null.
                    return ((C1DemoDataViewSet.OrdersRow)(base.Row));
                }
            }
        }
        
        /// <summary>
        /// Argument type for Orders row change notifications; it exposes the affected row as
        /// OrdersRow through the same cast pattern.
        /// </summary>
        [global::C1.C1DataExtender.Design.C1GeneratedMemberAttribute()]
        public class OrdersRowChangeEventArgs : global::C1.C1DataExtender.C1ViewRowChangeEventArgs {
            
            /// <summary>
            ///Gets strongly typed Row which is adding new.
            ///</summary>
            public new C1DemoDataViewSet.OrdersRow Row {
                get {
                    return ((C1DemoDataViewSet.OrdersRow)(base.Row));
                }
            }
        }
        
        /// <summary>
        /// Argument type for Orders column change notifications; Row is narrowed to OrdersRow by
        /// cast.
        /// </summary>
        [global::C1.C1DataExtender.Design.C1GeneratedMemberAttribute()]
        public class OrdersColumnChangeEventArgs : global::C1.C1DataExtender.C1ViewColumnChangeEventArgs {
            
            /// <summary>
            ///Gets strongly typed Row which is adding new.
            ///</summary>
            public new C1DemoDataViewSet.OrdersRow Row {
                get {
                    return ((C1DemoDataViewSet.OrdersRow)(base.Row));
                }
            }
        }
        
        /// <summary>
        /// Argument type for adding a new Orders row; Row is narrowed to OrdersRow by cast.
        /// </summary>
        [global::C1.C1DataExtender.Design.C1GeneratedMemberAttribute()]
        public class OrdersRowAddNewEventArgs : global::C1.C1DataExtender.C1ViewRowAddNewEventArgs {
            
            /// <summary>
            ///Gets strongly typed Row which is adding new.
            ///</summary>
            public new C1DemoDataViewSet.OrdersRow Row {
                get {
                    return ((C1DemoDataViewSet.OrdersRow)(base.Row));
                }
            }
        }
        
        /// <summary>
        /// Argument type for current-position changes on the Orders view; unlike the row arguments,
        /// it narrows View rather than Row.
        /// </summary>
        [global::C1.C1DataExtender.Design.C1GeneratedMemberAttribute()]
        public class OrdersCurrentChangedEventArgs : global::C1.C1DataExtender.C1ViewCurrentChangedEventArgs {
            
            /// <summary>
            ///Gets strongly typed View for the event.
            ///</summary>
            public new C1DemoDataViewSet.OrdersView View {
                get {
                    // The cast succeeds only when the base View is an OrdersView; a null base View
                    // casts to null.
                    return ((C1DemoDataViewSet.OrdersView)(base.View));
                }
            }
        }
        
        /// <summary>
        /// Typed view over the order-detail columns. It looks up each column from Columns by name
        /// on first use and caches it, keeps one delegate field per event, and supplies typed rows
        /// and arguments through the CreateCrude overrides, which the casts in the indexer, Current
        /// and the On-event methods rely on.
        /// </summary>
        [global::C1.C1DataExtender.Design.C1GeneratedMemberAttribute()]
        public class Order_DetailsView : global::C1.C1DataExtender.C1TypedDataView {
            
            /// <summary>
            /// Cache for OrderIDColumn; it stays null until the getter's first lookup returns a
            /// column.
            /// </summary>
            private global::C1.C1DataExtender.C1ViewColumn m_OrderIDColumn = null;
            
            private global::C1.C1DataExtender.C1ViewColumn m_ProductIDColumn = null;
            
            private global::C1.C1DataExtender.C1ViewColumn m_UnitPriceColumn = null;
            
            private global::C1.C1DataExtender.C1ViewColumn m_QuantityColumn = null;
            
            /// <summary>
            /// Cache for DiscountColumn; like the other four caches, it is filled only by its
            /// getter.
            /// </summary>
            private global::C1.C1DataExtender.C1ViewColumn m_DiscountColumn = null;
            
            /// <summary>
            /// Does no setup of its own; the columns are looked up lazily by the getters below, so
            /// the constructor needs no Columns access.
            /// </summary>
            public Order_DetailsView() {
            }
            
            /// <summary>
            /// Backing delegate for CalculateColumn; it is null while no handler is attached, which
            /// OnCalculateColumn checks before invoking.
            /// </summary>
            private Order_DetailsCalculateColumnEventHandler __CalculateColumnEvent;

            /// <summary>
            /// Backing delegate for RowChanging; OnRowChanging invokes it before the base call.
            /// </summary>
            private Order_DetailsRowChangeEventHandler __RowChangingEvent;

            /// <summary>
            /// Backing delegate for RowChanged; OnRowChanged invokes it before the base call.
            /// </summary>
            private Order_DetailsRowChangeEventHandler __RowChangedEvent;

            /// <summary>
            /// Backing delegate for ColumnChanging; OnColumnChanging invokes it before the base
            /// call.
            /// </summary>
            private Order_DetailsColumnChangeEventHandler __ColumnChangingEvent;

            /// <summary>
            /// Backing delegate for ColumnChanged; OnColumnChanged invokes it before the base call.
            /// </summary>
            private Order_DetailsColumnChangeEventHandler __ColumnChangedEvent;

            /// <summary>
            /// Backing delegate for RowAddNew; OnRowAddNew invokes it before the base call.
            /// </summary>
            private Order_DetailsRowAddNewEventHandler __RowAddNewEvent;

            /// <summary>
            /// Backing delegate for CurrentChanged; OnCurrentChanged invokes it before the base
            /// call.
            /// </summary>
            private Order_DetailsCurrentChangedEventHandler __CurrentChangedEvent;

            /// <summary>
            ///Occurs when calculating custom column.
            ///</summary>
            public event Order_DetailsCalculateColumnEventHandler CalculateColumn {
                // MethodImplOptions.Synchronized makes the add and remove accessors lock on this
                // view instance, so concurrent subscriptions do not lose a handler while the
                // delegate field is recombined.
                [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
                add {
                    // The += operator combines delegates, so adding the same handler twice
                    // registers it twice, and it then runs twice for each raise.
                    this.__CalculateColumnEvent += value;
                }
                [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
                remove {
                    // The -= operator removes only the last matching registration, and removing a
                    // handler that was never added leaves the field unchanged.
                    this.__CalculateColumnEvent -= value;
                }
            }

            /// <summary>
            ///Occurs when row is being changed.
            ///</summary>
            public event Order_DetailsRowChangeEventHandler RowChanging {
                // This is the same instance-locked add and remove pattern as CalculateColumn,
                // applied to __RowChangingEvent.
                [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
                add {
                    this.__RowChangingEvent += value;
                }
                [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
                remove {
                    this.__RowChangingEvent -= value;
                }
            }
            
            /// <summary>
            ///Occurs after row changed.
            ///</summary>
            public event Order_DetailsRowChangeEventHandler RowChanged {
                // This is the same locked pattern, applied to __RowChangedEvent; RowChanging and
                // RowChanged share one handler type but use separate fields.
                [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
                add {
                    this.__RowChangedEvent += value;
                }
                [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
                remove {
                    this.__RowChangedEvent -= value;
                }
            }

            /// <summary>
            ///Occurs when column is being changed.
            ///</summary>
            public event Order_DetailsColumnChangeEventHandler ColumnChanging {
                // This is the same locked pattern, applied to __ColumnChangingEvent.
                [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
                add {
                    this.__ColumnChangingEvent += value;
                }
                [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
                remove {
                    this.__ColumnChangingEvent -= value;
                }
            }
            
            /// <summary>
            ///Occurs when column was changed.
            ///</summary>
            public event Order_DetailsColumnChangeEventHandler ColumnChanged {
                // This is the same locked pattern, applied to __ColumnChangedEvent.
                [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
                add {
                    this.__ColumnChangedEvent += value;
                }
                [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
                remove {
                    this.__ColumnChangedEvent -= value;
                }
            }

            /// <summary>
            ///Occurs when row is adding new.
            ///</summary>
            public event Order_DetailsRowAddNewEventHandler RowAddNew {
                // This is the same locked pattern, applied to __RowAddNewEvent.
                [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
                add {
                    this.__RowAddNewEvent += value;
                }
                [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
                remove {
                    this.__RowAddNewEvent -= value;
                }
            }

            /// <summary>
            ///Occurs whem current indexof changed.
            ///</summary>
            public event Order_DetailsCurrentChangedEventHandler CurrentChanged {
                // This is the same locked pattern, applied to __CurrentChangedEvent.
                [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
                add {
                    this.__CurrentChangedEvent += value;
                }
                [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
                remove {
                    this.__CurrentChangedEvent -= value;
                }
            }

            /// <summary>
            ///Gets view column corresponding to the field.
            ///</summary>
            [global::System.ComponentModel.Browsable(false)]
            public global::C1.C1DataExtender.C1ViewColumn OrderIDColumn {
                // Looks the column up by name on first use and caches it: the first call runs
                // Columns["OrderID"], and later calls return the cached object. If the lookup
                // yields null, the field stays null and the next call tries again. The cache is
                // never cleared, so a column that later replaces it in Columns is not picked up.
                get {
                    if ((this.m_OrderIDColumn == null)) {
                        // The name string must match the column name in Columns exactly; any
                        // lookup failure is handled however the Columns indexer handles it.
                        this.m_OrderIDColumn = this.Columns["OrderID"];
                    }
                    return this.m_OrderIDColumn;
                }
            }

            /// <summary>
            ///Gets view column corresponding to the field.
            ///</summary>
            [global::System.ComponentModel.Browsable(false)]
            public global::C1.C1DataExtender.C1ViewColumn ProductIDColumn {
                // Same lazy lookup and caching as OrderIDColumn, keyed by the name "ProductID".
                get {
                    if ((this.m_ProductIDColumn == null)) {
                        this.m_ProductIDColumn = this.Columns["ProductID"];
                    }
                    return this.m_ProductIDColumn;
                }
            }

            /// <summary>
            ///Gets view column corresponding to the field.
            ///</summary>
            [global::System.ComponentModel.Browsable(false)]
            public global::C1.C1DataExtender.C1ViewColumn UnitPriceColumn {
                // Same lazy lookup and caching, keyed by "UnitPrice"; Order_DetailsRow.UnitPrice
                // depends on this column.
                get {
                    if ((this.m_UnitPriceColumn == null)) {
                        this.m_UnitPriceColumn = this.Columns["UnitPrice"];
                    }
                    return this.m_UnitPriceColumn;
                }
            }

            /// <summary>
            ///Gets view column corresponding to the field.
            ///</summary>
            [global::System.ComponentModel.Browsable(false)]
            public global::C1.C1DataExtender.C1ViewColumn QuantityColumn {
                // Same lazy lookup and caching, keyed by "Quantity"; the row reads this column as
                // a short.
                get {
                    if ((this.m_QuantityColumn == null)) {
                        this.m_QuantityColumn = this.Columns["Quantity"];
                    }
                    return this.m_QuantityColumn;
                }
            }

            /// <summary>
            ///Gets view column corresponding to the field.
            ///</summary>
            [global::System.ComponentModel.Browsable(false)]
            public global::C1.C1DataExtender.C1ViewColumn DiscountColumn {
                // Same lazy lookup and caching, keyed by "Discount"; the row reads this column as
                // a float.
                get {
                    if ((this.m_DiscountColumn == null)) {
                        this.m_DiscountColumn = this.Columns["Discount"];
                    }
                    return this.m_DiscountColumn;
                }
            }

            [global::System.ComponentModel.Browsable(false)]
            public C1DemoDataViewSet.Order_DetailsRow this[int index] {
                // Casts the base row at the given index. This works because CreateCrudeRow makes
                // the base produce Order_DetailsRow instances; index range checks are left to the
                // base indexer.
                get {
                    return ((C1DemoDataViewSet.Order_DetailsRow)(base[index]));
                }
            }
            
            /// <summary>
            ///Gets strongly typed current row.
            ///</summary>
            [global::System.ComponentModel.Browsable(false)]
            public C1DemoDataViewSet.Order_DetailsRow Current {
                get {
                    // Current is cast to the typed row; a null base value casts to null, and any
                    // other row type throws InvalidCastException.
                    return ((C1DemoDataViewSet.Order_DetailsRow)(base.Current));
                }
            }

            /// <summary>
            ///Gets the view set to which this view belongs.
            ///</summary>
            [global::System.ComponentModel.Browsable(false)]
            public new C1DemoDataViewSet ViewSet {
                get {
                    // Hides the base ViewSet with a cast to C1DemoDataViewSet; a view attached to
                    // a different view-set type would throw here.
                    return ((C1DemoDataViewSet)(base.ViewSet));
                }
            }
            
            /// <summary>
            ///Creates new strongly typed row.
            ///</summary>
            /// <returns>Created row.</returns>
            protected override global::C1.C1DataExtender.C1ViewRow CreateCrudeRow() {
                // This is the factory the base uses to make rows. Returning Order_DetailsRow here
                // is what lets the indexer, Current and the Row casts in the event arguments
                // succeed, so changing this type breaks all of them.
                return new C1DemoDataViewSet.Order_DetailsRow();
            }
            
            /// <summary>
            ///Raises CalculateColumnEvent.
            ///</summary>
            protected override void OnCalculateColumn(global::C1.C1DataExtender.C1ViewColumnCalculateEventArgs e) {
                // Subscribers run first and the base runs afterwards; if a handler throws,
                // base.OnCalculateColumn is skipped. The cast relies on e having been created by
                // CreateCrudeCalculateColumnEventArgs, and arguments of another type throw
                // InvalidCastException.
                if ((this.__CalculateColumnEvent != null)) {
                    this.__CalculateColumnEvent(this, ((Order_DetailsCalculateColumnEventArgs)(e)));
                }
                base.OnCalculateColumn(e);
            }
            
            /// <summary>
            ///Creates new strongly typed C1ViewColumnCalculateEventArgs.
            ///</summary>
            /// <returns>Created C1ViewColumnCalculateEventArgs.</returns>
            protected override global::C1.C1DataExtender.C1ViewColumnCalculateEventArgs CreateCrudeCalculateColumnEventArgs() {
                // The base creates calculation arguments through this method, which makes the cast
                // in OnCalculateColumn valid.
                return new C1DemoDataViewSet.Order_DetailsCalculateColumnEventArgs();
            }
            
            /// <summary>
            ///Raises RowChangingEvent.
            ///</summary>
            protected override void OnRowChanging(global::C1.C1DataExtender.C1ViewRowChangeEventArgs e) {
                // RowChanging handlers run before the base call, with e cast to the typed
                // arguments built by CreateCrudeRowChangeEventArgs; an exception from a handler
                // skips base.OnRowChanging.
                if ((this.__RowChangingEvent != null)) {
                    this.__RowChangingEvent(this, ((Order_DetailsRowChangeEventArgs)(e)));
                }
                base.OnRowChanging(e);
            }

            /// <summary>
            ///Raises RowChangedEvent.
            ///</summary>
            protected override void OnRowChanged(global::C1.C1DataExtender.C1ViewRowChangeEventArgs e) {
                // RowChanged follows the same order, handlers first and then the base, sharing the
                // typed argument class with RowChanging.
                if ((this.__RowChangedEvent != null)) {
                    this.__RowChangedEvent(this, ((Order_DetailsRowChangeEventArgs)(e)));
                }
                base.OnRowChanged(e);
            }
            
            /// <summary>
            ///Creates new strongly typed C1ViewRowChangeEventArgs.
            ///</summary>
            /// <returns>Created C1ViewRowChangeEventArgs.</returns>
            protected override global::C1.C1DataExtender.C1ViewRowChangeEventArgs CreateCrudeRowChangeEventArgs() {
                // A single factory serves both RowChanging and RowChanged, so both casts depend on
                // this return type.
                return new C1DemoDataViewSet.Order_DetailsRowChangeEventArgs();
            }
            
            /// <summary>
            ///Raises ColumnChangingEvent.
            ///</summary>
            protected override void OnColumnChanging(global::C1.C1DataExtender.C1ViewColumnChangeEventArgs e) {
                // ColumnChanging handlers get the typed arguments from
                // CreateCrudeColumnChangeEventArgs before the base call runs.
                if ((this.__ColumnChangingEvent != null)) {
                    this.__ColumnChangingEvent(this, ((Order_DetailsColumnChangeEventArgs)(e)));
                }
                base.OnColumnChanging(e);
            }

            /// <summary>
            ///Raises ColumnChangedEvent.
            ///</summary>
            protected override void OnColumnChanged(global::C1.C1DataExtender.C1ViewColumnChangeEventArgs e) {
                // ColumnChanged uses the same typed arguments and the same order as
                // ColumnChanging, handlers first and the base last.
                if ((this.__ColumnChangedEvent != null)) {
                    this.__ColumnChangedEvent(this, ((Order_DetailsColumnChangeEventArgs)(e)));
                }
                base.OnColumnChanged(e);
            }
            
            /// <summary>
            ///Creates new strongly typed C1ViewColumnChangeEventArgs.
            ///</summary>
            /// <returns>Created C1ViewColumnChangeEventArgs.</returns>
            protected override global::C1.C1DataExtender.C1ViewColumnChangeEventArgs CreateCrudeColumnChangeEventArgs() {
                // A single factory serves both column-change events, so both casts depend on this
                // return type.
                return new C1DemoDataViewSet.Order_DetailsColumnChangeEventArgs();
            }
            
            /// <summary>
            ///Raises RowAddNewEvent.
            ///</summary>
            protected override void OnRowAddNew(global::C1.C1DataExtender.C1ViewRowAddNewEventArgs e) {
                // RowAddNew handlers receive arguments whose Row is already typed as
                // Order_DetailsRow, and they run before the base call.
                if ((this.__RowAddNewEvent != null)) {
                    this.__RowAddNewEvent(this, ((Order_DetailsRowAddNewEventArgs)(e)));
                }
                base.OnRowAddNew(e);
            }
            
            /// <summary>
            ///Creates new strongly typed C1ViewRowAddNewEventArgs.
            ///</summary>
            /// <returns>Created C1ViewRowAddNewEventArgs.</returns>
            protected override global::C1.C1DataExtender.C1ViewRowAddNewEventArgs CreateCrudeRowAddNewEventArgs() {
                // This supplies the RowAddNew argument type that the cast in OnRowAddNew expects.
                return new C1DemoDataViewSet.Order_DetailsRowAddNewEventArgs();
            }
            
            /// <summary>
            ///Raises CurrentChangedEvent.
            ///</summary>
            protected override void OnCurrentChanged(global::C1.C1DataExtender.C1ViewCurrentChangedEventArgs e) {
                // CurrentChanged handlers receive arguments exposing the typed view, and they run
                // before the base call.
                if ((this.__CurrentChangedEvent != null)) {
                    this.__CurrentChangedEvent(this, ((Order_DetailsCurrentChangedEventArgs)(e)));
                }
                base.OnCurrentChanged(e);
            }
            
            /// <summary>
            ///Creates new strongly typed C1ViewCurrentChangedEventArgs.
            ///</summary>
            /// <returns>Created C1ViewCurrentChangedEventArgs.</returns>
            protected override global::C1.C1DataExtender.C1ViewCurrentChangedEventArgs CreateCrudeCurrentChangedEventArgs() {
                // This supplies the CurrentChanged argument type that the cast in OnCurrentChanged
                // expects.
                return new C1DemoDataViewSet.Order_DetailsCurrentChangedEventArgs();
            }
        }
        
        /// <summary>
        /// Typed row for Order_DetailsView, built the same way as OrdersRow: each property indexes
        /// the row by the owning view's cached column and casts the boxed value, and its Is…Null
        /// partner should be checked before reading a value that may be DBNull.
        /// </summary>
        [global::C1.C1DataExtender.Design.C1GeneratedMemberAttribute()]
        public class Order_DetailsRow : global::C1.C1DataExtender.C1TypedViewRow {
            
            /// <summary>
            ///Gets strongly typed View to which this row belongs.
            ///</summary>
            public new C1DemoDataViewSet.Order_DetailsView View {
                get {
                    // Casts the base View to Order_DetailsView; the column getters then look
                    // columns up lazily on that view at the first field access.
                    return ((C1DemoDataViewSet.Order_DetailsView)(base.View));
                }
            }

            public int OrderID {
                get {
                    // The getter unboxes an exact Int32; DBNull or another integer width throws
                    // InvalidCastException.
                    return ((int)(this[View.OrderIDColumn]));
                }
                set {
                    this[View.OrderIDColumn] = value;
                }
            }
            
            /// <summary>
            ///Indicates whether value is DBNull.
            ///</summary>
            public bool IsOrderIDNull {
                get {
                    return this.IsNull(View.OrderIDColumn);
                }
            }

            public int ProductID {
                get {
                    // The getter unboxes an exact Int32, so callers must check IsProductIDNull
                    // when the value may be missing.
                    return ((int)(this[View.ProductIDColumn]));
                }
                set {
                    this[View.ProductIDColumn] = value;
                }
            }
            
            /// <summary>
            ///Indicates whether value is DBNull.
            ///</summary>
            public bool IsProductIDNull {
                get {
                    return this.IsNull(View.ProductIDColumn);
                }
            }

            public decimal UnitPrice {
                get {
                    // The getter unboxes a decimal; a value such as 14.00m reads back unchanged,
                    // while a boxed double would throw.
                    return ((decimal)(this[View.UnitPriceColumn]));
                }
                set {
                    this[View.UnitPriceColumn] = value;
                }
            }
            
            /// <summary>
            ///Indicates whether value is DBNull.
            ///</summary>
            public bool IsUnitPriceNull {
                get {
                    return this.IsNull(View.UnitPriceColumn);
                }
            }

            public short Quantity {
                get {
                    // The getter unboxes an exact Int16: a stored boxed Int32 throws
                    // InvalidCastException even for a small value such as 12. The setter stores a
                    // boxed short, so 12 set here reads back as 12, and the range is limited to
                    // -32768 to 32767.
                    return ((short)(this[View.QuantityColumn]));
                }
                set {
                    this[View.QuantityColumn] = value;
                }
            }
            
            /// <summary>
            ///Indicates whether value is DBNull.
            ///</summary>
            public bool IsQuantityNull {
                get {
                    return this.IsNull(View.QuantityColumn);
                }
            }

            public float Discount {
                get {
                    // The getter unboxes an exact Single: 0.15f set here reads back as 0.15f, but
                    // a boxed double 0.15 from elsewhere would throw instead of narrowing.
                    return ((float)(this[View.DiscountColumn]));
                }
                set {
                    this[View.DiscountColumn] = value;
                }
            }
            
            /// <summary>
            ///Indicates whether value is DBNull.
            ///</summary>
            public bool IsDiscountNull {
                get {
                    return this.IsNull(View.DiscountColumn);
                }
            }
        }
        
        /// <summary>
        /// Argument type for order-detail column calculation; OnCalculateColumn casts to this type,
        /// and Row is narrowed to Order_DetailsRow.
        /// </summary>
        [global::C1.C1DataExtender.Design.C1GeneratedMemberAttribute()]
        public class Order_DetailsCalculateColumnEventArgs : global::C1.C1DataExtender.C1ViewColumnCalculateEventArgs {
            
            /// <summary>
            ///Gets strongly typed Row which is adding new.
            ///</summary>
            public new C1DemoDataViewSet.Order_DetailsRow Row {
                get {
                    return ((C1DemoDataViewSet.Order_DetailsRow)(base.Row));
                }
            }
        }
        
        /// <summary>
        /// Argument type shared by RowChanging and RowChanged on Order_DetailsView; Row is narrowed
        /// by cast.
        /// </summary>
        [global::C1.C1DataExtender.Design.C1GeneratedMemberAttribute()]
        public class Order_DetailsRowChangeEventArgs : global::C1.C1DataExtender.C1ViewRowChangeEventArgs {
            
            /// <summary>
            ///Gets strongly typed Row which is adding new.
            ///</summary>
            public new C1DemoDataViewSet.Order_DetailsRow Row {
                get {
                    return ((C1DemoDataViewSet.Order_DetailsRow)(base.Row));
                }
            }
        }
        
        /// <summary>
        /// Argument type shared by ColumnChanging and ColumnChanged on Order_DetailsView; Row is
        /// narrowed by cast.
        /// </summary>
        [global::C1.C1DataExtender.Design.C1GeneratedMemberAttribute()]
        public class Order_DetailsColumnChangeEventArgs : global::C1.C1DataExtender.C1ViewColumnChangeEventArgs {
            
            /// <summary>
            ///Gets strongly typed Row which is adding new.
            ///</summary>
            public new C1DemoDataViewSet.Order_DetailsRow Row {
                get {
                    return ((C1DemoDataViewSet.Order_DetailsRow)(base.Row));
                }
            }
        }
        
        /// <summary>
        /// Argument type for RowAddNew on Order_DetailsView; Row is narrowed by cast.
        /// </summary>
        [global::C1.C1DataExtender.Design.C1GeneratedMemberAttribute()]
        public class Order_DetailsRowAddNewEventArgs : global::C1.C1DataExtender.C1ViewRowAddNewEventArgs {
            
            /// <summary>
            ///Gets strongly typed Row which is adding new.
            ///</summary>
            public new C1DemoDataViewSet.Order_DetailsRow Row {
                get {
                    return ((C1DemoDataViewSet.Order_DetailsRow)(base.Row));
                }
            }
        }
        
        /// <summary>
        /// Argument type for CurrentChanged on Order_DetailsView; it narrows View to
        /// Order_DetailsView.
        /// </summary>
        [global::C1.C1DataExtender.Design.C1GeneratedMemberAttribute()]
        public class Order_DetailsCurrentChangedEventArgs : global::C1.C1DataExtender.C1ViewCurrentChangedEventArgs {
            
            /// <summary>
            ///Gets strongly typed View for the event.
            ///</summary>
            public new C1DemoDataViewSet.Order_DetailsView View {
                get {
                    return ((C1DemoDataViewSet.Order_DetailsView)(base.View));
                }
            }
        }
        
        [global::C1.C1DataExtender.Design.C1GeneratedMemberAttribute()]
        public partial class Product_DetailsView : global::C1.C1DataExtender.C1TypedDataView {
            
            /// <summary>
            /// Backing delegate for the Product_Details CalculateColumn event; it is null with no
            /// subscribers, which OnCalculateColumn checks.
            /// </summary>
            private Product_DetailsCalculateColumnEventHandler __CalculateColumnEvent;

            /// <summary>
            /// Backing delegate for RowChanging; it is read by OnRowChanging in this class.
            /// </summary>
            private Product_DetailsRowChangeEventHandler __RowChangingEvent;

            private Product_DetailsRowChangeEventHandler __RowChangedEvent;

            private Product_DetailsColumnChangeEventHandler __ColumnChangingEvent;

            private Product_DetailsColumnChangeEventHandler __ColumnChangedEvent;

            private Product_DetailsRowAddNewEventHandler __RowAddNewEvent;

            private Product_DetailsCurrentChangedEventHandler __CurrentChangedEvent;

            /// <summary>
            ///Occurs when calculating custom column.
            ///</summary>
            public event Product_DetailsCalculateColumnEventHandler CalculateColumn {
                // This is the same instance-locked add and remove pattern as in Order_DetailsView;
                // adding a handler twice makes it run twice.
                [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
                add {
                    this.__CalculateColumnEvent += value;
                }
                [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
                remove {
                    this.__CalculateColumnEvent -= value;
                }
            }

            /// <summary>
            ///Occurs when row is being changed.
            ///</summary>
            public event Product_DetailsRowChangeEventHandler RowChanging {
                // This is the same locked pattern, applied to __RowChangingEvent.
                [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
                add {
                    this.__RowChangingEvent += value;
                }
                [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
                remove {
                    this.__RowChangingEvent -= value;
                }
            }
            
            /// <summary>
            ///Occurs after row changed.
            ///</summary>
            public event Product_DetailsRowChangeEventHandler RowChanged {
                // This is the same locked pattern, applied to __RowChangedEvent.
                [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
                add {
                    this.__RowChangedEvent += value;
                }
                [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
                remove {
                    this.__RowChangedEvent -= value;
                }
            }

            /// <summary>
            ///Occurs when column is being changed.
            ///</summary>
            public event Product_DetailsColumnChangeEventHandler ColumnChanging {
                // This is the same locked pattern, applied to __ColumnChangingEvent.
                [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
                add {
                    this.__ColumnChangingEvent += value;
                }
                [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
                remove {
                    this.__ColumnChangingEvent -= value;
                }
            }
            
            /// <summary>
            ///Occurs when column was changed.
            ///</summary>
            public event Product_DetailsColumnChangeEventHandler ColumnChanged {
                // This is the same locked pattern, applied to __ColumnChangedEvent.
                [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
                add {
                    this.__ColumnChangedEvent += value;
                }
                [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
                remove {
                    this.__ColumnChangedEvent -= value;
                }
            }

            /// <summary>
            ///Occurs when row is adding new.
            ///</summary>
            public event Product_DetailsRowAddNewEventHandler RowAddNew {
                // This is the same locked pattern, applied to __RowAddNewEvent.
                [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
                add {
                    this.__RowAddNewEvent += value;
                }
                [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
                remove {
                    this.__RowAddNewEvent -= value;
                }
            }

            /// <summary>
            ///Occurs whem current indexof changed.
            ///</summary>
            public event Product_DetailsCurrentChangedEventHandler CurrentChanged {
                // This is the same locked pattern, applied to __CurrentChangedEvent.
                [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
                add {
                    this.__CurrentChangedEvent += value;
                }
                [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
                remove {
                    this.__CurrentChangedEvent -= value;
                }
            }

            /// <summary>
            ///Gets view column corresponding to the field.
            ///</summary>
            [global::System.ComponentModel.Browsable(false)]
            public global::C1.C1DataExtender.C1ViewColumn ProductColumn {
                get {
                    // Caches Columns["Product"] in m_ProductColumn on first use; a null lookup
                    // result is retried on the next call, and the cached column is never
                    // refreshed.
                    if ((this.m_ProductColumn == null)) {
                        this.m_ProductColumn = this.Columns["Product"];
                    }
                    return this.m_ProductColumn;
                }
            }

            /// <summary>
            ///Gets view column corresponding to the field.
            ///</summary>
            [global::System.ComponentModel.Browsable(false)]
            public global::C1.C1DataExtender.C1ViewColumn CategoryColumn {
                get {
                    // Same lazy lookup, keyed by "Category" and cached in m_CategoryColumn.
                    if ((this.m_CategoryColumn == null)) {
                        this.m_CategoryColumn = this.Columns["Category"];
                    }
                    return this.m_CategoryColumn;
                }
            }

            /// <summary>
            ///Gets view column corresponding to the field.
            ///</summary>
            [global::System.ComponentModel.Browsable(false)]
            public global::C1.C1DataExtender.C1ViewColumn SupplierColumn {
                get {
                    // Same lazy lookup, keyed by "Supplier" and cached in m_SupplierColumn.
                    if ((this.m_SupplierColumn == null)) {
                        this.m_SupplierColumn = this.Columns["Supplier"];
                    }
                    return this.m_SupplierColumn;
                }
            }

            /// <summary>
            ///Gets view column corresponding to the field.
            ///</summary>
            [global::System.ComponentModel.Browsable(false)]
            public global::C1.C1DataExtender.C1ViewColumn QuantityPerUnitColumn {
                get {
                    // Same lazy lookup, keyed by "QuantityPerUnit"; the key is case-sensitive text
                    // that must match the column name.
                    if ((this.m_QuantityPerUnitColumn == null)) {
                        this.m_QuantityPerUnitColumn = this.Columns["QuantityPerUnit"];
                    }
                    return this.m_QuantityPerUnitColumn;
                }
            }

            /// <summary>
            ///Gets view column corresponding to the field.
            ///</summary>
            [global::System.ComponentModel.Browsable(false)]
            public global::C1.C1DataExtender.C1ViewColumn UnitPriceColumn {
                get {
                    // Same lazy lookup, keyed by "UnitPrice"; this cache belongs to
                    // Product_DetailsView and is separate from the UnitPrice cache in
                    // Order_DetailsView.
                    if ((this.m_UnitPriceColumn == null)) {
                        this.m_UnitPriceColumn = this.Columns["UnitPrice"];
                    }
                    return this.m_UnitPriceColumn;
                }
            }

            /// <summary>
            ///Gets view column corresponding to the field.
            ///</summary>
            [global::System.ComponentModel.Browsable(false)]
            public global::C1.C1DataExtender.C1ViewColumn UnitsInStockColumn {
                get {
                    // Same lazy lookup, keyed by "UnitsInStock".
                    if ((this.m_UnitsInStockColumn == null)) {
                        this.m_UnitsInStockColumn = this.Columns["UnitsInStock"];
                    }
                    return this.m_UnitsInStockColumn;
                }
            }

            /// <summary>
            ///Gets view column corresponding to the field.
            ///</summary>
            [global::System.ComponentModel.Browsable(false)]
            public global::C1.C1DataExtender.C1ViewColumn UnitsOnOrderColumn {
                get {
                    // Same lazy lookup, keyed by "UnitsOnOrder".
                    if ((this.m_UnitsOnOrderColumn == null)) {
                        this.m_UnitsOnOrderColumn = this.Columns["UnitsOnOrder"];
                    }
                    return this.m_UnitsOnOrderColumn;
                }
            }

            /// <summary>
            ///Gets view column corresponding to the field.
            ///</summary>
            [global::System.ComponentModel.Browsable(false)]
            public global::C1.C1DataExtender.C1ViewColumn ReorderLevelColumn {
                get {
                    // Same lazy lookup, keyed by "ReorderLevel".
                    if ((this.m_ReorderLevelColumn == null)) {
                        this.m_ReorderLevelColumn = this.Columns["ReorderLevel"];
                    }
                    return this.m_ReorderLevelColumn;
                }
            }

            /// <summary>
            ///Gets view column corresponding to the field.
            ///</summary>
            [global::System.ComponentModel.Browsable(false)]
            public global::C1.C1DataExtender.C1ViewColumn DiscontinuedColumn {
                get {
                    // Same lazy lookup, keyed by "Discontinued".
                    if ((this.m_DiscontinuedColumn == null)) {
                        this.m_DiscontinuedColumn = this.Columns["Discontinued"];
                    }
                    return this.m_DiscontinuedColumn;
                }
            }

            /// <summary>
            ///Gets view column corresponding to the field.
            ///</summary>
            [global::System.ComponentModel.Browsable(false)]
            public global::C1.C1DataExtender.C1ViewColumn ProductIDColumn {
                get {
                    // Same lazy lookup, keyed by "ProductID" and cached in m_ProductIDColumn.
                    if ((this.m_ProductIDColumn == null)) {
                        this.m_ProductIDColumn = this.Columns["ProductID"];
                    }
                    return this.m_ProductIDColumn;
                }
            }

            /// <summary>
            ///Gets strongly typed C1.C1DataExtender.C1ViewRow in the collection with specified index.
            ///</summary>
            [global::System.ComponentModel.Browsable(false)]
            public C1DemoDataViewSet.Product_DetailsRow this[int index] {
                get {
                    // The cast is valid because CreateCrudeRow in this class makes the base
                    // produce Product_DetailsRow instances.
                    return ((C1DemoDataViewSet.Product_DetailsRow)(base[index]));
                }
            }
            
            /// <summary>
            ///Gets strongly typed current row.
            ///</summary>
            [global::System.ComponentModel.Browsable(false)]
            public C1DemoDataViewSet.Product_DetailsRow Current {
                get {
                    // Current is cast to Product_DetailsRow; a null base value casts to null.
                    return ((C1DemoDataViewSet.Product_DetailsRow)(base.Current));
                }
            }
            
            /// <summary>
            ///Gets the view set to which this view belongs.
            ///</summary>
            [global::System.ComponentModel.Browsable(false)]
            public new C1DemoDataViewSet ViewSet {
                get {
                    // Hides the base ViewSet with a typed cast, which throws if the owning set is
                    // of another type.
                    return ((C1DemoDataViewSet)(base.ViewSet));
                }
            }
            
            /// <summary>
            ///Creates new strongly typed row.
            ///</summary>
            /// <returns>Created row.</returns>
            protected override global::C1.C1DataExtender.C1ViewRow CreateCrudeRow() {
                // Rows created by the base come from this factory, so the indexer and Current
                // casts depend on this return type.
                return new C1DemoDataViewSet.Product_DetailsRow();
            }
            
            /// <summary>
            ///Raises CalculateColumnEvent.
            ///</summary>
            protected override void OnCalculateColumn(global::C1.C1DataExtender.C1ViewColumnCalculateEventArgs e) {
                // Product_Details calculation handlers run before the base call; the cast relies
                // on CreateCrudeCalculateColumnEventArgs having built e, and a throwing handler
                // skips base.OnCalculateColumn.
                if ((this.__CalculateColumnEvent != null)) {
                    this.__CalculateColumnEvent(this, ((Product_DetailsCalculateColumnEventArgs)(e)));
                }
                base.OnCalculateColumn(e);
            }
            
            /// <summary>
            ///Creates new strongly typed C1ViewColumnCalculateEventArgs.
            ///</summary>
            /// <returns>Created C1ViewColumnCalculateEventArgs.</returns>
            protected override global::C1.C1DataExtender.C1ViewColumnCalculateEventArgs CreateCrudeCalculateColumnEventArgs() {
                // This supplies the argument type cast in OnCalculateColumn.
                return new C1DemoDataViewSet.Product_DetailsCalculateColumnEventArgs();
            }
            
            /// <summary>
            ///Raises RowChangingEvent.
            ///</summary>
            protected override void OnRowChanging(global::C1.C1DataExtender.C1ViewRowChangeEventArgs e) {
                // RowChanging handlers run first, with e cast to
                // Product_DetailsRowChangeEventArgs; the base call follows only if they return
                // normally.
                if ((this.__RowChangingEvent != null)) {
                    this.__RowChangingEvent(this, ((Product_DetailsRowChangeEventArgs)(e)));
                }
                base.OnRowChanging(e);
            }
        }
    }
}

#pragma warning restore 1591
