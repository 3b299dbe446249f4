namespace C1.Demo
{
	using System;
	using C1.C1DataExtender;
	using C1.C1DataExtender.Design;
	
	/// <summary>
	/// <para>Represents a strongly typed in-memory cache of data.</para>
	/// </summary>
	public partial class C1DemoDataViewSet : C1.C1DataExtender.C1TypedDataViewSet {
        #region Employees

        #region EmployeesRow
        
        /// <summary>
        /// Represents strongly named C1ViewRow.
        /// </summary>
        public partial class EmployeesRow : C1.C1DataExtender.C1TypedViewRow
        {    
            /// <summary>
            /// <para> Gets the Column bound to the column named PostalCode in the DataExtender table. This field is nullable.</para>
            /// </summary>
            public string PostalCode {
                // This cast accepts only a string or a null reference. A DBNull.Value in the cell
                // throws InvalidCastException, so check IsPostalCodeNull first on this nullable
                // column.
                get { return (string)this[View.PostalCodeColumn]; }
                // The value goes to the row indexer unchanged. This setter does not turn a null
                // string into DBNull.Value.
                set { this[View.PostalCodeColumn] = value; }
            }
			
            /// <summary>
            /// Gets a value indicating that the Value of Column is DBNull.Value.
            /// </summary>
            public bool IsPostalCodeNull {
                // This asks the row through IsNull instead of reading PostalCode, so it is safe to
                // call even when the typed getter would throw.
                get { return IsNull(View.PostalCodeColumn); }
            }
			
            /// <summary>
            /// <para> Gets the Column bound to the column named Country in the DataExtender table. This field is nullable.</para>
            /// </summary>
            public string Country {
                // The same rule applies as for PostalCode: read this only after IsCountryNull
                // returns false, or a DBNull.Value in the cell throws InvalidCastException.
                get { return (string)this[View.CountryColumn]; }
                set { this[View.CountryColumn] = value; }
            }
			
            /// <summary>
            /// Gets a value indicating that the Value of Column is DBNull.Value.
            /// </summary>
            public bool IsCountryNull {
                // Test this before Country whenever the cell may hold DBNull.Value.
                get { return IsNull(View.CountryColumn); }
            }
			
            /// <summary>
            /// <para> Gets the Column bound to the column named HomePhone in the DataExtender table. This field is nullable.</para>
            /// </summary>
            public string HomePhone {
                // A cell holding anything but a string or null makes this cast throw
                // InvalidCastException. Check IsHomePhoneNull first.
                get { return (string)this[View.HomePhoneColumn]; }
                set { this[View.HomePhoneColumn] = value; }
            }
			
            /// <summary>
            /// Gets a value indicating that the Value of Column is DBNull.Value.
            /// </summary>
            public bool IsHomePhoneNull {
                get { return IsNull(View.HomePhoneColumn); }
            }
			
            /// <summary>
            /// <para> Gets the Column bound to the column named Extension in the DataExtender table. This field is nullable.</para>
            /// </summary>
            public string Extension {
                // Extension is typed as a string, so a stored number such as a boxed 42 throws
                // InvalidCastException instead of converting to "42".
                get { return (string)this[View.ExtensionColumn]; }
                set { this[View.ExtensionColumn] = value; }
            }
			
            /// <summary>
            /// Gets a value indicating that the Value of Column is DBNull.Value.
            /// </summary>
            public bool IsExtensionNull {
                get { return IsNull(View.ExtensionColumn); }
            }
			
            /// <summary>
            /// <para> Gets the Column bound to the column named Photo in the DataExtender table. This field is nullable.</para>
            /// </summary>
            public byte[] Photo {
                // This cast accepts only a byte[] or null. Any other stored type, DBNull.Value
                // included, throws InvalidCastException, so test IsPhotoNull first.
                get { return (byte[])this[View.PhotoColumn]; }
                set { this[View.PhotoColumn] = value; }
            }
			
            /// <summary>
            /// Gets a value indicating that the Value of Column is DBNull.Value.
            /// </summary>
            public bool IsPhotoNull {
                get { return IsNull(View.PhotoColumn); }
            }
			
            /// <summary>
            /// <para> Gets the Column bound to the column named Notes in the DataExtender table. This field is nullable.</para>
            /// </summary>
            public string Notes {
                // The same cast rule applies: DBNull.Value in Notes throws, so callers test
                // IsNotesNull before reading.
                get { return (string)this[View.NotesColumn]; }
                set { this[View.NotesColumn] = value; }
            }
			
            /// <summary>
            /// Gets a value indicating that the Value of Column is DBNull.Value.
            /// </summary>
            public bool IsNotesNull {
                get { return IsNull(View.NotesColumn); }
            }
			
            /// <summary>
            /// <para> Gets the Column bound to the column named ReportsTo in the DataExtender table. This field is nullable.</para>
            /// </summary>
            public int ReportsTo {
                // This is an unboxing conversion and succeeds only for a boxed int. A boxed long
                // such as 5L and DBNull.Value both throw InvalidCastException. A null reference
                // throws NullReferenceException.
                get { return (int)this[View.ReportsToColumn]; }
                // The int is boxed on assignment. Clearing the column needs a way other than this
                // setter, since an int cannot carry DBNull.Value.
                set { this[View.ReportsToColumn] = value; }
            }
			
            /// <summary>
            /// Gets a value indicating that the Value of Column is DBNull.Value.
            /// </summary>
            public bool IsReportsToNull {
                // Always test this before reading ReportsTo. The int getter has no value to return
                // for an empty cell and throws instead.
                get { return IsNull(View.ReportsToColumn); }
            }
        }
        #endregion
        
        #region EmployeesCalculateColumnEventArgs
        /// <summary>
        /// <para> Represents the method that will handle CalculateColumn events for
        ///  <see cref="EmployeesView"/>.
        /// </para>
        /// </summary>
        /// <param name="sender">The source of the event.</param>
        /// <param name="e">A <see cref="EmployeesCalculateColumnEventArgs"/> that contains the event data.</param>
        [C1GeneratedMember()]
        public delegate void EmployeesCalculateColumnEventHandler(object sender, EmployeesCalculateColumnEventArgs e);

        /// <summary>
        /// Provides data for the CalculateColumn event.
        /// </summary>
        [C1GeneratedMember()]
        public class EmployeesCalculateColumnEventArgs : C1.C1DataExtender.C1ViewColumnCalculateEventArgs
        {
            /// <summary>
            /// Gets the <see cref="EmployeesRow"/> with the data for the calculated column.
            /// </summary>
            public EmployeesRow Row {
                // The cast gives null when base.Row is null and throws InvalidCastException when
                // the row is not an EmployeesRow.
                get { return (EmployeesRow)base.Row; }
            }
        }
        #endregion
        
        #region EmployeesRowChangeEventArgs
        /// <summary>
        /// Represents the method that will handle RowChanging and RowChanged events for
        ///  <see cref="EmployeesView"/>.
        /// </summary>
        /// <param name="sender">The source of the event.</param>
        /// <param name="e">The <see cref="EmployeesRowChangeEventArgs"/> that contains the event data.</param>
        [C1GeneratedMember()]
        public delegate void EmployeesRowChangeEventHandler(object sender, EmployeesRowChangeEventArgs e);

        /// <summary>
        /// Provides data for the RowChanging and RowChanged events.
        /// </summary>
        [C1GeneratedMember()]
        public class EmployeesRowChangeEventArgs : C1.C1DataExtender.C1ViewRowChangeEventArgs
        {
            /// <summary>
            /// Gets the <see cref="EmployeesRow"/> that is changed.
            /// </summary>
            public EmployeesRow Row {
                // This holds only while the changed row is an EmployeesRow. A row of another type
                // throws InvalidCastException here.
                get { return (EmployeesRow)base.Row; }
            }
        }
        #endregion
        
        #region EmployeesColumnChangeEventArgs
        /// <summary>
        /// Represents the method that will handle ColumnChanging and ColumnChanged events for
        ///  <see cref="EmployeesView"/>.
        /// </summary>
        /// <param name="sender">The source of the event.</param>
        /// <param name="e">The <see cref="EmployeesColumnChangeEventArgs"/> that contains the event data.</param>
        [C1GeneratedMember()]
        public delegate void EmployeesColumnChangeEventHandler(object sender, EmployeesColumnChangeEventArgs e);

        /// <summary>
        /// Provides data for the ColumnChanging and ColumnChanged events.
        /// </summary>
        [C1GeneratedMember()]
        public class EmployeesColumnChangeEventArgs : C1.C1DataExtender.C1ViewColumnChangeEventArgs
        {    
            /// <summary>
            /// Gets the affected <see cref="EmployeesRow"/>.
            /// </summary>                
            public EmployeesRow Row {
                // The same cast rule applies: null passes through, and any row that is not an
                // EmployeesRow throws.
                get { return (EmployeesRow)base.Row; }
            }
        }
        #endregion
        
        #region EmployeesRowAddNewEventArgs
        /// <summary>
        /// Represents the method that will handle RowAddNewEvent event on 
        /// <see cref="EmployeesView"/>.
        /// </summary>
        /// <param name="sender">The source of the event.</param>
        /// <param name="e">The <see cref="EmployeesRowAddNewEventArgs"/> that contains the event data.</param>       
        [C1GeneratedMember()]
        public delegate void EmployeesRowAddNewEventHandler(object sender, EmployeesRowAddNewEventArgs e);

        /// <summary>
        /// Provides data for the RowAddNewEvent.
        /// </summary>
        [C1GeneratedMember()]
        public class EmployeesRowAddNewEventArgs : C1.C1DataExtender.C1ViewRowAddNewEventArgs
        {    
            /// <summary>
            /// Gets the <see cref="EmployeesRow"/> to which the new row is to be added.
            /// </summary>                
            public EmployeesRow Row {
                // The cast gives null for a null base.Row and throws InvalidCastException for a
                // row of another type.
                get { return (EmployeesRow)base.Row; }
            }
        }
        #endregion
        
        #region EmployeesCurrentChangedEventArgs
        /// <summary>
        /// Provides data for the CurrentChanged event.
        /// </summary>
        [C1GeneratedMember()]
        public class EmployeesCurrentChangedEventArgs : C1.C1DataExtender.C1ViewCurrentChangedEventArgs
        {    
            /// <summary>
            /// Gets the <see cref="EmployeesView"/> that fires the event.
            /// </summary>                
            public EmployeesView View {
                // This works only when the view raising the event is an EmployeesView. A different
                // view type throws InvalidCastException, and null passes through as null.
                get { return (EmployeesView)base.View; }
            }
        }
        #endregion
        #endregion
        #region Suppliers

        #region SuppliersView
        /// <summary>
        /// Represents a strongly typed subclass of C1View.
        /// </summary>
        [C1GeneratedMember()]
        public class SuppliersView : C1.C1DataExtender.C1TypedDataView
        {
            #region ctor
                                
            /// <summary>
            /// Create new instance of SuppliersView.
            /// </summary>
            public SuppliersView()
            { 
            }
            #endregion
            #region event
                        
            /// <summary>
            /// Occurs when the column event on the SuppliersView has been calculated.
            /// </summary>
            public event SuppliersCalculateColumnEventHandler CalculateColumn;
            
            /// <summary>
            /// Occurs when a SuppliersRow is changing.
            /// </summary>            
            public event SuppliersRowChangeEventHandler RowChanging;           
            
            /// <summary>
            /// Occurs after a SuppliersRow has been changed successfully.
            /// </summary>
            public event SuppliersRowChangeEventHandler RowChanged;           
            
            /// <summary>
            /// Occurs when a SuppliersColumn is changing.
            /// </summary>
            public event SuppliersColumnChangeEventHandler ColumnChanging;           
            
            /// <summary>
            /// Occurs after a SuppliersColumn has been changed successfully.
            /// </summary>
            public event SuppliersColumnChangeEventHandler ColumnChanged;
            /// <summary>
            /// Occurs when a new row has been added to the view.
            /// </summary>
            public event SuppliersRowAddNewEventHandler RowAddNew;
            
            /// <summary>
            /// Occurs when the current row or current cell of the view has been changed.
            /// </summary>
            public event SuppliersCurrentChangedEventHandler CurrentChanged;
            #endregion
            #region Columns
            
            /// <summary>
            /// The field starts null so that the first read of SupplierIDColumn performs the
            /// lookup. Nothing in this class resets it afterwards.
            /// </summary>
            private C1.C1DataExtender.C1ViewColumn m_SupplierIDColumn = null;
            
            ///<summary>
            /// Gets the Column bound to the column named SupplierID in the DataExtender table. This field is not nullable.
            ///</summary>
			[System.ComponentModel.Browsable(false)]
            public C1.C1DataExtender.C1ViewColumn SupplierIDColumn {
                // This is a lazily cached lookup. Once a column is found it is reused for the life
                // of the view, so a Columns collection rebuilt later is not seen here. While the
                // lookup yields null, it runs again on every access.
                get { 
                    if ((this.m_SupplierIDColumn == null)) {
                        // The name is matched at run time only. If the column is renamed, this
                        // string must change with it, because the compiler cannot catch the
                        // mismatch.
                        this.m_SupplierIDColumn = Columns["SupplierID"];
                    }
                    return this.m_SupplierIDColumn;
                }
            }
            
            
            private C1.C1DataExtender.C1ViewColumn m_CompanyNameColumn = null;
            
            ///<summary>
            /// Gets the Column bound to the column named CompanyName in the DataExtender table. This field is not nullable.
            ///</summary>
			[System.ComponentModel.Browsable(false)]
            public C1.C1DataExtender.C1ViewColumn CompanyNameColumn {
                get { 
                    if ((this.m_CompanyNameColumn == null)) {
                        // The string must match the column name exactly as Columns knows it. A
                        // renamed column is not caught at compile time.
                        this.m_CompanyNameColumn = Columns["CompanyName"];
                    }
                    return this.m_CompanyNameColumn;
                }
            }
            
            
            private C1.C1DataExtender.C1ViewColumn m_ContactNameColumn = null;
            
            ///<summary>
            /// Gets the Column bound to the column named ContactName in the DataExtender table. This field is nullable.
            ///</summary>
			[System.ComponentModel.Browsable(false)]
            public C1.C1DataExtender.C1ViewColumn ContactNameColumn {
                get { 
                    if ((this.m_ContactNameColumn == null)) {
                        // The lookup runs again on each access only while the field is still null.
                        // After the first hit, the cached column is returned.
                        this.m_ContactNameColumn = Columns["ContactName"];
                    }
                    return this.m_ContactNameColumn;
                }
            }
            
            
            private C1.C1DataExtender.C1ViewColumn m_ContactTitleColumn = null;
            
            ///<summary>
            /// Gets the Column bound to the column named ContactTitle in the DataExtender table. This field is nullable.
            ///</summary>
			[System.ComponentModel.Browsable(false)]
            public C1.C1DataExtender.C1ViewColumn ContactTitleColumn {
                get { 
                    if ((this.m_ContactTitleColumn == null)) {
                        this.m_ContactTitleColumn = Columns["ContactTitle"];
                    }
                    return this.m_ContactTitleColumn;
                }
            }
            
            
            private C1.C1DataExtender.C1ViewColumn m_AddressColumn = null;
            
            ///<summary>
            /// Gets the Column bound to the column named Address in the DataExtender table. This field is nullable.
            ///</summary>
			[System.ComponentModel.Browsable(false)]
            public C1.C1DataExtender.C1ViewColumn AddressColumn {
                get { 
                    if ((this.m_AddressColumn == null)) {
                        // The cache is filled on first use, not in the constructor, so reading
                        // this before Columns is populated leaves the field null and retries
                        // later.
                        this.m_AddressColumn = Columns["Address"];
                    }
                    return this.m_AddressColumn;
                }
            }
            
            
            private C1.C1DataExtender.C1ViewColumn m_CityColumn = null;
            
            ///<summary>
            /// Gets the Column bound to the column named City in the DataExtender table. This field is nullable.
            ///</summary>
			[System.ComponentModel.Browsable(false)]
            public C1.C1DataExtender.C1ViewColumn CityColumn {
                get { 
                    if ((this.m_CityColumn == null)) {
                        this.m_CityColumn = Columns["City"];
                    }
                    return this.m_CityColumn;
                }
            }
            
            
            private C1.C1DataExtender.C1ViewColumn m_RegionColumn = null;
            
            ///<summary>
            /// Gets the Column bound to the column named Region in the DataExtender table. This field is nullable.
            ///</summary>
			[System.ComponentModel.Browsable(false)]
            public C1.C1DataExtender.C1ViewColumn RegionColumn {
                get { 
                    if ((this.m_RegionColumn == null)) {
                        this.m_RegionColumn = Columns["Region"];
                    }
                    return this.m_RegionColumn;
                }
            }
            
            
            private C1.C1DataExtender.C1ViewColumn m_PostalCodeColumn = null;
            
            ///<summary>
            /// Gets the Column bound to the column named PostalCode in the DataExtender table. This field is nullable.
            ///</summary>
			[System.ComponentModel.Browsable(false)]
            public C1.C1DataExtender.C1ViewColumn PostalCodeColumn {
                get { 
                    if ((this.m_PostalCodeColumn == null)) {
                        // SuppliersView keeps its own cached PostalCode column. It is separate
                        // from the column that Employees rows read through their own view.
                        this.m_PostalCodeColumn = Columns["PostalCode"];
                    }
                    return this.m_PostalCodeColumn;
                }
            }
            
            
            private C1.C1DataExtender.C1ViewColumn m_CountryColumn = null;
            
            ///<summary>
            /// Gets the Column bound to the column named Country in the DataExtender table. This field is nullable.
            ///</summary>
			[System.ComponentModel.Browsable(false)]
            public C1.C1DataExtender.C1ViewColumn CountryColumn {
                get { 
                    if ((this.m_CountryColumn == null)) {
                        this.m_CountryColumn = Columns["Country"];
                    }
                    return this.m_CountryColumn;
                }
            }
            
            
            private C1.C1DataExtender.C1ViewColumn m_PhoneColumn = null;
            
            ///<summary>
            /// Gets the Column bound to the column named Phone in the DataExtender table. This field is nullable.
            ///</summary>
			[System.ComponentModel.Browsable(false)]
            public C1.C1DataExtender.C1ViewColumn PhoneColumn {
                get { 
                    if ((this.m_PhoneColumn == null)) {
                        // The column is looked up once and then cached, with the same rule as the
                        // other column properties.
                        this.m_PhoneColumn = Columns["Phone"];
                    }
                    return this.m_PhoneColumn;
                }
            }
            
            
            private C1.C1DataExtender.C1ViewColumn m_FaxColumn = null;
            
            ///<summary>
            /// Gets the Column bound to the column named Fax in the DataExtender table. This field is nullable.
            ///</summary>
			[System.ComponentModel.Browsable(false)]
            public C1.C1DataExtender.C1ViewColumn FaxColumn {
                get { 
                    if ((this.m_FaxColumn == null)) {
                        this.m_FaxColumn = Columns["Fax"];
                    }
                    return this.m_FaxColumn;
                }
            }
            
            
            private C1.C1DataExtender.C1ViewColumn m_HomePageColumn = null;
            
            ///<summary>
            /// Gets the Column bound to the column named HomePage in the DataExtender table. This field is nullable.
            ///</summary>
			[System.ComponentModel.Browsable(false)]
            public C1.C1DataExtender.C1ViewColumn HomePageColumn {
                get { 
                    if ((this.m_HomePageColumn == null)) {
                        // The last column cached here. Every typed property on SuppliersRow reads
                        // its column through one of these getters.
                        this.m_HomePageColumn = Columns["HomePage"];
                    }
                    return this.m_HomePageColumn;
                }
            }
            #endregion
            #region Indexer
            
            ///<summary>
            /// Gets the SuppliersRow at the the specified index.
            ///</summary>
#pragma warning disable 105
			[System.ComponentModel.Browsable(false)]
            public SuppliersRow this[int index] {
                // This cast holds only while every row in the view is a SuppliersRow, the type
                // CreateCrudeRow returns. Any other row type throws InvalidCastException, and a
                // null from base passes through as null.
                get { return ((SuppliersRow)(base[index])); }
            }
#pragma warning restore 105
            #endregion
            #region Current
            
            /// <summary>
            /// Gets the SuppliersRow at the current position of the view.
            /// </summary>
			[System.ComponentModel.Browsable(false)]
            public SuppliersRow Current {
                // When base.Current is null, this returns null rather than throwing, because
                // casting a null reference never fails.
                get { return ((SuppliersRow)(base.Current)); }
            }
            #endregion
            #region ViewSet

            /// <summary>
            /// Gets the <see cref="C1DemoDataViewSet"/> to which this <see cref="SuppliersView"/> belongs. 
            /// </summary>
			[System.ComponentModel.Browsable(false)]
            public new C1DemoDataViewSet ViewSet {
                // Because this is declared with new, it hides base.ViewSet instead of overriding
                // it. Code that holds this object as a C1TypedDataView still gets the untyped base
                // property.
                get { return (C1DemoDataViewSet)base.ViewSet; }
            }
            #endregion
            #region CrudeRow

            /// <remarks/>
            protected override C1.C1DataExtender.C1ViewRow CreateCrudeRow()
            {
                // The indexer, Current and every typed Row property cast rows to SuppliersRow.
                // This must therefore keep returning SuppliersRow or a subclass of it.
                return new SuppliersRow();
            }
            #endregion
            #region OnCalculateColumn
            
            ///<summary>
            /// Executes the CalculateColumn event for the SuppliersView class.
            ///</summary>
            protected override void OnCalculateColumn(C1.C1DataExtender.C1ViewColumnCalculateEventArgs e)
            {
                // The typed event is raised only when at least one handler is attached.
                if ((this.CalculateColumn != null)) {
                    // Typed handlers run before base.OnCalculateColumn. The cast succeeds only if
                    // e is a SuppliersCalculateColumnEventArgs, the type
                    // CreateCrudeCalculateColumnEventArgs returns. Otherwise it throws before the
                    // base method runs.
                    this.CalculateColumn(this, ((SuppliersCalculateColumnEventArgs)(e)));
                }

                // This runs after the typed handlers whether or not any are attached. An exception
                // thrown by a handler skips it.
                base.OnCalculateColumn(e);
            }

			/// <remarks>
			///  Override this method to return a settings converted EventArgs.
			/// </remarks>
            protected override C1.C1DataExtender.C1ViewColumnCalculateEventArgs CreateCrudeCalculateColumnEventArgs()
            {
                // This must stay in step with the cast in OnCalculateColumn. Returning any other
                // args type makes that cast throw InvalidCastException.
                return new SuppliersCalculateColumnEventArgs();
            }
            #endregion
            #region OnRowChanging

            ///<summary>
            /// Executes the RowChanging event for the SuppliersView class.
            ///</summary>
            protected override void OnRowChanging(C1.C1DataExtender.C1ViewRowChangeEventArgs e)
            {
                // No handler attached means no typed event, but the base call below still runs.
                if ((this.RowChanging != null)) {
                    // Typed RowChanging handlers run before base.OnRowChanging. The cast throws
                    // unless e is a SuppliersRowChangeEventArgs.
                    this.RowChanging(this, ((SuppliersRowChangeEventArgs)(e)));
                }

                // A handler that throws leaves this base call unexecuted.
                base.OnRowChanging(e);
            }
            ///<summary>
            /// Executes the RowChanged event for the SuppliersView class.
            ///</summary>
            protected override void OnRowChanged(C1.C1DataExtender.C1ViewRowChangeEventArgs e)
            {
                // RowChanged shares its args type with RowChanging, so both casts depend on
                // CreateCrudeRowChangeEventArgs.
                if ((this.RowChanged != null)) {
                    // This cast throws InvalidCastException unless e is a
                    // SuppliersRowChangeEventArgs.
                    this.RowChanged(this, ((SuppliersRowChangeEventArgs)(e)));
                }

                // This runs after the typed RowChanged handlers, and also when none are attached.
                base.OnRowChanged(e);
            }

			/// <remarks>
			///  Override this method to return a settings converted EventArgs.
			/// </remarks>
            protected override C1.C1DataExtender.C1ViewRowChangeEventArgs CreateCrudeRowChangeEventArgs()
            {
                // This one factory serves both RowChanging and RowChanged. Changing its return
                // type breaks both casts above.
                return new SuppliersRowChangeEventArgs();
            }
            #endregion
            #region OnColumnChanging
            
            ///<summary>
            /// Executes the ColumnChanging event for the SuppliersView class.
            ///</summary>
            protected override void OnColumnChanging(C1.C1DataExtender.C1ViewColumnChangeEventArgs e)
            {
                // The typed event fires only while a handler is attached. The base call below runs
                // in either case.
                if ((this.ColumnChanging != null)) {
                    // Typed ColumnChanging handlers run before base.OnColumnChanging. The cast
                    // needs e to be a SuppliersColumnChangeEventArgs.
                    this.ColumnChanging(this, ((SuppliersColumnChangeEventArgs)(e)));
                }

                // An exception thrown from a ColumnChanging handler skips this call.
                base.OnColumnChanging(e);
            }
            ///<summary>
            /// Executes the ColumnChanged event for the SuppliersView class.
            ///</summary>
            protected override void OnColumnChanged(C1.C1DataExtender.C1ViewColumnChangeEventArgs e)
            {
                if ((this.ColumnChanged != null)) {
                    // The same cast rule applies as for ColumnChanging, because both events share
                    // SuppliersColumnChangeEventArgs.
                    this.ColumnChanged(this, ((SuppliersColumnChangeEventArgs)(e)));
                }

                // This runs after the typed ColumnChanged handlers, whether or not any are
                // attached.
                base.OnColumnChanged(e);
            }

			/// <remarks>
			///  Override this method to return a settings converted EventArgs.
			/// </remarks>
            protected override C1.C1DataExtender.C1ViewColumnChangeEventArgs CreateCrudeColumnChangeEventArgs()
            {
                // This one factory serves both ColumnChanging and ColumnChanged. Any other args
                // type makes both casts throw.
                return new SuppliersColumnChangeEventArgs();
            }
            #endregion
            #region OnRowAddNew
            
            ///<summary>
            /// Executes the RowAddNew event for the SuppliersView class.
            ///</summary>
            protected override void OnRowAddNew(C1.C1DataExtender.C1ViewRowAddNewEventArgs e)
            {
                // The typed event is raised only when a handler is attached.
                if ((this.RowAddNew != null)) {
                    // Typed RowAddNew handlers run before base.OnRowAddNew. The cast fails unless
                    // e is a SuppliersRowAddNewEventArgs.
                    this.RowAddNew(this, ((SuppliersRowAddNewEventArgs)(e)));
                }

                // This runs after the typed handlers. A handler that throws prevents it.
                base.OnRowAddNew(e);
            }

			/// <remarks>
			///  Override this method to return a settings converted EventArgs.
			/// </remarks>
            protected override C1.C1DataExtender.C1ViewRowAddNewEventArgs CreateCrudeRowAddNewEventArgs()
            {
                // This must keep returning SuppliersRowAddNewEventArgs, or the cast in OnRowAddNew
                // throws InvalidCastException.
                return new SuppliersRowAddNewEventArgs();
            }
            #endregion
            #region OnCurrentChanged
            
            ///<summary>
            /// Occurs when the current position of the view has been changed.
            ///</summary>
            protected override void OnCurrentChanged(C1.C1DataExtender.C1ViewCurrentChangedEventArgs e)
            {
                // The typed CurrentChanged event fires only while a handler is attached.
                if ((this.CurrentChanged != null)) {
                    // Typed handlers run before base.OnCurrentChanged. The cast requires e to be a
                    // SuppliersCurrentChangedEventArgs.
                    this.CurrentChanged(this, ((SuppliersCurrentChangedEventArgs)(e)));
                }

                // This runs after the typed handlers, and also when none are attached.
                base.OnCurrentChanged(e);
            }

			/// <remarks>
			///  Override this method to return a settings converted EventArgs.
			/// </remarks>
            protected override C1.C1DataExtender.C1ViewCurrentChangedEventArgs CreateCrudeCurrentChangedEventArgs()
            {
                // This must stay in step with the cast in OnCurrentChanged. Another args type
                // makes it throw.
                return new SuppliersCurrentChangedEventArgs();
            }
            #endregion
        }
        #endregion
        
        #region SuppliersRow
        
        /// <summary>
        /// Represents strongly named C1ViewRow.
        /// </summary>
        [C1GeneratedMember()]
        public class SuppliersRow : C1.C1DataExtender.C1TypedViewRow
        {    
            /// <summary>
            /// Gets the <see cref="SuppliersView"/> that owns this row.
            /// </summary>
            public SuppliersView View
            {
               // This gives null when base.View is null and throws InvalidCastException when the
               // owning view is not a SuppliersView. Every column property below dereferences
               // View, so a row with no view throws NullReferenceException there.
               get { return (SuppliersView)base.View; }
            }
			
            /// <summary>
            /// <para> Gets the Column bound to the column named SupplierID in the DataExtender table. This field is not nullable.</para>
            /// </summary>
            public int SupplierID {
                // This is an unboxing conversion. Only a boxed int succeeds, so a stored long such
                // as 7L or DBNull.Value throws InvalidCastException.
                get { return (int)this[View.SupplierIDColumn]; }
                // The int is boxed on assignment. This setter cannot store DBNull.Value.
                set { this[View.SupplierIDColumn] = value; }
            }
			
            /// <summary>
            /// Gets a value indicating that the Value of Column is DBNull.Value.
            /// </summary>
            public bool IsSupplierIDNull {
                // Test this before reading SupplierID whenever the cell may hold DBNull.Value,
                // whatever the column's declared nullability.
                get { return IsNull(View.SupplierIDColumn); }
            }
			
            /// <summary>
            /// <para> Gets the Column bound to the column named CompanyName in the DataExtender table. This field is not nullable.</para>
            /// </summary>
            public string CompanyName {
                // This cast accepts only a string or null. Check IsCompanyNameNull first if the
                // cell may hold DBNull.Value.
                get { return (string)this[View.CompanyNameColumn]; }
                set { this[View.CompanyNameColumn] = value; }
            }
			
            /// <summary>
            /// Gets a value indicating that the Value of Column is DBNull.Value.
            /// </summary>
            public bool IsCompanyNameNull {
                get { return IsNull(View.CompanyNameColumn); }
            }
			
            /// <summary>
            /// <para> Gets the Column bound to the column named ContactName in the DataExtender table. This field is nullable.</para>
            /// </summary>
            public string ContactName {
                // DBNull.Value in this nullable column throws InvalidCastException, so test
                // IsContactNameNull first.
                get { return (string)this[View.ContactNameColumn]; }
                set { this[View.ContactNameColumn] = value; }
            }
			
            /// <summary>
            /// Gets a value indicating that the Value of Column is DBNull.Value.
            /// </summary>
            public bool IsContactNameNull {
                get { return IsNull(View.ContactNameColumn); }
            }
			
            /// <summary>
            /// <para> Gets the Column bound to the column named ContactTitle in the DataExtender table. This field is nullable.</para>
            /// </summary>
            public string ContactTitle {
                get { return (string)this[View.ContactTitleColumn]; }
                set { this[View.ContactTitleColumn] = value; }
            }
			
            /// <summary>
            /// Gets a value indicating that the Value of Column is DBNull.Value.
            /// </summary>
            public bool IsContactTitleNull {
                get { return IsNull(View.ContactTitleColumn); }
            }
			
            /// <summary>
            /// <para> Gets the Column bound to the column named Address in the DataExtender table. This field is nullable.</para>
            /// </summary>
            public string Address {
                // The same rule applies: check IsAddressNull before reading, since DBNull.Value
                // cannot be cast to string.
                get { return (string)this[View.AddressColumn]; }
                set { this[View.AddressColumn] = value; }
            }
			
            /// <summary>
            /// Gets a value indicating that the Value of Column is DBNull.Value.
            /// </summary>
            public bool IsAddressNull {
                get { return IsNull(View.AddressColumn); }
            }
			
            /// <summary>
            /// <para> Gets the Column bound to the column named City in the DataExtender table. This field is nullable.</para>
            /// </summary>
            public string City {
                get { return (string)this[View.CityColumn]; }
                set { this[View.CityColumn] = value; }
            }
			
            /// <summary>
            /// Gets a value indicating that the Value of Column is DBNull.Value.
            /// </summary>
            public bool IsCityNull {
                get { return IsNull(View.CityColumn); }
            }
			
            /// <summary>
            /// <para> Gets the Column bound to the column named Region in the DataExtender table. This field is nullable.</para>
            /// </summary>
            public string Region {
                get { return (string)this[View.RegionColumn]; }
                set { this[View.RegionColumn] = value; }
            }
			
            /// <summary>
            /// Gets a value indicating that the Value of Column is DBNull.Value.
            /// </summary>
            public bool IsRegionNull {
                get { return IsNull(View.RegionColumn); }
            }
			
            /// <summary>
            /// <para> Gets the Column bound to the column named PostalCode in the DataExtender table. This field is nullable.</para>
            /// </summary>
            public string PostalCode {
                // This reads through SuppliersView.PostalCodeColumn, not the Employees view's
                // column of the same name.
                get { return (string)this[View.PostalCodeColumn]; }
                set { this[View.PostalCodeColumn] = value; }
            }
			
            /// <summary>
            /// Gets a value indicating that the Value of Column is DBNull.Value.
            /// </summary>
            public bool IsPostalCodeNull {
                get { return IsNull(View.PostalCodeColumn); }
            }
			
            /// <summary>
            /// <para> Gets the Column bound to the column named Country in the DataExtender table. This field is nullable.</para>
            /// </summary>
            public string Country {
                get { return (string)this[View.CountryColumn]; }
                set { this[View.CountryColumn] = value; }
            }
			
            /// <summary>
            /// Gets a value indicating that the Value of Column is DBNull.Value.
            /// </summary>
            public bool IsCountryNull {
                get { return IsNull(View.CountryColumn); }
            }
			
            /// <summary>
            /// <para> Gets the Column bound to the column named Phone in the DataExtender table. This field is nullable.</para>
            /// </summary>
            public string Phone {
                get { return (string)this[View.PhoneColumn]; }
                set { this[View.PhoneColumn] = value; }
            }
			
            /// <summary>
            /// Gets a value indicating that the Value of Column is DBNull.Value.
            /// </summary>
            public bool IsPhoneNull {
                get { return IsNull(View.PhoneColumn); }
            }
			
            /// <summary>
            /// <para> Gets the Column bound to the column named Fax in the DataExtender table. This field is nullable.</para>
            /// </summary>
            public string Fax {
                get { return (string)this[View.FaxColumn]; }
                set { this[View.FaxColumn] = value; }
            }
			
            /// <summary>
            /// Gets a value indicating that the Value of Column is DBNull.Value.
            /// </summary>
            public bool IsFaxNull {
                get { return IsNull(View.FaxColumn); }
            }
			
            /// <summary>
            /// <para> Gets the Column bound to the column named HomePage in the DataExtender table. This field is nullable.</para>
            /// </summary>
            public string HomePage {
                // Reading this when the cell holds DBNull.Value throws InvalidCastException. Test
                // IsHomePageNull first.
                get { return (string)this[View.HomePageColumn]; }
                set { this[View.HomePageColumn] = value; }
            }
			
            /// <summary>
            /// Gets a value indicating that the Value of Column is DBNull.Value.
            /// </summary>
            public bool IsHomePageNull {
                get { return IsNull(View.HomePageColumn); }
            }
        }
        #endregion
        
        #region SuppliersCalculateColumnEventArgs
        /// <summary>
        /// <para> Represents the method that will handle CalculateColumn events for
        ///  <see cref="SuppliersView"/>.
        /// </para>
        /// </summary>
        /// <param name="sender">The source of the event.</param>
        /// <param name="e">A <see cref="SuppliersCalculateColumnEventArgs"/> that contains the event data.</param>
        [C1GeneratedMember()]
        public delegate void SuppliersCalculateColumnEventHandler(object sender, SuppliersCalculateColumnEventArgs e);

        /// <summary>
        /// Provides data for the CalculateColumn event.
        /// </summary>
        [C1GeneratedMember()]
        public class SuppliersCalculateColumnEventArgs : C1.C1DataExtender.C1ViewColumnCalculateEventArgs
        {
            /// <summary>
            /// Gets the <see cref="SuppliersRow"/> with the data for the calculated column.
            /// </summary>
            public SuppliersRow Row {
                // The cast gives null for a null base.Row and throws InvalidCastException if the
                // row is not a SuppliersRow.
                get { return (SuppliersRow)base.Row; }
            }
        }
        #endregion
        
        #region SuppliersRowChangeEventArgs
        /// <summary>
        /// Represents the method that will handle RowChanging and RowChanged events for
        ///  <see cref="SuppliersView"/>.
        /// </summary>
        /// <param name="sender">The source of the event.</param>
        /// <param name="e">The <see cref="SuppliersRowChangeEventArgs"/> that contains the event data.</param>
        [C1GeneratedMember()]
        public delegate void SuppliersRowChangeEventHandler(object sender, SuppliersRowChangeEventArgs e);

        /// <summary>
        /// Provides data for the RowChanging and RowChanged events.
        /// </summary>
        [C1GeneratedMember()]
        public class SuppliersRowChangeEventArgs : C1.C1DataExtender.C1ViewRowChangeEventArgs
        {
            /// <summary>
            /// Gets the <see cref="SuppliersRow"/> that is changed.
            /// </summary>
            public SuppliersRow Row {
                // This holds only while the changed row is a SuppliersRow, which CreateCrudeRow in
                // SuppliersView produces.
                get { return (SuppliersRow)base.Row; }
            }
        }
        #endregion
        
        #region SuppliersColumnChangeEventArgs
        /// <summary>
        /// Represents the method that will handle ColumnChanging and ColumnChanged events for
        ///  <see cref="SuppliersView"/>.
        /// </summary>
        /// <param name="sender">The source of the event.</param>
        /// <param name="e">The <see cref="SuppliersColumnChangeEventArgs"/> that contains the event data.</param>
        [C1GeneratedMember()]
        public delegate void SuppliersColumnChangeEventHandler(object sender, SuppliersColumnChangeEventArgs e);

        /// <summary>
        /// Provides data for the ColumnChanging and ColumnChanged events.
        /// </summary>
        [C1GeneratedMember()]
        public class SuppliersColumnChangeEventArgs : C1.C1DataExtender.C1ViewColumnChangeEventArgs
        {    
            /// <summary>
            /// Gets the affected <see cref="SuppliersRow"/>.
            /// </summary>                
            public SuppliersRow Row {
                // The same cast rule applies: null passes through, and any other row type throws.
                get { return (SuppliersRow)base.Row; }
            }
        }
        #endregion
        
        #region SuppliersRowAddNewEventArgs
        /// <summary>
        /// Represents the method that will handle RowAddNewEvent event on 
        /// <see cref="SuppliersView"/>.
        /// </summary>
        /// <param name="sender">The source of the event.</param>
        /// <param name="e">The <see cref="SuppliersRowAddNewEventArgs"/> that contains the event data.</param>       
        [C1GeneratedMember()]
        public delegate void SuppliersRowAddNewEventHandler(object sender, SuppliersRowAddNewEventArgs e);

        /// <summary>
        /// Provides data for the RowAddNewEvent.
        /// </summary>
        [C1GeneratedMember()]
        public class SuppliersRowAddNewEventArgs : C1.C1DataExtender.C1ViewRowAddNewEventArgs
        {    
            /// <summary>
            /// Gets the <see cref="SuppliersRow"/> to which the new row is to be added.
            /// </summary>                
            public SuppliersRow Row {
                // The cast gives null when base.Row is null and throws for a row that is not a
                // SuppliersRow.
                get { return (SuppliersRow)base.Row; }
            }
        }
        #endregion
        
        #region SuppliersCurrentChangedEventArgs
        /// <summary>
        /// Provides data for the CurrentChanged event.
        /// </summary>
        [C1GeneratedMember()]
        public class SuppliersCurrentChangedEventArgs : C1.C1DataExtender.C1ViewCurrentChangedEventArgs
        {    
            /// <summary>
            /// Gets the <see cref="SuppliersView"/> that fires the event.
            /// </summary>                
            public SuppliersView View {
                // This works only when the raising view is a SuppliersView. Another view type
                // throws InvalidCastException.
                get { return (SuppliersView)base.View; }
            }
        }
        #endregion
        #endregion
        #region Products

        #region ProductsView
        /// <summary>
        /// Represents a strongly typed subclass of C1View.
        /// </summary>
        [C1GeneratedMember()]
        public partial class ProductsView : C1.C1DataExtender.C1TypedDataView
        {    
            #region event
                        
            /// <summary>
            /// Occurs when the column event on the ProductsView has been calculated.
            /// </summary>
            public event ProductsCalculateColumnEventHandler CalculateColumn;
            
            /// <summary>
            /// Occurs when a ProductsRow is changing.
            /// </summary>            
            public event ProductsRowChangeEventHandler RowChanging;           
            
            /// <summary>
            /// Occurs after a ProductsRow has been changed successfully.
            /// </summary>
            public event ProductsRowChangeEventHandler RowChanged;           
            
            /// <summary>
            /// Occurs when a ProductsColumn is changing.
            /// </summary>
            public event ProductsColumnChangeEventHandler ColumnChanging;           
            
            /// <summary>
            /// Occurs after a ProductsColumn has been changed successfully.
            /// </summary>
            public event ProductsColumnChangeEventHandler ColumnChanged;
            /// <summary>
            /// Occurs when a new row has been added to the view.
            /// </summary>
            public event ProductsRowAddNewEventHandler RowAddNew;
            
            /// <summary>
            /// Occurs when the current row or current cell of the view has been changed.
            /// </summary>
            public event ProductsCurrentChangedEventHandler CurrentChanged;
            #endregion
            #region Columns
            
            ///<summary>
            /// Gets the Column bound to the column named ProductID in the DataExtender table. This field is not nullable.
            ///</summary>
			[System.ComponentModel.Browsable(false)]
            public C1.C1DataExtender.C1ViewColumn ProductIDColumn {
                // This is a lazily cached lookup, with the same rules as in SuppliersView: it runs
                // once per view, then the cached column is reused.
                get { 
                    if ((this.m_ProductIDColumn == null)) {
                        // The name is matched only at run time, so renaming the column requires
                        // changing this string.
                        this.m_ProductIDColumn = Columns["ProductID"];
                    }
                    return this.m_ProductIDColumn;
                }
            }
            
            
            ///<summary>
            /// Gets the Column bound to the column named ProductName in the DataExtender table. This field is not nullable.
            ///</summary>
			[System.ComponentModel.Browsable(false)]
            public C1.C1DataExtender.C1ViewColumn ProductNameColumn {
                get { 
                    if ((this.m_ProductNameColumn == null)) {
                        this.m_ProductNameColumn = Columns["ProductName"];
                    }
                    return this.m_ProductNameColumn;
                }
            }
            
            
            ///<summary>
            /// Gets the Column bound to the column named SupplierID in the DataExtender table. This field is nullable.
            ///</summary>
			[System.ComponentModel.Browsable(false)]
            public C1.C1DataExtender.C1ViewColumn SupplierIDColumn {
                get { 
                    if ((this.m_SupplierIDColumn == null)) {
                        // ProductsView keeps its own SupplierID column, separate from the one
                        // cached by SuppliersView.
                        this.m_SupplierIDColumn = Columns["SupplierID"];
                    }
                    return this.m_SupplierIDColumn;
                }
            }
            
            
            ///<summary>
            /// Gets the Column bound to the column named CategoryID in the DataExtender table. This field is nullable.
            ///</summary>
			[System.ComponentModel.Browsable(false)]
            public C1.C1DataExtender.C1ViewColumn CategoryIDColumn {
                get { 
                    if ((this.m_CategoryIDColumn == null)) {
                        this.m_CategoryIDColumn = Columns["CategoryID"];
                    }
                    return this.m_CategoryIDColumn;
                }
            }
            
            
            ///<summary>
            /// Gets the Column bound to the column named QuantityPerUnit in the DataExtender table. This field is nullable.
            ///</summary>
			[System.ComponentModel.Browsable(false)]
            public C1.C1DataExtender.C1ViewColumn QuantityPerUnitColumn {
                get { 
                    if ((this.m_QuantityPerUnitColumn == null)) {
                        this.m_QuantityPerUnitColumn = Columns["QuantityPerUnit"];
                    }
                    return this.m_QuantityPerUnitColumn;
                }
            }
            
            
            ///<summary>
            /// Gets the Column bound to the column named UnitPrice in the DataExtender table. This field is nullable.
            ///</summary>
			[System.ComponentModel.Browsable(false)]
            public C1.C1DataExtender.C1ViewColumn UnitPriceColumn {
                get { 
                    if ((this.m_UnitPriceColumn == null)) {
                        // The column is cached on first use. A null result is looked up again on
                        // the next access.
                        this.m_UnitPriceColumn = Columns["UnitPrice"];
                    }
                    return this.m_UnitPriceColumn;
                }
            }
            
            
            ///<summary>
            /// Gets the Column bound to the column named UnitsInStock in the DataExtender table. This field is nullable.
            ///</summary>
			[System.ComponentModel.Browsable(false)]
            public C1.C1DataExtender.C1ViewColumn UnitsInStockColumn {
                get { 
                    if ((this.m_UnitsInStockColumn == null)) {
                        this.m_UnitsInStockColumn = Columns["UnitsInStock"];
                    }
                    return this.m_UnitsInStockColumn;
                }
            }
            
            
            ///<summary>
            /// Gets the Column bound to the column named UnitsOnOrder in the DataExtender table. This field is nullable.
            ///</summary>
			[System.ComponentModel.Browsable(false)]
            public C1.C1DataExtender.C1ViewColumn UnitsOnOrderColumn {
                get { 
                    if ((this.m_UnitsOnOrderColumn == null)) {
                        this.m_UnitsOnOrderColumn = Columns["UnitsOnOrder"];
                    }
                    return this.m_UnitsOnOrderColumn;
                }
            }
            
            
            ///<summary>
            /// Gets the Column bound to the column named ReorderLevel in the DataExtender table. This field is nullable.
            ///</summary>
			[System.ComponentModel.Browsable(false)]
            public C1.C1DataExtender.C1ViewColumn ReorderLevelColumn {
                get { 
                    if ((this.m_ReorderLevelColumn == null)) {
                        this.m_ReorderLevelColumn = Columns["ReorderLevel"];
                    }
                    return this.m_ReorderLevelColumn;
                }
            }
            
            
            ///<summary>
            /// Gets the Column bound to the column named Discontinued in the DataExtender table. This field is not nullable.
            ///</summary>
			[System.ComponentModel.Browsable(false)]
            public C1.C1DataExtender.C1ViewColumn DiscontinuedColumn {
                get { 
                    if ((this.m_DiscontinuedColumn == null)) {
                        // This is the last column cached here. A Columns collection rebuilt later
                        // is not picked up by these getters.
                        this.m_DiscontinuedColumn = Columns["Discontinued"];
                    }
                    return this.m_DiscontinuedColumn;
                }
            }
            #endregion
            #region Indexer
            
            ///<summary>
            /// Gets the ProductsRow at the the specified index.
            ///</summary>
#pragma warning disable 105
			[System.ComponentModel.Browsable(false)]
            public ProductsRow this[int index] {
                // This cast holds only while every row in the view is a ProductsRow. A row of
                // another type throws InvalidCastException, and null passes through.
                get { return ((ProductsRow)(base[index])); }
            }
#pragma warning restore 105
            #endregion
            #region Current
            
            /// <summary>
            /// Gets the ProductsRow at the current position of the view.
            /// </summary>
			[System.ComponentModel.Browsable(false)]
            public ProductsRow Current {
                // When base.Current is null, this returns null, because casting a null reference
                // never fails.
                get { return ((ProductsRow)(base.Current)); }
            }
            #endregion
            #region ViewSet

            /// <summary>
            /// Gets the <see cref="C1DemoDataViewSet"/> to which this <see cref="ProductsView"/> belongs. 
            /// </summary>
			[System.ComponentModel.Browsable(false)]
            public new C1DemoDataViewSet ViewSet {
                // Because this is declared with new, it hides base.ViewSet. Code that holds the
                // view as a C1TypedDataView gets the untyped base property instead.
                get { return (C1DemoDataViewSet)base.ViewSet; }
            }
            #endregion
        }
        #endregion
        #endregion
	}
}
