<%@ Page Language="C#" MasterPageFile="~/MasterPage.master" Inherits="ControlExplorer.C1WebGrid.OutlookGrouping" %>

<asp:Content ID="Content1" ContentPlaceHolderID="ContentPlaceHolder1" runat="server">
    <asp:SqlDataSource ID="SqlDataSource1" runat="server" ConnectionString="<%$ ConnectionStrings:WebGridDemoConnectionString %>" ProviderName="<%$ ConnectionStrings:WebGridDemoConnectionString.ProviderName %>"
        SelectCommand="SELECT p.ProductName, c.CategoryName, s.CompanyName, s.Country, p.UnitPrice FROM Products p JOIN Categories c ON c.CategoryID = p.CategoryID JOIN Suppliers s ON s.SupplierID = p.SupplierID" />
    <C1WebGrid:C1WebGrid ID="C1WebGrid1" runat="server" DataSourceID="SqlDataSource1" AllowGrouping="true" AllowColMoving="true" AllowSorting="true"
        OnGroupColumnMoved="C1WebGrid1_GroupColumnMoved" CssClass="grid" HeaderStyle-CssClass="gridHeader" ItemStyle-CssClass="gridItem" AlternatingItemStyle-CssClass="gridAltItem">
        <Columns>
            <C1WebGrid:C1BoundColumn DataField="ProductName" HeaderText="Product" />
            <C1WebGrid:C1BoundColumn DataField="CategoryName" HeaderText="Category" GroupInfo-Position="Header" GroupInfo-HeaderStyle-CssClass="gridOutline" />
            <C1WebGrid:C1BoundColumn DataField="CompanyName" HeaderText="Supplier" />
            <C1WebGrid:C1BoundColumn DataField="Country" HeaderText="Country" />
            <C1WebGrid:C1BoundColumn DataField="UnitPrice" HeaderText="Unit Price" DataFormatString="{0:0.00}" />
        </Columns>
    </C1WebGrid:C1WebGrid>
</asp:Content>
