<%@ Page Language="C#" MasterPageFile="~/MasterPage.master" CodeFile="FullSize.aspx.cs" Inherits="WebForms_C1WebSplitter_FullSize" %>

<asp:Content ID="Content1" ContentPlaceHolderID="ContentPlaceHolder1" runat="server">
    <C1WebSplitter:C1WebSplitter ID="C1WebSplitter1" runat="server" Orientation="Vertical" SplitterDistance="200" Width="100%" Height="100%">
        <C1WebSplitter:C1WebPanel ID="C1WebSplitter1_Panel1" runat="server" BackColor="#F0F4FA">
            Panel 1
        </C1WebSplitter:C1WebPanel>
        <C1WebSplitter:C1WebPanel ID="C1WebSplitter1_Panel2" runat="server" BackColor="#FAF6EE">
            Panel 2
        </C1WebSplitter:C1WebPanel>
    </C1WebSplitter:C1WebSplitter>
</asp:Content>
