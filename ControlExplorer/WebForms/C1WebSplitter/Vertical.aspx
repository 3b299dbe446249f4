<%@ Page Language="C#" MasterPageFile="~/MasterPage.master" CodeFile="Vertical.aspx.cs" Inherits="WebForms_C1WebSplitter_Vertical" %>

<asp:Content ID="Content1" ContentPlaceHolderID="ContentPlaceHolder1" runat="server">
    <C1WebSplitter:C1WebSplitter ID="C1WebSplitter1" runat="server" Orientation="Vertical" SplitterDistance="250" Width="100%" Height="360px">
        <C1WebSplitter:C1WebPanel ID="C1WebSplitter1_Panel1" runat="server" BackColor="#F0F4FA">
            Panel 1
        </C1WebSplitter:C1WebPanel>
        <C1WebSplitter:C1WebPanel ID="C1WebSplitter1_Panel2" runat="server" BackColor="#FAF6EE">
            Panel 2
        </C1WebSplitter:C1WebPanel>
    </C1WebSplitter:C1WebSplitter>
</asp:Content>
