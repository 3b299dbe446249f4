<%@ Page Language="C#" MasterPageFile="~/MasterPage.master" CodeFile="PieData.aspx.cs" Inherits="WebForms_Tests_PieData" %>

<asp:Content ID="Content1" ContentPlaceHolderID="ContentPlaceHolder1" runat="server">
    <asp:Label ID="Result" runat="server" />
</asp:Content>
