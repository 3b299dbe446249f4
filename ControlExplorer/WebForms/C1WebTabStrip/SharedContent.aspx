<%@ Page Language="C#" MasterPageFile="~/MasterPage.master" CodeFile="SharedContent.aspx.cs" Inherits="WebForms_C1WebTabStrip_SharedContent" %>

<asp:Content ID="Content1" ContentPlaceHolderID="ContentPlaceHolder1" runat="server">
    <asp:SqlDataSource ID="SqlDataSource1" runat="server" ConnectionString="<%$ ConnectionStrings:WebGridDemoConnectionString %>" ProviderName="<%$ ConnectionStrings:WebGridDemoConnectionString.ProviderName %>"
        SelectCommand="SELECT CategoryID, ProductName, QuantityPerUnit, UnitPrice, UnitsInStock FROM Products" />
    <C1WebCommand:C1WebTabStrip ID="C1WebTabStrip1" runat="server" Width="100%" OnTabChanged="C1WebTabStrip1_TabChanged">
        <C1WebCommand:C1WebTabStripGroup Text="Beverages">
            <%-- Nothing beside the grid in the item: the page moves the grid out and back in. --%>
            <C1WebCommand:C1WebContentItem><C1WebGrid:C1WebGrid ID="C1WebGrid1" runat="server" DataSourceID="SqlDataSource1" CssClass="grid" HeaderStyle-CssClass="gridHeader" ItemStyle-CssClass="gridItem" AlternatingItemStyle-CssClass="gridAltItem">
                    <Columns>
                        <C1WebGrid:C1BoundColumn DataField="ProductName" HeaderText="Product" />
                        <C1WebGrid:C1BoundColumn DataField="QuantityPerUnit" HeaderText="Quantity Per Unit" />
                        <C1WebGrid:C1BoundColumn DataField="UnitPrice" HeaderText="Unit Price" DataFormatString="{0:0.00}" />
                        <C1WebGrid:C1BoundColumn DataField="UnitsInStock" HeaderText="In Stock" />
                    </Columns>
                </C1WebGrid:C1WebGrid></C1WebCommand:C1WebContentItem>
        </C1WebCommand:C1WebTabStripGroup>
        <C1WebCommand:C1WebTabStripGroup Text="Condiments">
            <C1WebCommand:C1WebContentItem />
        </C1WebCommand:C1WebTabStripGroup>
        <C1WebCommand:C1WebTabStripGroup Text="Confections">
            <C1WebCommand:C1WebContentItem />
        </C1WebCommand:C1WebTabStripGroup>
        <C1WebCommand:C1WebTabStripGroup Text="Dairy Products">
            <C1WebCommand:C1WebContentItem />
        </C1WebCommand:C1WebTabStripGroup>
        <C1WebCommand:C1WebTabStripGroup Text="Grains/Cereals">
            <C1WebCommand:C1WebContentItem />
        </C1WebCommand:C1WebTabStripGroup>
        <C1WebCommand:C1WebTabStripGroup Text="Meat/Poultry">
            <C1WebCommand:C1WebContentItem />
        </C1WebCommand:C1WebTabStripGroup>
        <C1WebCommand:C1WebTabStripGroup Text="Produce">
            <C1WebCommand:C1WebContentItem />
        </C1WebCommand:C1WebTabStripGroup>
        <C1WebCommand:C1WebTabStripGroup Text="Seafood">
            <C1WebCommand:C1WebContentItem />
        </C1WebCommand:C1WebTabStripGroup>
    </C1WebCommand:C1WebTabStrip>
</asp:Content>
