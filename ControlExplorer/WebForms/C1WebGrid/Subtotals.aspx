<%@ Page Language="C#" MasterPageFile="~/MasterPage.master" Inherits="ControlExplorer.C1WebGrid.Subtotals" %>

<asp:Content ID="Content1" ContentPlaceHolderID="ContentPlaceHolder1" runat="server">
    <asp:CheckBox ID="_checkShowAll" runat="server" Text="Show all columns" Checked="true" AutoPostBack="true" OnCheckedChanged="_checkShowAll_CheckedChanged" />
    <asp:SqlDataSource ID="SqlDataSource1" runat="server" ConnectionString="<%$ ConnectionStrings:WebGridDemoConnectionString %>" ProviderName="<%$ ConnectionStrings:WebGridDemoConnectionString.ProviderName %>"
        SelectCommand="SELECT e.FirstName || ' ' || e.LastName AS Employee, strftime('%Y', o.OrderDate) AS Year, o.ShipCountry AS Country, p.ProductName AS Product,
            SUM(d.UnitPrice * d.Quantity * (1 - d.Discount)) AS Sales
            FROM Orders o JOIN Employees e ON e.EmployeeID = o.EmployeeID JOIN [Order Details] d ON d.OrderID = o.OrderID JOIN Products p ON p.ProductID = d.ProductID
            GROUP BY Employee, Year, Country, Product" />
    <C1WebGrid:C1WebGrid ID="C1WebGrid1" runat="server" DataSourceID="SqlDataSource1" CssClass="grid" HeaderStyle-CssClass="gridHeader" ItemStyle-CssClass="gridItem" AlternatingItemStyle-CssClass="gridAltItem">
        <Columns>
            <C1WebGrid:C1BoundColumn DataField="Employee" HeaderText="Employee" GroupInfo-Position="Header" GroupInfo-HeaderStyle-CssClass="gridOutline" />
            <C1WebGrid:C1BoundColumn DataField="Year" HeaderText="Year" GroupInfo-Position="Header" GroupInfo-HeaderStyle-CssClass="gridAltOutline" />
            <C1WebGrid:C1BoundColumn DataField="Country" HeaderText="Country" GroupInfo-Position="Header" GroupInfo-HeaderStyle-CssClass="gridOutline" />
            <C1WebGrid:C1BoundColumn DataField="Product" HeaderText="Product" />
            <C1WebGrid:C1BoundColumn DataField="Sales" HeaderText="Sales" DataFormatString="{0:0.00}" Aggregate="Sum" />
        </Columns>
    </C1WebGrid:C1WebGrid>
</asp:Content>
