<%@ Page Language="C#" MasterPageFile="~/MasterPage.master" Inherits="ControlExplorer.C1WebGrid.FixedColumns" %>

<asp:Content ID="Content1" ContentPlaceHolderID="ContentPlaceHolder1" runat="server">
    <asp:SqlDataSource ID="SqlDataSource1" runat="server" ConnectionString="<%$ ConnectionStrings:WebGridDemoConnectionString %>" ProviderName="<%$ ConnectionStrings:WebGridDemoConnectionString.ProviderName %>"
        SelectCommand="SELECT CustomerID, CompanyName, ContactName, ContactTitle, Address, City, PostalCode, Country, Phone, Fax FROM Customers" />
    <C1WebGrid:C1WebGrid ID="C1WebGrid1" runat="server" DataSourceID="SqlDataSource1" Width="500px" HScrollBar="Automatic" AllowSorting="true"
        CssClass="grid" HeaderStyle-CssClass="gridHeader" ItemStyle-CssClass="gridItem" AlternatingItemStyle-CssClass="gridAltItem">
        <Columns>
            <C1WebGrid:C1BoundColumn DataField="CustomerID" HeaderText="ID" Fixed="true" />
            <C1WebGrid:C1BoundColumn DataField="CompanyName" HeaderText="Company" Fixed="true" />
            <C1WebGrid:C1BoundColumn DataField="ContactName" HeaderText="Contact" />
            <C1WebGrid:C1BoundColumn DataField="ContactTitle" HeaderText="Title" />
            <C1WebGrid:C1BoundColumn DataField="Address" HeaderText="Address" />
            <C1WebGrid:C1BoundColumn DataField="City" HeaderText="City" />
            <C1WebGrid:C1BoundColumn DataField="PostalCode" HeaderText="Postal Code" />
            <C1WebGrid:C1BoundColumn DataField="Country" HeaderText="Country" />
            <C1WebGrid:C1BoundColumn DataField="Phone" HeaderText="Phone" />
            <C1WebGrid:C1BoundColumn DataField="Fax" HeaderText="Fax" />
        </Columns>
    </C1WebGrid:C1WebGrid>
</asp:Content>
