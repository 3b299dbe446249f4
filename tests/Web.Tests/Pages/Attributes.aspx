<%@ Page Language="C#" MasterPageFile="~/MasterPage.master" CodeFile="Attributes.aspx.cs" Inherits="WebForms_Tests_Attributes" %>

<asp:Content ID="Content1" ContentPlaceHolderID="ContentPlaceHolder1" runat="server">
    <asp:Label ID="Result" runat="server" Text="default" />
</asp:Content>
