<%@ Page Language="C#" MasterPageFile="~/MasterPage.master" CodeFile="ScatterCharts.aspx.cs" Inherits="WebForms_C1WebChart3D_ScatterCharts" %>

<asp:Content ID="Content1" ContentPlaceHolderID="ContentPlaceHolder1" runat="server">
    <C1WebChart3D:C1WebChart3D ID="C1WebChart3D1" runat="server" Width="520px" Height="400px" ChartGroups-Group0-ChartType="Scatter" />
</asp:Content>
