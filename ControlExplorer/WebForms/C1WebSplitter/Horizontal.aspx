<%@ Page Language="C#" MasterPageFile="~/MasterPage.master" CodeFile="Horizontal.aspx.cs" Inherits="WebForms_C1WebSplitter_Horizontal" %>

<asp:Content ID="Content1" ContentPlaceHolderID="ContentPlaceHolder1" runat="server">
    <C1WebSplitter:C1WebSplitter ID="C1WebSplitter1" runat="server" Orientation="Horizontal" SplitterDistance="150" Width="100%" Height="360px">
        <C1WebSplitter:C1WebPanel ID="C1WebSplitter1_Panel1" runat="server" BackColor="#F0F4FA">
            Panel 1
        </C1WebSplitter:C1WebPanel>
        <C1WebSplitter:C1WebPanel ID="C1WebSplitter1_Panel2" runat="server" BackColor="#FAF6EE">
            Panel 2
        </C1WebSplitter:C1WebPanel>
    </C1WebSplitter:C1WebSplitter>
</asp:Content>
