<%@ Page Language="C#" MasterPageFile="~/MasterPage.master" CodeFile="Passwords.aspx.cs" Inherits="Passwords" ValidateRequest="false" %>

<asp:Content ID="Content1" ContentPlaceHolderID="ContentPlaceHolder1" runat="server">
    <table>
        <tr><td>Password 1:</td><td><C1WebInput:C1WebMaskEdit ID="C1WebMaskEdit1" runat="server" PasswordChar="&#9679;" OnTextChanged="C1WebMaskEdit1_TextChanged" /></td><td><asp:Label ID="Label1" runat="server" /></td></tr>
        <tr><td>Password 2:</td><td><C1WebInput:C1WebMaskEdit ID="C1WebMaskEdit2" runat="server" PasswordChar="*" OnTextChanged="C1WebMaskEdit2_TextChanged" /></td><td><asp:Label ID="Label2" runat="server" /></td></tr>
        <tr><td>Password 3:</td><td><C1WebInput:C1WebMaskEdit ID="C1WebMaskEdit3" runat="server" PasswordChar="#" OnTextChanged="C1WebMaskEdit3_TextChanged" /></td><td><asp:Label ID="Label3" runat="server" /></td></tr>
    </table>
    <asp:Button ID="Button1" runat="server" Text="Submit" />
</asp:Content>
