/*
 * Defines ten views with their column lists, queries and sort orders, links five relations, and
 * sets the connection string.
 */
using System.Data;
using System.Data.OleDb;
using System.Data.SqlClient;
using System.Drawing;
using System.ComponentModel;
using System.Windows.Forms;
using C1.C1DataExtender;
using C1.C1Zip;

namespace C1.Demo
{
    ///<summary>
    /// Strongly Typed DataSet class.
    ///</summary>
	public partial class C1DemoDataViewSet : C1.C1DataExtender.C1TypedDataViewSet 
	{
		/// <summary>
		/// Each view's columns and query are set before it joins Views; the whole setup runs
		/// between BeginInit and EndInit.
		/// </summary>
		private void InitializeComponent() 
		{
			CustomersView customersView;
			C1ViewColumn customersView_CustomerID = new C1.C1DataExtender.C1ViewColumn();
			C1ViewColumn customersView_CompanyName = new C1.C1DataExtender.C1ViewColumn();
			C1ViewColumn customersView_ContactName = new C1.C1DataExtender.C1ViewColumn();
			C1ViewColumn customersView_ContactTitle = new C1.C1DataExtender.C1ViewColumn();
			C1ViewColumn customersView_Address = new C1.C1DataExtender.C1ViewColumn();
			C1ViewColumn customersView_City = new C1.C1DataExtender.C1ViewColumn();
			C1ViewColumn customersView_Region = new C1.C1DataExtender.C1ViewColumn();
			C1ViewColumn customersView_PostalCode = new C1.C1DataExtender.C1ViewColumn();
			C1ViewColumn customersView_Country = new C1.C1DataExtender.C1ViewColumn();
			C1ViewColumn customersView_Phone = new C1.C1DataExtender.C1ViewColumn();
			C1ViewColumn customersView_Fax = new C1.C1DataExtender.C1ViewColumn();
			OrdersView ordersView;
			C1ViewColumn ordersView_OrderID = new C1.C1DataExtender.C1ViewColumn();
			C1ViewColumn ordersView_CustomerID = new C1.C1DataExtender.C1ViewColumn();
			C1ViewColumn ordersView_EmployeeID = new C1.C1DataExtender.C1ViewColumn();
			C1ViewColumn ordersView_OrderDate = new C1.C1DataExtender.C1ViewColumn();
			C1ViewColumn ordersView_RequiredDate = new C1.C1DataExtender.C1ViewColumn();
			C1ViewColumn ordersView_ShippedDate = new C1.C1DataExtender.C1ViewColumn();
			C1ViewColumn ordersView_ShipVia = new C1.C1DataExtender.C1ViewColumn();
			C1ViewColumn ordersView_Freight = new C1.C1DataExtender.C1ViewColumn();
			C1ViewColumn ordersView_ShipName = new C1.C1DataExtender.C1ViewColumn();
			C1ViewColumn ordersView_ShipAddress = new C1.C1DataExtender.C1ViewColumn();
			C1ViewColumn ordersView_ShipCity = new C1.C1DataExtender.C1ViewColumn();
			C1ViewColumn ordersView_ShipRegion = new C1.C1DataExtender.C1ViewColumn();
			C1ViewColumn ordersView_ShipPostalCode = new C1.C1DataExtender.C1ViewColumn();
			C1ViewColumn ordersView_ShipCountry = new C1.C1DataExtender.C1ViewColumn();
			Order_DetailsView order_DetailsView;
			C1ViewColumn order_DetailsView_OrderID = new C1.C1DataExtender.C1ViewColumn();
			C1ViewColumn order_DetailsView_ProductID = new C1.C1DataExtender.C1ViewColumn();
			C1ViewColumn order_DetailsView_UnitPrice = new C1.C1DataExtender.C1ViewColumn();
			C1ViewColumn order_DetailsView_Quantity = new C1.C1DataExtender.C1ViewColumn();
			C1ViewColumn order_DetailsView_Discount = new C1.C1DataExtender.C1ViewColumn();
			Product_DetailsView product_DetailsView;
			C1ViewColumn product_DetailsView_ProductID = new C1.C1DataExtender.C1ViewColumn();
			C1ViewColumn product_DetailsView_Product = new C1.C1DataExtender.C1ViewColumn();
			C1ViewColumn product_DetailsView_QuantityPerUnit = new C1.C1DataExtender.C1ViewColumn();
			C1ViewColumn product_DetailsView_UnitPrice = new C1.C1DataExtender.C1ViewColumn();
			C1ViewColumn product_DetailsView_UnitsInStock = new C1.C1DataExtender.C1ViewColumn();
			C1ViewColumn product_DetailsView_UnitsOnOrder = new C1.C1DataExtender.C1ViewColumn();
			C1ViewColumn product_DetailsView_ReorderLevel = new C1.C1DataExtender.C1ViewColumn();
			C1ViewColumn product_DetailsView_Discontinued = new C1.C1DataExtender.C1ViewColumn();
			C1ViewColumn product_DetailsView_Category = new C1.C1DataExtender.C1ViewColumn();
			C1ViewColumn product_DetailsView_Supplier = new C1.C1DataExtender.C1ViewColumn();
			System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(C1DemoDataViewSet));
			Employee_OrdersView employee_OrdersView;
			C1ViewColumn employee_OrdersView_EmployeeID = new C1.C1DataExtender.C1ViewColumn();
			C1ViewColumn employee_OrdersView_Salesperson = new C1.C1DataExtender.C1ViewColumn();
			C1ViewColumn employee_OrdersView_OrderID = new C1.C1DataExtender.C1ViewColumn();
			C1ViewColumn employee_OrdersView_OrderDate = new C1.C1DataExtender.C1ViewColumn();
			C1ViewColumn employee_OrdersView_Country = new C1.C1DataExtender.C1ViewColumn();
			C1ViewColumn employee_OrdersView_Order_DetailsOrderID = new C1.C1DataExtender.C1ViewColumn();
			C1ViewColumn employee_OrdersView_ProductID = new C1.C1DataExtender.C1ViewColumn();
			C1ViewColumn employee_OrdersView_UnitPrice = new C1.C1DataExtender.C1ViewColumn();
			C1ViewColumn employee_OrdersView_Quantity = new C1.C1DataExtender.C1ViewColumn();
			C1ViewColumn employee_OrdersView_Product = new C1.C1DataExtender.C1ViewColumn();
			C1ViewColumn employee_OrdersView_Category = new C1.C1DataExtender.C1ViewColumn();
			International_SuppliersView international_SuppliersView;
			C1ViewColumn international_SuppliersView_SupplierID = new C1.C1DataExtender.C1ViewColumn();
			C1ViewColumn international_SuppliersView_ProductID = new C1.C1DataExtender.C1ViewColumn();
			C1ViewColumn international_SuppliersView_Category = new C1.C1DataExtender.C1ViewColumn();
			C1ViewColumn international_SuppliersView_Country = new C1.C1DataExtender.C1ViewColumn();
			C1ViewColumn international_SuppliersView_Company = new C1.C1DataExtender.C1ViewColumn();
			C1ViewColumn international_SuppliersView_City = new C1.C1DataExtender.C1ViewColumn();
			C1ViewColumn international_SuppliersView_Region = new C1.C1DataExtender.C1ViewColumn();
			C1ViewColumn international_SuppliersView_Phone = new C1.C1DataExtender.C1ViewColumn();
			EmployeesView employeesView;
			C1ViewColumn employeesView_EmployeeID = new C1.C1DataExtender.C1ViewColumn();
			C1ViewColumn employeesView_LastName = new C1.C1DataExtender.C1ViewColumn();
			C1ViewColumn employeesView_FirstName = new C1.C1DataExtender.C1ViewColumn();
			C1ViewColumn employeesView_Title = new C1.C1DataExtender.C1ViewColumn();
			C1ViewColumn employeesView_TitleOfCourtesy = new C1.C1DataExtender.C1ViewColumn();
			C1ViewColumn employeesView_BirthDate = new C1.C1DataExtender.C1ViewColumn();
			C1ViewColumn employeesView_HireDate = new C1.C1DataExtender.C1ViewColumn();
			C1ViewColumn employeesView_Address = new C1.C1DataExtender.C1ViewColumn();
			C1ViewColumn employeesView_City = new C1.C1DataExtender.C1ViewColumn();
			C1ViewColumn employeesView_Region = new C1.C1DataExtender.C1ViewColumn();
			C1ViewColumn employeesView_PostalCode = new C1.C1DataExtender.C1ViewColumn();
			C1ViewColumn employeesView_Country = new C1.C1DataExtender.C1ViewColumn();
			C1ViewColumn employeesView_HomePhone = new C1.C1DataExtender.C1ViewColumn();
			C1ViewColumn employeesView_Extension = new C1.C1DataExtender.C1ViewColumn();
			C1ViewColumn employeesView_Photo = new C1.C1DataExtender.C1ViewColumn();
			C1ViewColumn employeesView_Notes = new C1.C1DataExtender.C1ViewColumn();
			C1ViewColumn employeesView_ReportsTo = new C1.C1DataExtender.C1ViewColumn();
			SuppliersView suppliersView;
			C1ViewColumn suppliersView_SupplierID = new C1.C1DataExtender.C1ViewColumn();
			C1ViewColumn suppliersView_CompanyName = new C1.C1DataExtender.C1ViewColumn();
			C1ViewColumn suppliersView_ContactName = new C1.C1DataExtender.C1ViewColumn();
			C1ViewColumn suppliersView_ContactTitle = new C1.C1DataExtender.C1ViewColumn();
			C1ViewColumn suppliersView_Address = new C1.C1DataExtender.C1ViewColumn();
			C1ViewColumn suppliersView_City = new C1.C1DataExtender.C1ViewColumn();
			C1ViewColumn suppliersView_Region = new C1.C1DataExtender.C1ViewColumn();
			C1ViewColumn suppliersView_PostalCode = new C1.C1DataExtender.C1ViewColumn();
			C1ViewColumn suppliersView_Country = new C1.C1DataExtender.C1ViewColumn();
			C1ViewColumn suppliersView_Phone = new C1.C1DataExtender.C1ViewColumn();
			C1ViewColumn suppliersView_Fax = new C1.C1DataExtender.C1ViewColumn();
			C1ViewColumn suppliersView_HomePage = new C1.C1DataExtender.C1ViewColumn();
			ProductsView productsView;
			C1ViewColumn productsView_ProductID = new C1.C1DataExtender.C1ViewColumn();
			C1ViewColumn productsView_ProductName = new C1.C1DataExtender.C1ViewColumn();
			C1ViewColumn productsView_SupplierID = new C1.C1DataExtender.C1ViewColumn();
			C1ViewColumn productsView_CategoryID = new C1.C1DataExtender.C1ViewColumn();
			C1ViewColumn productsView_QuantityPerUnit = new C1.C1DataExtender.C1ViewColumn();
			C1ViewColumn productsView_UnitPrice = new C1.C1DataExtender.C1ViewColumn();
			C1ViewColumn productsView_UnitsInStock = new C1.C1DataExtender.C1ViewColumn();
			C1ViewColumn productsView_UnitsOnOrder = new C1.C1DataExtender.C1ViewColumn();
			C1ViewColumn productsView_ReorderLevel = new C1.C1DataExtender.C1ViewColumn();
			C1ViewColumn productsView_Discontinued = new C1.C1DataExtender.C1ViewColumn();
			Order_SummariesView order_SummariesView;
			C1ViewColumn order_SummariesView_Country = new C1.C1DataExtender.C1ViewColumn();
			C1ViewColumn order_SummariesView_Category = new C1.C1DataExtender.C1ViewColumn();
			C1ViewColumn order_SummariesView_Salesperson = new C1.C1DataExtender.C1ViewColumn();
			C1ViewColumn order_SummariesView_Product = new C1.C1DataExtender.C1ViewColumn();
			C1ViewColumn order_SummariesView_OrderDate = new C1.C1DataExtender.C1ViewColumn();
			C1ViewColumn order_SummariesView_Quantity = new C1.C1DataExtender.C1ViewColumn();
			C1ViewColumn order_SummariesView_UnitPrice = new C1.C1DataExtender.C1ViewColumn();
			C1ViewColumn order_SummariesView_EmployeeID = new C1.C1DataExtender.C1ViewColumn();
			C1ViewColumn order_SummariesView_OrderID = new C1.C1DataExtender.C1ViewColumn();
			C1ViewColumn order_SummariesView_Order_DetailsOrderID = new C1.C1DataExtender.C1ViewColumn();
			C1ViewColumn order_SummariesView_ProductID = new C1.C1DataExtender.C1ViewColumn();
			C1ViewColumn order_SummariesView_Amount = new C1.C1DataExtender.C1ViewColumn();
			C1ViewRelation c1ViewRelation1 = new C1.C1DataExtender.C1ViewRelation();
			C1ViewRelation c1ViewRelation2 = new C1.C1DataExtender.C1ViewRelation();
			C1ViewRelation c1CustomersOrders = new C1.C1DataExtender.C1ViewRelation();
			C1ViewRelation c1OrdersOrder_Details = new C1.C1DataExtender.C1ViewRelation();
			C1ViewRelation c1SuppliersProducts = new C1.C1DataExtender.C1ViewRelation();
			customersView = new CustomersView();
			ordersView = new OrdersView();
			order_DetailsView = new Order_DetailsView();
			product_DetailsView = new Product_DetailsView();
			employee_OrdersView = new Employee_OrdersView();
			international_SuppliersView = new International_SuppliersView();
			employeesView = new EmployeesView();
			suppliersView = new SuppliersView();
			productsView = new ProductsView();
			order_SummariesView = new Order_SummariesView();
			((System.ComponentModel.ISupportInitialize)(this)).BeginInit();
			// 
			// customersView_CustomerID
			// 
			customersView_CustomerID.ColumnNameSerialized = "CustomerID";
			// 
			// customersView_CompanyName
			// 
			customersView_CompanyName.ColumnNameSerialized = "CompanyName";
			// 
			// customersView_ContactName
			// 
			customersView_ContactName.ColumnNameSerialized = "ContactName";
			// 
			// customersView_ContactTitle
			// 
			customersView_ContactTitle.ColumnNameSerialized = "ContactTitle";
			// 
			// customersView_Address
			// 
			customersView_Address.ColumnNameSerialized = "Address";
			// 
			// customersView_City
			// 
			customersView_City.ColumnNameSerialized = "City";
			// 
			// customersView_Region
			// 
			customersView_Region.ColumnNameSerialized = "Region";
			// 
			// customersView_PostalCode
			// 
			customersView_PostalCode.ColumnNameSerialized = "PostalCode";
			// 
			// customersView_Country
			// 
			customersView_Country.ColumnNameSerialized = "Country";
			// 
			// customersView_Phone
			// 
			customersView_Phone.ColumnNameSerialized = "Phone";
			// 
			// customersView_Fax
			// 
			customersView_Fax.ColumnNameSerialized = "Fax";
			// 
			// customersView
			// 
			customersView.ColumnDefs.Add(customersView_CustomerID);
			customersView.ColumnDefs.Add(customersView_CompanyName);
			customersView.ColumnDefs.Add(customersView_ContactName);
			customersView.ColumnDefs.Add(customersView_ContactTitle);
			customersView.ColumnDefs.Add(customersView_Address);
			customersView.ColumnDefs.Add(customersView_City);
			customersView.ColumnDefs.Add(customersView_Region);
			customersView.ColumnDefs.Add(customersView_PostalCode);
			customersView.ColumnDefs.Add(customersView_Country);
			customersView.ColumnDefs.Add(customersView_Phone);
			customersView.ColumnDefs.Add(customersView_Fax);
			customersView.Definition = "SELECT * FROM [Customers]";
			customersView.DefinitionDiagramXML = "";
			customersView.ViewName = "Customers";
			// 
			// ordersView_OrderID
			// 
			ordersView_OrderID.ColumnNameSerialized = "OrderID";
			// 
			// ordersView_CustomerID
			// 
			ordersView_CustomerID.ColumnNameSerialized = "CustomerID";
			// 
			// ordersView_EmployeeID
			// 
			ordersView_EmployeeID.ColumnNameSerialized = "EmployeeID";
			// 
			// ordersView_OrderDate
			// 
			ordersView_OrderDate.ColumnNameSerialized = "OrderDate";
			// 
			// ordersView_RequiredDate
			// 
			ordersView_RequiredDate.ColumnNameSerialized = "RequiredDate";
			// 
			// ordersView_ShippedDate
			// 
			ordersView_ShippedDate.ColumnNameSerialized = "ShippedDate";
			// 
			// ordersView_ShipVia
			// 
			ordersView_ShipVia.ColumnNameSerialized = "ShipVia";
			// 
			// ordersView_Freight
			// 
			ordersView_Freight.ColumnNameSerialized = "Freight";
			// 
			// ordersView_ShipName
			// 
			ordersView_ShipName.ColumnNameSerialized = "ShipName";
			// 
			// ordersView_ShipAddress
			// 
			ordersView_ShipAddress.ColumnNameSerialized = "ShipAddress";
			// 
			// ordersView_ShipCity
			// 
			ordersView_ShipCity.ColumnNameSerialized = "ShipCity";
			// 
			// ordersView_ShipRegion
			// 
			ordersView_ShipRegion.ColumnNameSerialized = "ShipRegion";
			// 
			// ordersView_ShipPostalCode
			// 
			ordersView_ShipPostalCode.ColumnNameSerialized = "ShipPostalCode";
			// 
			// ordersView_ShipCountry
			// 
			ordersView_ShipCountry.ColumnNameSerialized = "ShipCountry";
			// 
			// ordersView
			// 
			ordersView.ColumnDefs.Add(ordersView_OrderID);
			ordersView.ColumnDefs.Add(ordersView_CustomerID);
			ordersView.ColumnDefs.Add(ordersView_EmployeeID);
			ordersView.ColumnDefs.Add(ordersView_OrderDate);
			ordersView.ColumnDefs.Add(ordersView_RequiredDate);
			ordersView.ColumnDefs.Add(ordersView_ShippedDate);
			ordersView.ColumnDefs.Add(ordersView_ShipVia);
			ordersView.ColumnDefs.Add(ordersView_Freight);
			ordersView.ColumnDefs.Add(ordersView_ShipName);
			ordersView.ColumnDefs.Add(ordersView_ShipAddress);
			ordersView.ColumnDefs.Add(ordersView_ShipCity);
			ordersView.ColumnDefs.Add(ordersView_ShipRegion);
			ordersView.ColumnDefs.Add(ordersView_ShipPostalCode);
			ordersView.ColumnDefs.Add(ordersView_ShipCountry);
			ordersView.Definition = "SELECT * FROM [Orders]";
			ordersView.DefinitionDiagramXML = "";
			ordersView.ViewName = "Orders";
			// 
			// order_DetailsView_OrderID
			// 
			order_DetailsView_OrderID.ColumnNameSerialized = "OrderID";
			// 
			// order_DetailsView_ProductID
			// 
			order_DetailsView_ProductID.ColumnNameSerialized = "ProductID";
			// 
			// order_DetailsView_UnitPrice
			// 
			order_DetailsView_UnitPrice.ColumnNameSerialized = "UnitPrice";
			// 
			// order_DetailsView_Quantity
			// 
			order_DetailsView_Quantity.ColumnNameSerialized = "Quantity";
			// 
			// order_DetailsView_Discount
			// 
			order_DetailsView_Discount.ColumnNameSerialized = "Discount";
			// 
			// order_DetailsView
			// 
			order_DetailsView.ColumnDefs.Add(order_DetailsView_OrderID);
			order_DetailsView.ColumnDefs.Add(order_DetailsView_ProductID);
			order_DetailsView.ColumnDefs.Add(order_DetailsView_UnitPrice);
			order_DetailsView.ColumnDefs.Add(order_DetailsView_Quantity);
			order_DetailsView.ColumnDefs.Add(order_DetailsView_Discount);
			order_DetailsView.Definition = "SELECT * FROM [Order Details]";
			order_DetailsView.DefinitionDiagramXML = "";
			order_DetailsView.ViewName = "Order Details";
			// 
			// product_DetailsView_ProductID
			// 
			product_DetailsView_ProductID.ColumnNameSerialized = "ProductID";
			// 
			// product_DetailsView_Product
			// 
			product_DetailsView_Product.ColumnNameSerialized = "Product";
			// 
			// product_DetailsView_QuantityPerUnit
			// 
			product_DetailsView_QuantityPerUnit.ColumnNameSerialized = "QuantityPerUnit";
			// 
			// product_DetailsView_UnitPrice
			// 
			product_DetailsView_UnitPrice.ColumnNameSerialized = "UnitPrice";
			// 
			// product_DetailsView_UnitsInStock
			// 
			product_DetailsView_UnitsInStock.ColumnNameSerialized = "UnitsInStock";
			// 
			// product_DetailsView_UnitsOnOrder
			// 
			product_DetailsView_UnitsOnOrder.ColumnNameSerialized = "UnitsOnOrder";
			// 
			// product_DetailsView_ReorderLevel
			// 
			product_DetailsView_ReorderLevel.ColumnNameSerialized = "ReorderLevel";
			// 
			// product_DetailsView_Discontinued
			// 
			product_DetailsView_Discontinued.ColumnNameSerialized = "Discontinued";
			// 
			// product_DetailsView_Category
			// 
			product_DetailsView_Category.ColumnNameSerialized = "Category";
			// 
			// product_DetailsView_Supplier
			// 
			product_DetailsView_Supplier.ColumnNameSerialized = "Supplier";
			// 
			// product_DetailsView
			// 
			product_DetailsView.ColumnDefs.Add(product_DetailsView_ProductID);
			product_DetailsView.ColumnDefs.Add(product_DetailsView_Product);
			product_DetailsView.ColumnDefs.Add(product_DetailsView_QuantityPerUnit);
			product_DetailsView.ColumnDefs.Add(product_DetailsView_UnitPrice);
			product_DetailsView.ColumnDefs.Add(product_DetailsView_UnitsInStock);
			product_DetailsView.ColumnDefs.Add(product_DetailsView_UnitsOnOrder);
			product_DetailsView.ColumnDefs.Add(product_DetailsView_ReorderLevel);
			product_DetailsView.ColumnDefs.Add(product_DetailsView_Discontinued);
			product_DetailsView.ColumnDefs.Add(product_DetailsView_Category);
			product_DetailsView.ColumnDefs.Add(product_DetailsView_Supplier);
			product_DetailsView.Definition = resources.GetString("c1DataView4.Definition");
			product_DetailsView.DefinitionDiagramXML = resources.GetString("c1DataView4.DefinitionDiagramXML");
			product_DetailsView.Sort = "Product";
			product_DetailsView.ViewName = "Product Details";
			// 
			// employee_OrdersView_EmployeeID
			// 
			employee_OrdersView_EmployeeID.ColumnNameSerialized = "EmployeeID";
			// 
			// employee_OrdersView_Salesperson
			// 
			employee_OrdersView_Salesperson.ColumnNameSerialized = "Salesperson";
			// 
			// employee_OrdersView_OrderID
			// 
			employee_OrdersView_OrderID.ColumnNameSerialized = "OrderID";
			// 
			// employee_OrdersView_OrderDate
			// 
			employee_OrdersView_OrderDate.ColumnNameSerialized = "OrderDate";
			// 
			// employee_OrdersView_Country
			// 
			employee_OrdersView_Country.ColumnNameSerialized = "Country";
			// 
			// employee_OrdersView_Order_DetailsOrderID
			// 
			employee_OrdersView_Order_DetailsOrderID.ColumnNameSerialized = "Order Details_OrderID";
			// 
			// employee_OrdersView_ProductID
			// 
			employee_OrdersView_ProductID.ColumnNameSerialized = "ProductID";
			// 
			// employee_OrdersView_UnitPrice
			// 
			employee_OrdersView_UnitPrice.ColumnNameSerialized = "UnitPrice";
			// 
			// employee_OrdersView_Quantity
			// 
			employee_OrdersView_Quantity.ColumnNameSerialized = "Quantity";
			// 
			// employee_OrdersView_Product
			// 
			employee_OrdersView_Product.ColumnNameSerialized = "Product";
			// 
			// employee_OrdersView_Category
			// 
			employee_OrdersView_Category.ColumnNameSerialized = "Category";
			// 
			// employee_OrdersView
			// 
			employee_OrdersView.ColumnDefs.Add(employee_OrdersView_EmployeeID);
			employee_OrdersView.ColumnDefs.Add(employee_OrdersView_Salesperson);
			employee_OrdersView.ColumnDefs.Add(employee_OrdersView_OrderID);
			employee_OrdersView.ColumnDefs.Add(employee_OrdersView_OrderDate);
			employee_OrdersView.ColumnDefs.Add(employee_OrdersView_Country);
			employee_OrdersView.ColumnDefs.Add(employee_OrdersView_Order_DetailsOrderID);
			employee_OrdersView.ColumnDefs.Add(employee_OrdersView_ProductID);
			employee_OrdersView.ColumnDefs.Add(employee_OrdersView_UnitPrice);
			employee_OrdersView.ColumnDefs.Add(employee_OrdersView_Quantity);
			employee_OrdersView.ColumnDefs.Add(employee_OrdersView_Product);
			employee_OrdersView.ColumnDefs.Add(employee_OrdersView_Category);
			employee_OrdersView.Definition = resources.GetString("c1DataView5.Definition");
			employee_OrdersView.DefinitionDiagramXML = resources.GetString("c1DataView5.DefinitionDiagramXML");
			employee_OrdersView.Sort = "Country, Category, Salesperson";
			employee_OrdersView.ViewName = "Employee Orders";
			// 
			// international_SuppliersView_SupplierID
			// 
			international_SuppliersView_SupplierID.ColumnNameSerialized = "SupplierID";
			// 
			// international_SuppliersView_ProductID
			// 
			international_SuppliersView_ProductID.ColumnNameSerialized = "ProductID";
			// 
			// international_SuppliersView_Category
			// 
			international_SuppliersView_Category.ColumnNameSerialized = "Category";
			// 
			// international_SuppliersView_Country
			// 
			international_SuppliersView_Country.ColumnNameSerialized = "Country";
			// 
			// international_SuppliersView_Company
			// 
			international_SuppliersView_Company.ColumnNameSerialized = "Company";
			// 
			// international_SuppliersView_City
			// 
			international_SuppliersView_City.ColumnNameSerialized = "City";
			// 
			// international_SuppliersView_Region
			// 
			international_SuppliersView_Region.ColumnNameSerialized = "Region";
			// 
			// international_SuppliersView_Phone
			// 
			international_SuppliersView_Phone.ColumnNameSerialized = "Phone";
			// 
			// international_SuppliersView
			// 
			international_SuppliersView.ColumnDefs.Add(international_SuppliersView_SupplierID);
			international_SuppliersView.ColumnDefs.Add(international_SuppliersView_ProductID);
			international_SuppliersView.ColumnDefs.Add(international_SuppliersView_Category);
			international_SuppliersView.ColumnDefs.Add(international_SuppliersView_Country);
			international_SuppliersView.ColumnDefs.Add(international_SuppliersView_Company);
			international_SuppliersView.ColumnDefs.Add(international_SuppliersView_City);
			international_SuppliersView.ColumnDefs.Add(international_SuppliersView_Region);
			international_SuppliersView.ColumnDefs.Add(international_SuppliersView_Phone);
			international_SuppliersView.Definition = resources.GetString("c1DataView6.Definition");
			international_SuppliersView.DefinitionDiagramXML = resources.GetString("c1DataView6.DefinitionDiagramXML");
			international_SuppliersView.Sort = "Category, Country, Company";
			international_SuppliersView.ViewName = "International Suppliers";
			// 
			// employeesView_EmployeeID
			// 
			employeesView_EmployeeID.ColumnNameSerialized = "EmployeeID";
			// 
			// employeesView_LastName
			// 
			employeesView_LastName.ColumnNameSerialized = "LastName";
			// 
			// employeesView_FirstName
			// 
			employeesView_FirstName.ColumnNameSerialized = "FirstName";
			// 
			// employeesView_Title
			// 
			employeesView_Title.ColumnNameSerialized = "Title";
			// 
			// employeesView_TitleOfCourtesy
			// 
			employeesView_TitleOfCourtesy.ColumnNameSerialized = "TitleOfCourtesy";
			// 
			// employeesView_BirthDate
			// 
			employeesView_BirthDate.ColumnNameSerialized = "BirthDate";
			// 
			// employeesView_HireDate
			// 
			employeesView_HireDate.ColumnNameSerialized = "HireDate";
			// 
			// employeesView_Address
			// 
			employeesView_Address.ColumnNameSerialized = "Address";
			// 
			// employeesView_City
			// 
			employeesView_City.ColumnNameSerialized = "City";
			// 
			// employeesView_Region
			// 
			employeesView_Region.ColumnNameSerialized = "Region";
			// 
			// employeesView_PostalCode
			// 
			employeesView_PostalCode.ColumnNameSerialized = "PostalCode";
			// 
			// employeesView_Country
			// 
			employeesView_Country.ColumnNameSerialized = "Country";
			// 
			// employeesView_HomePhone
			// 
			employeesView_HomePhone.ColumnNameSerialized = "HomePhone";
			// 
			// employeesView_Extension
			// 
			employeesView_Extension.ColumnNameSerialized = "Extension";
			// 
			// employeesView_Photo
			// 
			employeesView_Photo.ColumnNameSerialized = "Photo";
			// 
			// employeesView_Notes
			// 
			employeesView_Notes.ColumnNameSerialized = "Notes";
			// 
			// employeesView_ReportsTo
			// 
			employeesView_ReportsTo.ColumnNameSerialized = "ReportsTo";
			// 
			// employeesView
			// 
			employeesView.ColumnDefs.Add(employeesView_EmployeeID);
			employeesView.ColumnDefs.Add(employeesView_LastName);
			employeesView.ColumnDefs.Add(employeesView_FirstName);
			employeesView.ColumnDefs.Add(employeesView_Title);
			employeesView.ColumnDefs.Add(employeesView_TitleOfCourtesy);
			employeesView.ColumnDefs.Add(employeesView_BirthDate);
			employeesView.ColumnDefs.Add(employeesView_HireDate);
			employeesView.ColumnDefs.Add(employeesView_Address);
			employeesView.ColumnDefs.Add(employeesView_City);
			employeesView.ColumnDefs.Add(employeesView_Region);
			employeesView.ColumnDefs.Add(employeesView_PostalCode);
			employeesView.ColumnDefs.Add(employeesView_Country);
			employeesView.ColumnDefs.Add(employeesView_HomePhone);
			employeesView.ColumnDefs.Add(employeesView_Extension);
			employeesView.ColumnDefs.Add(employeesView_Photo);
			employeesView.ColumnDefs.Add(employeesView_Notes);
			employeesView.ColumnDefs.Add(employeesView_ReportsTo);
			employeesView.Definition = "SELECT * FROM [Employees]";
			employeesView.DefinitionDiagramXML = "";
			employeesView.ViewName = "Employees";
			// 
			// suppliersView_SupplierID
			// 
			suppliersView_SupplierID.ColumnNameSerialized = "SupplierID";
			// 
			// suppliersView_CompanyName
			// 
			suppliersView_CompanyName.ColumnNameSerialized = "CompanyName";
			// 
			// suppliersView_ContactName
			// 
			suppliersView_ContactName.ColumnNameSerialized = "ContactName";
			// 
			// suppliersView_ContactTitle
			// 
			suppliersView_ContactTitle.ColumnNameSerialized = "ContactTitle";
			// 
			// suppliersView_Address
			// 
			suppliersView_Address.ColumnNameSerialized = "Address";
			// 
			// suppliersView_City
			// 
			suppliersView_City.ColumnNameSerialized = "City";
			// 
			// suppliersView_Region
			// 
			suppliersView_Region.ColumnNameSerialized = "Region";
			// 
			// suppliersView_PostalCode
			// 
			suppliersView_PostalCode.ColumnNameSerialized = "PostalCode";
			// 
			// suppliersView_Country
			// 
			suppliersView_Country.ColumnNameSerialized = "Country";
			// 
			// suppliersView_Phone
			// 
			suppliersView_Phone.ColumnNameSerialized = "Phone";
			// 
			// suppliersView_Fax
			// 
			suppliersView_Fax.ColumnNameSerialized = "Fax";
			// 
			// suppliersView_HomePage
			// 
			suppliersView_HomePage.ColumnNameSerialized = "HomePage";
			// 
			// suppliersView
			// 
			suppliersView.ColumnDefs.Add(suppliersView_SupplierID);
			suppliersView.ColumnDefs.Add(suppliersView_CompanyName);
			suppliersView.ColumnDefs.Add(suppliersView_ContactName);
			suppliersView.ColumnDefs.Add(suppliersView_ContactTitle);
			suppliersView.ColumnDefs.Add(suppliersView_Address);
			suppliersView.ColumnDefs.Add(suppliersView_City);
			suppliersView.ColumnDefs.Add(suppliersView_Region);
			suppliersView.ColumnDefs.Add(suppliersView_PostalCode);
			suppliersView.ColumnDefs.Add(suppliersView_Country);
			suppliersView.ColumnDefs.Add(suppliersView_Phone);
			suppliersView.ColumnDefs.Add(suppliersView_Fax);
			suppliersView.ColumnDefs.Add(suppliersView_HomePage);
			suppliersView.Definition = "SELECT * FROM [Suppliers]";
			suppliersView.DefinitionDiagramXML = "";
			suppliersView.ViewName = "Suppliers";
			// 
			// productsView_ProductID
			// 
			productsView_ProductID.ColumnNameSerialized = "ProductID";
			// 
			// productsView_ProductName
			// 
			productsView_ProductName.ColumnNameSerialized = "ProductName";
			// 
			// productsView_SupplierID
			// 
			productsView_SupplierID.ColumnNameSerialized = "SupplierID";
			// 
			// productsView_CategoryID
			// 
			productsView_CategoryID.ColumnNameSerialized = "CategoryID";
			// 
			// productsView_QuantityPerUnit
			// 
			productsView_QuantityPerUnit.ColumnNameSerialized = "QuantityPerUnit";
			// 
			// productsView_UnitPrice
			// 
			productsView_UnitPrice.ColumnNameSerialized = "UnitPrice";
			// 
			// productsView_UnitsInStock
			// 
			productsView_UnitsInStock.ColumnNameSerialized = "UnitsInStock";
			// 
			// productsView_UnitsOnOrder
			// 
			productsView_UnitsOnOrder.ColumnNameSerialized = "UnitsOnOrder";
			// 
			// productsView_ReorderLevel
			// 
			productsView_ReorderLevel.ColumnNameSerialized = "ReorderLevel";
			// 
			// productsView_Discontinued
			// 
			productsView_Discontinued.ColumnNameSerialized = "Discontinued";
			// 
			// productsView
			// 
			productsView.ColumnDefs.Add(productsView_ProductID);
			productsView.ColumnDefs.Add(productsView_ProductName);
			productsView.ColumnDefs.Add(productsView_SupplierID);
			productsView.ColumnDefs.Add(productsView_CategoryID);
			productsView.ColumnDefs.Add(productsView_QuantityPerUnit);
			productsView.ColumnDefs.Add(productsView_UnitPrice);
			productsView.ColumnDefs.Add(productsView_UnitsInStock);
			productsView.ColumnDefs.Add(productsView_UnitsOnOrder);
			productsView.ColumnDefs.Add(productsView_ReorderLevel);
			productsView.ColumnDefs.Add(productsView_Discontinued);
			productsView.Definition = "SELECT * FROM [Products]";
			productsView.DefinitionDiagramXML = "";
			productsView.ViewName = "Products";
			// 
			// order_SummariesView_Country
			// 
			order_SummariesView_Country.ColumnNameSerialized = "Country";
			// 
			// order_SummariesView_Category
			// 
			order_SummariesView_Category.ColumnNameSerialized = "Category";
			// 
			// order_SummariesView_Salesperson
			// 
			order_SummariesView_Salesperson.ColumnNameSerialized = "Salesperson";
			// 
			// order_SummariesView_Product
			// 
			order_SummariesView_Product.ColumnNameSerialized = "Product";
			// 
			// order_SummariesView_OrderDate
			// 
			order_SummariesView_OrderDate.ColumnNameSerialized = "OrderDate";
			// 
			// order_SummariesView_Quantity
			// 
			order_SummariesView_Quantity.ColumnNameSerialized = "Quantity";
			// 
			// order_SummariesView_UnitPrice
			// 
			order_SummariesView_UnitPrice.ColumnNameSerialized = "UnitPrice";
			// 
			// order_SummariesView_EmployeeID
			// 
			order_SummariesView_EmployeeID.ColumnNameSerialized = "EmployeeID";
			// 
			// order_SummariesView_OrderID
			// 
			order_SummariesView_OrderID.ColumnNameSerialized = "OrderID";
			// 
			// order_SummariesView_Order_DetailsOrderID
			// 
			order_SummariesView_Order_DetailsOrderID.ColumnNameSerialized = "Order Details_OrderID";
			// 
			// order_SummariesView_ProductID
			// 
			order_SummariesView_ProductID.ColumnNameSerialized = "ProductID";
			// 
			// order_SummariesView_Amount
			// 
			order_SummariesView_Amount.ColumnNameSerialized = "Amount";
			// 
			// order_SummariesView
			// 
			order_SummariesView.ColumnDefs.Add(order_SummariesView_Country);
			order_SummariesView.ColumnDefs.Add(order_SummariesView_Category);
			order_SummariesView.ColumnDefs.Add(order_SummariesView_Salesperson);
			order_SummariesView.ColumnDefs.Add(order_SummariesView_Product);
			order_SummariesView.ColumnDefs.Add(order_SummariesView_OrderDate);
			order_SummariesView.ColumnDefs.Add(order_SummariesView_Quantity);
			order_SummariesView.ColumnDefs.Add(order_SummariesView_UnitPrice);
			order_SummariesView.ColumnDefs.Add(order_SummariesView_EmployeeID);
			order_SummariesView.ColumnDefs.Add(order_SummariesView_OrderID);
			order_SummariesView.ColumnDefs.Add(order_SummariesView_Order_DetailsOrderID);
			order_SummariesView.ColumnDefs.Add(order_SummariesView_ProductID);
			order_SummariesView.ColumnDefs.Add(order_SummariesView_Amount);
			order_SummariesView.Definition = resources.GetString("c1DataView10.Definition");
			order_SummariesView.DefinitionDiagramXML = resources.GetString("c1DataView10.DefinitionDiagramXML");
			order_SummariesView.ViewName = "Order Summaries";
			// 
			// ConnectionString
			// 
			this.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=C:\\VS2005\\Data\\Nwind.mdb";
			// 
			// DiagramXML
			// 
			this.DiagramXML = resources.GetString("$this.DiagramXML");
			// 
			// c1ViewRelation1
			// 
			c1ViewRelation1.ChildView = null;
			c1ViewRelation1.ParentView = null;
			// 
			// c1ViewRelation2
			// 
			c1ViewRelation2.ChildView = null;
			c1ViewRelation2.ParentView = null;
			// 
			// c1CustomersOrders
			// 
			c1CustomersOrders.ChildView = ordersView;
			c1CustomersOrders.ParentView = customersView;
			// 
			// c1OrdersOrder_Details
			// 
			c1OrdersOrder_Details.ChildView = order_DetailsView;
			c1OrdersOrder_Details.ParentView = ordersView;
			// 
			// c1SuppliersProducts
			// 
			c1SuppliersProducts.ChildView = productsView;
			c1SuppliersProducts.ParentView = suppliersView;
			this.Relations.Add(c1ViewRelation1);
			this.Relations.Add(c1ViewRelation2);
			this.Relations.Add(c1CustomersOrders);
			this.Relations.Add(c1OrdersOrder_Details);
			this.Relations.Add(c1SuppliersProducts);
			this.Views.Add(customersView);
			this.Views.Add(ordersView);
			this.Views.Add(order_DetailsView);
			this.Views.Add(product_DetailsView);
			this.Views.Add(employee_OrdersView);
			this.Views.Add(international_SuppliersView);
			this.Views.Add(employeesView);
			this.Views.Add(suppliersView);
			this.Views.Add(productsView);
			this.Views.Add(order_SummariesView);
			this.ConnectionOpening += new C1.C1DataExtender.ConnectionOpeningEventHandler(this.C1DemoDataViewSet_ConnectionOpening);
			((System.ComponentModel.ISupportInitialize)(this)).EndInit();
			this.InitializeComponentNotification();
		}
	}
}
