<%@ Page Language="C#" MasterPageFile="~/MasterPage.master" Inherits="WebForms_C1WebChart_StockCharts" %>

<asp:Content ID="Content1" ContentPlaceHolderID="ContentPlaceHolder1" runat="server">
    <C1WebChart:C1WebChart ID="C1WebChart1" runat="server" Width="520px" Height="400px" Header-Text="Stock Prices" ChartGroups-Group0-ChartType="HiLo"
        ChartGroups-Group1-ChartType="Bar" ChartGroups-Group1-Visible="false" />
</asp:Content>
