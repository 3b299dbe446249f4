namespace C1.Demo {
    using System;
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class C1DemoDataViewSet : global::C1.C1DataExtender.C1TypedDataViewSet {
        
        [C1.C1DataExtender.Design.C1GeneratedMember()]
        public partial class International_SuppliersView : global::C1.C1DataExtender.C1TypedDataView {
            
            private C1.C1DataExtender.C1ViewColumn m_CategoryColumn = null;
            
            private C1.C1DataExtender.C1ViewColumn m_CountryColumn = null;
            
            private C1.C1DataExtender.C1ViewColumn m_CompanyColumn = null;
            
            private C1.C1DataExtender.C1ViewColumn m_CityColumn = null;
            
            private C1.C1DataExtender.C1ViewColumn m_RegionColumn = null;
            
            private C1.C1DataExtender.C1ViewColumn m_PhoneColumn = null;
            
            private C1.C1DataExtender.C1ViewColumn m_SupplierIDColumn = null;
            
            private C1.C1DataExtender.C1ViewColumn m_ProductIDColumn = null;
            
            public event International_SuppliersCurrentChangedEventHandler CurrentChanged {
                [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
                add {
                    this.CurrentChangedEvent += value;
                }
                [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
                remove {
                    this.CurrentChangedEvent -= value;
                }
            }
            
            [global::System.ComponentModel.Browsable(false)]
            public C1.C1DataExtender.C1ViewColumn CategoryColumn {
                get {
                    if ((this.m_CategoryColumn == null)) {
                        this.m_CategoryColumn = this.Columns["Category"];
                    }
                    return this.m_CategoryColumn;
                }
            }
            
            [global::System.ComponentModel.Browsable(false)]
            public C1.C1DataExtender.C1ViewColumn CountryColumn {
                get {
                    if ((this.m_CountryColumn == null)) {
                        this.m_CountryColumn = this.Columns["Country"];
                    }
                    return this.m_CountryColumn;
                }
            }
            
            [global::System.ComponentModel.Browsable(false)]
            public C1.C1DataExtender.C1ViewColumn CompanyColumn {
                get {
                    if ((this.m_CompanyColumn == null)) {
                        this.m_CompanyColumn = this.Columns["Company"];
                    }
                    return this.m_CompanyColumn;
                }
            }
            
            [global::System.ComponentModel.Browsable(false)]
            public C1.C1DataExtender.C1ViewColumn CityColumn {
                get {
                    if ((this.m_CityColumn == null)) {
                        this.m_CityColumn = this.Columns["City"];
                    }
                    return this.m_CityColumn;
                }
            }
            
            [global::System.ComponentModel.Browsable(false)]
            public C1.C1DataExtender.C1ViewColumn RegionColumn {
                get {
                    if ((this.m_RegionColumn == null)) {
                        this.m_RegionColumn = this.Columns["Region"];
                    }
                    return this.m_RegionColumn;
                }
            }
            
            [global::System.ComponentModel.Browsable(false)]
            public C1.C1DataExtender.C1ViewColumn PhoneColumn {
                get {
                    if ((this.m_PhoneColumn == null)) {
                        this.m_PhoneColumn = this.Columns["Phone"];
                    }
                    return this.m_PhoneColumn;
                }
            }
            
            [global::System.ComponentModel.Browsable(false)]
            public C1.C1DataExtender.C1ViewColumn SupplierIDColumn {
                get {
                    if ((this.m_SupplierIDColumn == null)) {
                        this.m_SupplierIDColumn = this.Columns["SupplierID"];
                    }
                    return this.m_SupplierIDColumn;
                }
            }
            
            [global::System.ComponentModel.Browsable(false)]
            public C1.C1DataExtender.C1ViewColumn ProductIDColumn {
                get {
                    if ((this.m_ProductIDColumn == null)) {
                        this.m_ProductIDColumn = this.Columns["ProductID"];
                    }
                    return this.m_ProductIDColumn;
                }
            }
            
            [global::System.ComponentModel.Browsable(false)]
            public International_SuppliersRow this[int index] {
                get {
                    return ((International_SuppliersRow)(base[index]));
                }
            }
            
            [global::System.ComponentModel.Browsable(false)]
            public International_SuppliersRow Current {
                get {
                    return ((International_SuppliersRow)(base.Current));
                }
            }
            
            [global::System.ComponentModel.Browsable(false)]
            public C1DemoDataViewSet ViewSet {
                get {
                    return ((C1DemoDataViewSet)(base.ViewSet));
                }
            }
            
            protected override C1.C1DataExtender.C1ViewRow CreateCrudeRow() {
                return new International_SuppliersRow();
            }
            
            protected override void OnCalculateColumn(C1.C1DataExtender.C1ViewColumnCalculateEventArgs e) {
                if ((this.CalculateColumnEvent != null)) {
                    this.CalculateColumnEvent(this, ((International_SuppliersCalculateColumnEventArgs)(e)));
                }
                base.OnCalculateColumn(e);
            }
            
            protected override C1.C1DataExtender.C1ViewColumnCalculateEventArgs CreateCrudeCalculateColumnEventArgs() {
                return new International_SuppliersCalculateColumnEventArgs();
            }
            
            protected override void OnRowChanging(C1.C1DataExtender.C1ViewRowChangeEventArgs e) {
                if ((this.RowChangingEvent != null)) {
                    this.RowChangingEvent(this, ((International_SuppliersRowChangeEventArgs)(e)));
                }
                base.OnRowChanging(e);
            }
            
            protected override void OnRowChanged(C1.C1DataExtender.C1ViewRowChangeEventArgs e) {
                if ((this.RowChangedEvent != null)) {
                    this.RowChangedEvent(this, ((International_SuppliersRowChangeEventArgs)(e)));
                }
                base.OnRowChanged(e);
            }
            
            protected override C1.C1DataExtender.C1ViewRowChangeEventArgs CreateCrudeRowChangeEventArgs() {
                return new International_SuppliersRowChangeEventArgs();
            }
            
            protected override void OnColumnChanging(C1.C1DataExtender.C1ViewColumnChangeEventArgs e) {
                if ((this.ColumnChangingEvent != null)) {
                    this.ColumnChangingEvent(this, ((International_SuppliersColumnChangeEventArgs)(e)));
                }
                base.OnColumnChanging(e);
            }
            
            protected override void OnColumnChanged(C1.C1DataExtender.C1ViewColumnChangeEventArgs e) {
                if ((this.ColumnChangedEvent != null)) {
                    this.ColumnChangedEvent(this, ((International_SuppliersColumnChangeEventArgs)(e)));
                }
                base.OnColumnChanged(e);
            }
            
            protected override C1.C1DataExtender.C1ViewColumnChangeEventArgs CreateCrudeColumnChangeEventArgs() {
                return new International_SuppliersColumnChangeEventArgs();
            }
            
            protected override void OnRowAddNew(C1.C1DataExtender.C1ViewRowAddNewEventArgs e) {
                if ((this.RowAddNewEvent != null)) {
                    this.RowAddNewEvent(this, ((International_SuppliersRowAddNewEventArgs)(e)));
                }
                base.OnRowAddNew(e);
            }
            
            protected override C1.C1DataExtender.C1ViewRowAddNewEventArgs CreateCrudeRowAddNewEventArgs() {
                return new International_SuppliersRowAddNewEventArgs();
            }
            
            protected override void OnCurrentChanged(C1.C1DataExtender.C1ViewCurrentChangedEventArgs e) {
                if ((this.CurrentChangedEvent != null)) {
                    this.CurrentChangedEvent(this, ((International_SuppliersCurrentChangedEventArgs)(e)));
                }
                base.OnCurrentChanged(e);
            }
            
            protected override C1.C1DataExtender.C1ViewCurrentChangedEventArgs CreateCrudeCurrentChangedEventArgs() {
                return new International_SuppliersCurrentChangedEventArgs();
            }
        }
        
        [C1.C1DataExtender.Design.C1GeneratedMember()]
        public class International_SuppliersRow : global::C1.C1DataExtender.C1TypedViewRow {
            
            public International_SuppliersView View {
                get {
                    return ((International_SuppliersView)(base.View));
                }
            }
            
            public string Category {
                get {
                    return ((string)(this[this.View.CategoryColumn]));
                }
                set {
                    this[this.View.CategoryColumn] = value;
                }
            }
            
            public bool IsCategoryNull {
                get {
                    return this.IsNull(this.View.CategoryColumn);
                }
            }
            
            public string Country {
                get {
                    return ((string)(this[this.View.CountryColumn]));
                }
                set {
                    this[this.View.CountryColumn] = value;
                }
            }
            
            public bool IsCountryNull {
                get {
                    return this.IsNull(this.View.CountryColumn);
                }
            }
            
            public string Company {
                get {
                    return ((string)(this[this.View.CompanyColumn]));
                }
                set {
                    this[this.View.CompanyColumn] = value;
                }
            }
            
            public bool IsCompanyNull {
                get {
                    return this.IsNull(this.View.CompanyColumn);
                }
            }
            
            public string City {
                get {
                    return ((string)(this[this.View.CityColumn]));
                }
                set {
                    this[this.View.CityColumn] = value;
                }
            }
            
            public bool IsCityNull {
                get {
                    return this.IsNull(this.View.CityColumn);
                }
            }
            
            public string Region {
                get {
                    return ((string)(this[this.View.RegionColumn]));
                }
                set {
                    this[this.View.RegionColumn] = value;
                }
            }
            
            public bool IsRegionNull {
                get {
                    return this.IsNull(this.View.RegionColumn);
                }
            }
            
            public string Phone {
                get {
                    return ((string)(this[this.View.PhoneColumn]));
                }
                set {
                    this[this.View.PhoneColumn] = value;
                }
            }
            
            public bool IsPhoneNull {
                get {
                    return this.IsNull(this.View.PhoneColumn);
                }
            }
            
            public int SupplierID {
                get {
                    return ((int)(this[this.View.SupplierIDColumn]));
                }
                set {
                    this[this.View.SupplierIDColumn] = value;
                }
            }
            
            public bool IsSupplierIDNull {
                get {
                    return this.IsNull(this.View.SupplierIDColumn);
                }
            }
            
            public int ProductID {
                get {
                    return ((int)(this[this.View.ProductIDColumn]));
                }
                set {
                    this[this.View.ProductIDColumn] = value;
                }
            }
            
            public bool IsProductIDNull {
                get {
                    return this.IsNull(this.View.ProductIDColumn);
                }
            }
        }
        
        [C1.C1DataExtender.Design.C1GeneratedMember()]
        public class International_SuppliersCalculateColumnEventArgs : global::C1.C1DataExtender.C1ViewColumnCalculateEventArgs {
            
            public International_SuppliersRow Row {
                get {
                    return ((International_SuppliersRow)(base.Row));
                }
            }
        }
        
        [C1.C1DataExtender.Design.C1GeneratedMember()]
        public class International_SuppliersRowChangeEventArgs : global::C1.C1DataExtender.C1ViewRowChangeEventArgs {
            
            public International_SuppliersRow Row {
                get {
                    return ((International_SuppliersRow)(base.Row));
                }
            }
        }
        
        [C1.C1DataExtender.Design.C1GeneratedMember()]
        public class International_SuppliersColumnChangeEventArgs : global::C1.C1DataExtender.C1ViewColumnChangeEventArgs {
            
            public International_SuppliersRow Row {
                get {
                    return ((International_SuppliersRow)(base.Row));
                }
            }
        }
        
        [C1.C1DataExtender.Design.C1GeneratedMember()]
        public class International_SuppliersRowAddNewEventArgs : global::C1.C1DataExtender.C1ViewRowAddNewEventArgs {
            
            public International_SuppliersRow Row {
                get {
                    return ((International_SuppliersRow)(base.Row));
                }
            }
        }
        
        [C1.C1DataExtender.Design.C1GeneratedMember()]
        public class International_SuppliersCurrentChangedEventArgs : global::C1.C1DataExtender.C1ViewCurrentChangedEventArgs {
            
            public International_SuppliersView View {
                get {
                    return ((International_SuppliersView)(base.View));
                }
            }
        }
        
        [C1.C1DataExtender.Design.C1GeneratedMember()]
        public class EmployeesView : global::C1.C1DataExtender.C1TypedDataView {
            
            private C1.C1DataExtender.C1ViewColumn m_EmployeeIDColumn = null;
            
            private C1.C1DataExtender.C1ViewColumn m_LastNameColumn = null;
            
            private C1.C1DataExtender.C1ViewColumn m_FirstNameColumn = null;
            
            private C1.C1DataExtender.C1ViewColumn m_TitleColumn = null;
            
            private C1.C1DataExtender.C1ViewColumn m_TitleOfCourtesyColumn = null;
            
            private C1.C1DataExtender.C1ViewColumn m_BirthDateColumn = null;
            
            private C1.C1DataExtender.C1ViewColumn m_HireDateColumn = null;
            
            private C1.C1DataExtender.C1ViewColumn m_AddressColumn = null;
            
            private C1.C1DataExtender.C1ViewColumn m_CityColumn = null;
            
            private C1.C1DataExtender.C1ViewColumn m_RegionColumn = null;
            
            private C1.C1DataExtender.C1ViewColumn m_PostalCodeColumn = null;
            
            private C1.C1DataExtender.C1ViewColumn m_CountryColumn = null;
            
            private C1.C1DataExtender.C1ViewColumn m_HomePhoneColumn = null;
            
            private C1.C1DataExtender.C1ViewColumn m_ExtensionColumn = null;
            
            private C1.C1DataExtender.C1ViewColumn m_PhotoColumn = null;
            
            private C1.C1DataExtender.C1ViewColumn m_NotesColumn = null;
            
            private C1.C1DataExtender.C1ViewColumn m_ReportsToColumn = null;
            
            private EmployeesCalculateColumnEventHandler EmployeesCalculateColumn;
            
            private EmployeesRowChangeEventHandler EmployeesRowChanging;
            
            private EmployeesRowChangeEventHandler EmployeesRowChanged;
            
            private EmployeesColumnChangeEventHandler EmployeesColumnChanging;
            
            private EmployeesColumnChangeEventHandler EmployeesColumnChanged;
            
            private EmployeesRowAddNewEventHandler EmployeesRowAddNew;
            
            private EmployeesCurrentChangedEventHandler EmployeesCurrentChanged;
            
            public event EmployeesCalculateColumnEventHandler CalculateColumn {
                [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
                add {
                    this.EmployeesCalculateColumn += value;
                }
                [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
                remove {
                    this.EmployeesCalculateColumn -= value;
                }
            }
            
            public event EmployeesRowChangeEventHandler RowChanging {
                [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
                add {
                    this.EmployeesRowChanging += value;
                }
                [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
                remove {
                    this.EmployeesRowChanging -= value;
                }
            }
            
            public event EmployeesRowChangeEventHandler RowChanged {
                [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
                add {
                    this.EmployeesRowChanged += value;
                }
                [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
                remove {
                    this.EmployeesRowChanged -= value;
                }
            }
            
            public event EmployeesColumnChangeEventHandler ColumnChanging {
                [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
                add {
                    this.EmployeesColumnChanging += value;
                }
                [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
                remove {
                    this.EmployeesColumnChanging -= value;
                }
            }
            
            public event EmployeesColumnChangeEventHandler ColumnChanged {
                [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
                add {
                    this.EmployeesColumnChanged += value;
                }
                [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
                remove {
                    this.EmployeesColumnChanged -= value;
                }
            }
            
            public event EmployeesRowAddNewEventHandler RowAddNew {
                [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
                add {
                    this.EmployeesRowAddNew += value;
                }
                [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
                remove {
                    this.EmployeesRowAddNew -= value;
                }
            }
            
            public event EmployeesCurrentChangedEventHandler CurrentChanged {
                [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
                add {
                    this.EmployeesCurrentChanged += value;
                }
                [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
                remove {
                    this.EmployeesCurrentChanged -= value;
                }
            }
            
            [global::System.ComponentModel.Browsable(false)]
            public C1.C1DataExtender.C1ViewColumn EmployeeIDColumn {
                get {
                    if ((this.m_EmployeeIDColumn == null)) {
                        this.m_EmployeeIDColumn = this.Columns["EmployeeID"];
                    }
                    return this.m_EmployeeIDColumn;
                }
            }
            
            [global::System.ComponentModel.Browsable(false)]
            public C1.C1DataExtender.C1ViewColumn LastNameColumn {
                get {
                    if ((this.m_LastNameColumn == null)) {
                        this.m_LastNameColumn = this.Columns["LastName"];
                    }
                    return this.m_LastNameColumn;
                }
            }
            
            [global::System.ComponentModel.Browsable(false)]
            public C1.C1DataExtender.C1ViewColumn FirstNameColumn {
                get {
                    if ((this.m_FirstNameColumn == null)) {
                        this.m_FirstNameColumn = this.Columns["FirstName"];
                    }
                    return this.m_FirstNameColumn;
                }
            }
            
            [global::System.ComponentModel.Browsable(false)]
            public C1.C1DataExtender.C1ViewColumn TitleColumn {
                get {
                    if ((this.m_TitleColumn == null)) {
                        this.m_TitleColumn = this.Columns["Title"];
                    }
                    return this.m_TitleColumn;
                }
            }
            
            [global::System.ComponentModel.Browsable(false)]
            public C1.C1DataExtender.C1ViewColumn TitleOfCourtesyColumn {
                get {
                    if ((this.m_TitleOfCourtesyColumn == null)) {
                        this.m_TitleOfCourtesyColumn = this.Columns["TitleOfCourtesy"];
                    }
                    return this.m_TitleOfCourtesyColumn;
                }
            }
            
            [global::System.ComponentModel.Browsable(false)]
            public C1.C1DataExtender.C1ViewColumn BirthDateColumn {
                get {
                    if ((this.m_BirthDateColumn == null)) {
                        this.m_BirthDateColumn = this.Columns["BirthDate"];
                    }
                    return this.m_BirthDateColumn;
                }
            }
            
            [global::System.ComponentModel.Browsable(false)]
            public C1.C1DataExtender.C1ViewColumn HireDateColumn {
                get {
                    if ((this.m_HireDateColumn == null)) {
                        this.m_HireDateColumn = this.Columns["HireDate"];
                    }
                    return this.m_HireDateColumn;
                }
            }
            
            [global::System.ComponentModel.Browsable(false)]
            public C1.C1DataExtender.C1ViewColumn AddressColumn {
                get {
                    if ((this.m_AddressColumn == null)) {
                        this.m_AddressColumn = this.Columns["Address"];
                    }
                    return this.m_AddressColumn;
                }
            }
            
            [global::System.ComponentModel.Browsable(false)]
            public C1.C1DataExtender.C1ViewColumn CityColumn {
                get {
                    if ((this.m_CityColumn == null)) {
                        this.m_CityColumn = this.Columns["City"];
                    }
                    return this.m_CityColumn;
                }
            }
            
            [global::System.ComponentModel.Browsable(false)]
            public C1.C1DataExtender.C1ViewColumn RegionColumn {
                get {
                    if ((this.m_RegionColumn == null)) {
                        this.m_RegionColumn = this.Columns["Region"];
                    }
                    return this.m_RegionColumn;
                }
            }
            
            [global::System.ComponentModel.Browsable(false)]
            public C1.C1DataExtender.C1ViewColumn PostalCodeColumn {
                get {
                    if ((this.m_PostalCodeColumn == null)) {
                        this.m_PostalCodeColumn = this.Columns["PostalCode"];
                    }
                    return this.m_PostalCodeColumn;
                }
            }
            
            [global::System.ComponentModel.Browsable(false)]
            public C1.C1DataExtender.C1ViewColumn CountryColumn {
                get {
                    if ((this.m_CountryColumn == null)) {
                        this.m_CountryColumn = this.Columns["Country"];
                    }
                    return this.m_CountryColumn;
                }
            }
            
            [global::System.ComponentModel.Browsable(false)]
            public C1.C1DataExtender.C1ViewColumn HomePhoneColumn {
                get {
                    if ((this.m_HomePhoneColumn == null)) {
                        this.m_HomePhoneColumn = this.Columns["HomePhone"];
                    }
                    return this.m_HomePhoneColumn;
                }
            }
            
            [global::System.ComponentModel.Browsable(false)]
            public C1.C1DataExtender.C1ViewColumn ExtensionColumn {
                get {
                    if ((this.m_ExtensionColumn == null)) {
                        this.m_ExtensionColumn = this.Columns["Extension"];
                    }
                    return this.m_ExtensionColumn;
                }
            }
            
            [global::System.ComponentModel.Browsable(false)]
            public C1.C1DataExtender.C1ViewColumn PhotoColumn {
                get {
                    if ((this.m_PhotoColumn == null)) {
                        this.m_PhotoColumn = this.Columns["Photo"];
                    }
                    return this.m_PhotoColumn;
                }
            }
            
            [global::System.ComponentModel.Browsable(false)]
            public C1.C1DataExtender.C1ViewColumn NotesColumn {
                get {
                    if ((this.m_NotesColumn == null)) {
                        this.m_NotesColumn = this.Columns["Notes"];
                    }
                    return this.m_NotesColumn;
                }
            }
            
            [global::System.ComponentModel.Browsable(false)]
            public C1.C1DataExtender.C1ViewColumn ReportsToColumn {
                get {
                    if ((this.m_ReportsToColumn == null)) {
                        this.m_ReportsToColumn = this.Columns["ReportsTo"];
                    }
                    return this.m_ReportsToColumn;
                }
            }
            
            [global::System.ComponentModel.Browsable(false)]
            public EmployeesRow this[int index] {
                get {
                    return ((EmployeesRow)(base[index]));
                }
            }
            
            [global::System.ComponentModel.Browsable(false)]
            public EmployeesRow Current {
                get {
                    return ((EmployeesRow)(base.Current));
                }
            }
            
            [global::System.ComponentModel.Browsable(false)]
            public C1DemoDataViewSet ViewSet {
                get {
                    return ((C1DemoDataViewSet)(base.ViewSet));
                }
            }

            protected override C1.C1DataExtender.C1ViewRow CreateCrudeRow() {
                return new EmployeesRow();
            }
            
            protected override void OnCalculateColumn(C1.C1DataExtender.C1ViewColumnCalculateEventArgs e) {
                if ((this.EmployeesCalculateColumn != null)) {
                    this.EmployeesCalculateColumn(this, ((EmployeesCalculateColumnEventArgs)(e)));
                }
                base.OnCalculateColumn(e);
            }
            
            protected override C1.C1DataExtender.C1ViewColumnCalculateEventArgs CreateCrudeCalculateColumnEventArgs() {
                return new EmployeesCalculateColumnEventArgs();
            }
            
            protected override void OnRowChanging(C1.C1DataExtender.C1ViewRowChangeEventArgs e) {
                if ((this.EmployeesRowChanging != null)) {
                    this.EmployeesRowChanging(this, ((EmployeesRowChangeEventArgs)(e)));
                }
                base.OnRowChanging(e);
            }
            
            protected override void OnRowChanged(C1.C1DataExtender.C1ViewRowChangeEventArgs e) {
                if ((this.EmployeesRowChanged != null)) {
                    this.EmployeesRowChanged(this, ((EmployeesRowChangeEventArgs)(e)));
                }
                base.OnRowChanged(e);
            }
            
            protected override C1.C1DataExtender.C1ViewRowChangeEventArgs CreateCrudeRowChangeEventArgs() {
                return new EmployeesRowChangeEventArgs();
            }
            
            protected override void OnColumnChanging(C1.C1DataExtender.C1ViewColumnChangeEventArgs e) {
                if ((this.EmployeesColumnChanging != null)) {
                    this.EmployeesColumnChanging(this, ((EmployeesColumnChangeEventArgs)(e)));
                }
                base.OnColumnChanging(e);
            }
            
            protected override void OnColumnChanged(C1.C1DataExtender.C1ViewColumnChangeEventArgs e) {
                if ((this.EmployeesColumnChanged != null)) {
                    this.EmployeesColumnChanged(this, ((EmployeesColumnChangeEventArgs)(e)));
                }
                base.OnColumnChanged(e);
            }
            
            protected override C1.C1DataExtender.C1ViewColumnChangeEventArgs CreateCrudeColumnChangeEventArgs() {
                return new EmployeesColumnChangeEventArgs();
            }
            
            protected override void OnRowAddNew(C1.C1DataExtender.C1ViewRowAddNewEventArgs e) {
                if ((this.EmployeesRowAddNew != null)) {
                    this.EmployeesRowAddNew(this, ((EmployeesRowAddNewEventArgs)(e)));
                }
                base.OnRowAddNew(e);
            }
            
            protected override C1.C1DataExtender.C1ViewRowAddNewEventArgs CreateCrudeRowAddNewEventArgs() {
                return new EmployeesRowAddNewEventArgs();
            }
            
            protected override void OnCurrentChanged(C1.C1DataExtender.C1ViewCurrentChangedEventArgs e) {
                if ((this.EmployeesCurrentChanged != null)) {
                    this.EmployeesCurrentChanged(this, ((EmployeesCurrentChangedEventArgs)(e)));
                }
                base.OnCurrentChanged(e);
            }
            
            protected override C1.C1DataExtender.C1ViewCurrentChangedEventArgs CreateCrudeCurrentChangedEventArgs() {
                return new EmployeesCurrentChangedEventArgs();
            }
        }
        
        [C1.C1DataExtender.Design.C1GeneratedMember()]
        public partial class EmployeesRow : global::C1.C1DataExtender.C1TypedViewRow {
            
            public EmployeesView View {
                get {
                    return ((EmployeesView)(base.View));
                }
            }
            
            public int EmployeeID {
                get {
                    return ((int)(this[this.View.EmployeeIDColumn]));
                }
                set {
                    this[this.View.EmployeeIDColumn] = value;
                }
            }
            
            public bool IsEmployeeIDNull {
                get {
                    return this.IsNull(this.View.EmployeeIDColumn);
                }
            }
            
            public string LastName {
                get {
                    return ((string)(this[this.View.LastNameColumn]));
                }
                set {
                    this[this.View.LastNameColumn] = value;
                }
            }
            
            public bool IsLastNameNull {
                get {
                    return this.IsNull(this.View.LastNameColumn);
                }
            }
            
            public string FirstName {
                get {
                    return ((string)(this[this.View.FirstNameColumn]));
                }
                set {
                    this[this.View.FirstNameColumn] = value;
                }
            }
            
            public bool IsFirstNameNull {
                get {
                    return this.IsNull(this.View.FirstNameColumn);
                }
            }
            
            public string Title {
                get {
                    return ((string)(this[this.View.TitleColumn]));
                }
                set {
                    this[this.View.TitleColumn] = value;
                }
            }
            
            public bool IsTitleNull {
                get {
                    return this.IsNull(this.View.TitleColumn);
                }
            }
            
            public string TitleOfCourtesy {
                get {
                    return ((string)(this[this.View.TitleOfCourtesyColumn]));
                }
                set {
                    this[this.View.TitleOfCourtesyColumn] = value;
                }
            }
            
            public bool IsTitleOfCourtesyNull {
                get {
                    return this.IsNull(this.View.TitleOfCourtesyColumn);
                }
            }
            
            public global::System.DateTime BirthDate {
                get {
                    return ((global::System.DateTime)(this[this.View.BirthDateColumn]));
                }
                set {
                    this[this.View.BirthDateColumn] = value;
                }
            }
            
            public bool IsBirthDateNull {
                get {
                    return this.IsNull(this.View.BirthDateColumn);
                }
            }
            
            public global::System.DateTime HireDate {
                get {
                    return ((global::System.DateTime)(this[this.View.HireDateColumn]));
                }
                set {
                    this[this.View.HireDateColumn] = value;
                }
            }
            
            public bool IsHireDateNull {
                get {
                    return this.IsNull(this.View.HireDateColumn);
                }
            }
            
            public string Address {
                get {
                    return ((string)(this[this.View.AddressColumn]));
                }
                set {
                    this[this.View.AddressColumn] = value;
                }
            }
            
            public bool IsAddressNull {
                get {
                    return this.IsNull(this.View.AddressColumn);
                }
            }
            
            public string City {
                get {
                    return ((string)(this[this.View.CityColumn]));
                }
                set {
                    this[this.View.CityColumn] = value;
                }
            }
            
            public bool IsCityNull {
                get {
                    return this.IsNull(this.View.CityColumn);
                }
            }
            
            public string Region {
                get {
                    return ((string)(this[this.View.RegionColumn]));
                }
                set {
                    this[this.View.RegionColumn] = value;
                }
            }
            
            public bool IsRegionNull {
                get {
                    return this.IsNull(this.View.RegionColumn);
                }
            }
        }
        
        [C1.C1DataExtender.Design.C1GeneratedMember()]
        public class EmployeesCalculateColumnEventArgs : global::C1.C1DataExtender.C1ViewColumnCalculateEventArgs {
            
            public EmployeesRow Row {
                get {
                    return ((EmployeesRow)(base.Row));
                }
            }
        }
        
        [C1.C1DataExtender.Design.C1GeneratedMember()]
        public class EmployeesRowChangeEventArgs : global::C1.C1DataExtender.C1ViewRowChangeEventArgs {
            
            public EmployeesRow Row {
                get {
                    return ((EmployeesRow)(base.Row));
                }
            }
        }
        
        [C1.C1DataExtender.Design.C1GeneratedMember()]
        public class EmployeesColumnChangeEventArgs : global::C1.C1DataExtender.C1ViewColumnChangeEventArgs {
            
            public EmployeesRow Row {
                get {
                    return ((EmployeesRow)(base.Row));
                }
            }
        }
        
        [C1.C1DataExtender.Design.C1GeneratedMember()]
        public class EmployeesRowAddNewEventArgs : global::C1.C1DataExtender.C1ViewRowAddNewEventArgs {
            
            public EmployeesRow Row {
                get {
                    return ((EmployeesRow)(base.Row));
                }
            }
        }
        
        [C1.C1DataExtender.Design.C1GeneratedMember()]
        public class EmployeesCurrentChangedEventArgs : global::C1.C1DataExtender.C1ViewCurrentChangedEventArgs {
            
            public EmployeesView View {
                get {
                    return ((EmployeesView)(base.View));
                }
            }
        }
    }
}
