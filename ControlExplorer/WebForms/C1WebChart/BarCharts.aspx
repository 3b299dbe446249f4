<%@ Page Language="C#" MasterPageFile="~/MasterPage.master" Inherits="WebForms_C1WebChart_BarCharts" %>

<asp:Content ID="Content1" ContentPlaceHolderID="ContentPlaceHolder1" runat="server">
    <C1WebChart:C1WebChart ID="C1WebChart1" runat="server" Width="520px" Height="400px" ChartGroups-Group0-ChartType="Bar" Legend-Visible="true" />
</asp:Content>
