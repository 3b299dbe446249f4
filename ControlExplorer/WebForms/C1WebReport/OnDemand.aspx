<%@ Page Language="C#" MasterPageFile="~/MasterPage.master" Inherits="WebForms_C1WebReport_OnDemand" %>

<asp:Content ID="Content1" ContentPlaceHolderID="ContentPlaceHolder1" runat="server">
    <C1WebReport:C1WebReport ID="C1WebReport1" runat="server" CssClass="report" />
</asp:Content>
