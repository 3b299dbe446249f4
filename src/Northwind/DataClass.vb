''' <summary>
''' Hosts a schema definition and three logic components (two tables and one dataset), all pointing
''' at the same schema, and attaches business rules to their change events. Customer IDs are
''' uppercased before they are stored. Order-detail quantities below 1 are raised to 1, and
''' discounts outside 0 to 1 are rejected. Each quantity change is then applied to the related
''' product's stock and on-order counts. Rows added to the CustOrdersDetails view get empty shipping
''' fields filled from the customer's address.
''' </summary>
Public Class DataClass
    Inherits System.ComponentModel.Component

#Region " Component Designer generated code "
    ''' <summary>
    ''' Builds everything through the parameterless constructor first, then registers with the given
    ''' container so the container can manage this component's lifetime.
    ''' </summary>
    Public Sub New(ByVal Container As System.ComponentModel.IContainer)
        MyClass.New()
        Container.Add(Me)
    End Sub
    Public Sub New()
        MyBase.New()
        'This call is required by the Component Designer.
        InitializeComponent()
    End Sub
    'Component overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The components container is released only on explicit disposal; a call with disposing
        ' False goes straight to the base class.
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    'Required by the Component Designer
    Private components As System.ComponentModel.IContainer
    Public WithEvents SchemaDef1 As C1.Data.C1SchemaDef
    'NOTE: The following procedure is required by the Component Designer
    'It can be modified using the Component Designer.  Do not modify it
    'using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DataClass))
        Me.SchemaDef1 = New C1.Data.C1SchemaDef
        Me.table_Customers = New C1.Data.C1TableLogic
        Me.table_Order_Details = New C1.Data.C1TableLogic
        Me.dataset_ProductsOrders = New C1.Data.C1DataSetLogic
        CType(Me.SchemaDef1, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'SchemaDef1
        '
        Me.SchemaDef1.DummyImage = CType(resources.GetObject("SchemaDef1.DummyImage"), System.Drawing.Bitmap)
        Me.SchemaDef1.SerializedSchemaXML = Me.SchemaDef1.GetSchemaFromResources(resources, "SchemaDef1", Me)
        Me.SchemaDef1.SerializedDesignTimeOptionsXML = Me.SchemaDef1.GetDesignTimeOptionsFromResources(resources, "SchemaDef1", Me)
        '
        'table_Customers
        '
        table_Customers.SchemaComponent = SchemaDef1
        table_Customers.SchemaPersist = Me.SchemaDef1
        table_Customers.Table = "Customers"
        '
        'table_Order_Details
        '
        table_Order_Details.SchemaComponent = SchemaDef1
        table_Order_Details.SchemaPersist = Me.SchemaDef1
        table_Order_Details.Table = "Order Details"
        '
        'dataset_ProductsOrders
        '
        dataset_ProductsOrders.DataSetDef = "ProductsOrders"
        dataset_ProductsOrders.SchemaComponent = SchemaDef1
        dataset_ProductsOrders.SchemaPersist = Me.SchemaDef1
        CType(Me.SchemaDef1, System.ComponentModel.ISupportInitialize).EndInit()

    End Sub
#End Region

    ''' <summary>
    ''' These fields are WithEvents so the handlers below can bind with Handles; they are created in
    ''' InitializeComponent.
    ''' </summary>
    Friend WithEvents table_Customers As C1.Data.C1TableLogic
    Friend WithEvents table_Order_Details As C1.Data.C1TableLogic
    Friend WithEvents dataset_ProductsOrders As C1.Data.C1DataSetLogic

#Region " Hand written event handling code "
    Private Sub table_Customers_BeforeFieldChange(ByVal sender As Object, ByVal e As C1.Data.FieldChangeEventArgs) Handles table_Customers.BeforeFieldChange
        'Force method to return uppercase company ID values.
        If e.Field.Name = "CustomerID" Then
            ' Rewrites the proposed value before it is stored, so "alfki" is saved as "ALFKI".
            e.NewValue = CType(e.NewValue, String).ToUpper
        End If
    End Sub
    Private Sub table_Order_Details_BeforeFieldChange(ByVal sender As Object, ByVal e As C1.Data.FieldChangeEventArgs) Handles table_Order_Details.BeforeFieldChange
        'Verify that Order Details: Quantity is greater than 0.
        If e.Field.Name = "Quantity" Then
            ' Low quantities are corrected rather than rejected, so 0 or -3 is stored as 1.
            If CType(e.NewValue, Short) < 1 Then
                e.NewValue = CShort(1)
            End If

            'Verify that Order Details: Discount is between 0 and 1.
        ElseIf e.Field.Name = "Discount" Then
            If CType(e.NewValue, Single) < 0 Or CType(e.NewValue, Single) > 1 Then
                ' Unlike Quantity, a bad Discount such as 1.5 or -0.1 aborts the change by
                ' throwing.
                Throw New ApplicationException("Discount must be between 0 and 1")
            End If
        End If
    End Sub
    Private Sub table_Order_Details_AfterFieldChange(ByVal sender As Object, ByVal e As C1.Data.FieldChangeEventArgs) Handles table_Order_Details.AfterFieldChange
        'Decrement the Product's UnitsInStock value when Order_Details.Quantity increases.
        If e.Field.Name = "Quantity" Then
            Dim detailrow As DataObjects.Order_DetailsRow = DataObjects.Order_DetailsRow.Obj(e.Row)
            Dim prow As DataObjects.ProductsRow = detailrow.GetProductsRow()
            If Not prow Is Nothing Then
                Dim oldValue As Short
                If e.OldValue Is DBNull.Value Then
                    oldValue = 0
                Else
                    oldValue = CType(e.OldValue, Short)
                End If
                ' A null old value counts as 0, so a first quantity of 5 gives a change of 5, and
                ' lowering 5 to 2 gives -3.
                Dim change As Short = CType(e.NewValue, Short) - oldValue
                ' Stock moves opposite to the change and is floored at 0: stock 10 with change 5
                ' leaves 5, and stock 3 with change 5 leaves 0 rather than -2.
                prow.UnitsInStock -= change
                If prow.UnitsInStock < 0 Then
                    prow.UnitsInStock = 0
                End If

                ' On-order moves with the change; it is clamped at 0 in a local, then written back
                ' to the row once.
                Dim unitsOnOrder As Short = prow.UnitsOnOrder
                unitsOnOrder += change
                If unitsOnOrder < 0 Then
                    unitsOnOrder = 0
                End If
                prow.UnitsOnOrder = unitsOnOrder
            End If

        End If
    End Sub


    Private Sub dataset_ProductsOrders_AfterEndAddNew(ByVal sender As Object, ByVal e As C1.Data.RowChangeEventArgs) Handles dataset_ProductsOrders.AfterEndAddNew
        'When the user adds a row to the CustOrdersDetails_tableView, default
        'values of the Shipping fields equal the Customer to whom we are
        'shipping the order.

        If e.DataTable.SchemaTable.Name = "CustOrdersDetails" Then
            Dim row As DataObjects.CustOrdersDetailsRow_tableView = DataObjects.CustOrdersDetailsRow_tableView.Obj(e.Row)

            ' Each ship field is copied only while it is still null, so values the user has
            ' already entered are kept.
            If row.IsShipNameNull Then
                row.ShipName = row.CompanyName
            End If

            If row.IsShipAddressNull Then
                row.ShipAddress = row.Address
            End If

            If row.IsShipCityNull Then
                row.ShipCity = row.City
            End If

            If row.IsShipRegionNull Then
                row.ShipRegion = row.Region
            End If

            If row.IsShipPostalCodeNull Then
                row.ShipPostalCode = row.PostalCode
            End If

            If row.IsShipCountryNull Then
                row.ShipCountry = row.Country
            End If
        End If

    End Sub
#End Region

End Class
