<%@ Page Language="C#" MasterPageFile="~/MasterPage.master" CodeFile="NumericEdit.aspx.cs" Inherits="NumericEdit" %>

<asp:Content ID="Content1" ContentPlaceHolderID="ContentPlaceHolder1" runat="server">
    <table>
        <tr><td>Number (1 to 1000):</td><td><C1WebInput:C1WebNumericEdit ID="C1WebNumericEdit1" runat="server" MinValue="1" MaxValue="1000" Value="1" /></td></tr>
        <tr><td>Percent (German):</td><td><C1WebInput:C1WebPercentEdit ID="C1WebPercentEdit1" runat="server" Culture="de-DE" Value="12.5" /></td></tr>
        <tr><td>Currency (British):</td><td><C1WebInput:C1WebCurrencyEdit ID="C1WebCurrencyEdit1" runat="server" Culture="en-GB" Value="1234.56" /></td></tr>
    </table>
    <asp:Button ID="Button1" runat="server" Text="Submit" />
</asp:Content>
