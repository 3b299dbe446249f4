<%@ Page Language="C#" MasterPageFile="~/MasterPage.master" Inherits="ControlExplorer.C1WebGrid.Sorting" %>

<asp:Content ID="Content1" ContentPlaceHolderID="ContentPlaceHolder1" runat="server">
    <asp:SqlDataSource ID="SqlDataSource1" runat="server" ConnectionString="<%$ ConnectionStrings:WebGridDemoConnectionString %>" ProviderName="<%$ ConnectionStrings:WebGridDemoConnectionString.ProviderName %>"
        SelectCommand="SELECT ProductName, QuantityPerUnit, UnitPrice, UnitsInStock FROM Products" />
    <C1WebGrid:C1WebGrid ID="C1WebGrid1" runat="server" DataSourceID="SqlDataSource1" AllowPaging="true" PageSize="10" AllowSorting="true"
        OnItemCreated="C1WebGrid1_ItemCreated" CssClass="grid" HeaderStyle-CssClass="gridHeader" ItemStyle-CssClass="gridItem" AlternatingItemStyle-CssClass="gridAltItem" PagerStyle-CssClass="gridPager">
        <Columns>
            <C1WebGrid:C1BoundColumn DataField="ProductName" HeaderText="Product" />
            <C1WebGrid:C1BoundColumn DataField="QuantityPerUnit" HeaderText="Quantity Per Unit" />
            <C1WebGrid:C1BoundColumn DataField="UnitPrice" HeaderText="Unit Price" DataFormatString="{0:0.00}" />
            <C1WebGrid:C1BoundColumn DataField="UnitsInStock" HeaderText="In Stock" />
        </Columns>
    </C1WebGrid:C1WebGrid>
</asp:Content>
