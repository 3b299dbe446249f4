<%@ Page Language="C#" MasterPageFile="~/MasterPage.master" Inherits="ControlExplorer.C1WebGrid.Editing" %>

<asp:Content ID="Content1" ContentPlaceHolderID="ContentPlaceHolder1" runat="server">
    <asp:SqlDataSource ID="SqlDataSource1" runat="server" ConnectionString="<%$ ConnectionStrings:WebGridDemoConnectionString %>" ProviderName="<%$ ConnectionStrings:WebGridDemoConnectionString.ProviderName %>"
        SelectCommand="SELECT ProductID, ProductName, QuantityPerUnit, UnitPrice, UnitsInStock FROM Products"
        UpdateCommand="UPDATE Products SET ProductName = @ProductName, QuantityPerUnit = @QuantityPerUnit, UnitPrice = @UnitPrice, UnitsInStock = @UnitsInStock WHERE ProductID = @ProductID" />
    <C1WebGrid:C1WebGrid ID="C1WebGrid1" runat="server" DataSourceID="SqlDataSource1" DataKeyField="ProductID" AllowPaging="true" PageSize="10"
        CssClass="grid" HeaderStyle-CssClass="gridHeader" ItemStyle-CssClass="gridItem" AlternatingItemStyle-CssClass="gridAltItem" PagerStyle-CssClass="gridPager">
        <Columns>
            <C1WebGrid:C1BoundColumn DataField="ProductID" HeaderText="ID" ReadOnly="true" />
            <C1WebGrid:C1BoundColumn DataField="ProductName" HeaderText="Product" />
            <C1WebGrid:C1BoundColumn DataField="QuantityPerUnit" HeaderText="Quantity Per Unit" />
            <C1WebGrid:C1BoundColumn DataField="UnitPrice" HeaderText="Unit Price" DataFormatString="{0:0.00}" />
            <C1WebGrid:C1BoundColumn DataField="UnitsInStock" HeaderText="In Stock" />
            <C1WebGrid:C1EditCommandColumn />
        </Columns>
    </C1WebGrid:C1WebGrid>
</asp:Content>
