<%@ Page Language="C#" MasterPageFile="~/MasterPage.master" Inherits="WebForms_C1WebChart_AreaCharts" %>

<asp:Content ID="Content1" ContentPlaceHolderID="ContentPlaceHolder1" runat="server">
    <C1WebChart:C1WebChart ID="C1WebChart1" runat="server" Width="520px" Height="400px" ChartGroups-Group0-ChartType="Area" Legend-Visible="true" />
</asp:Content>
