<%@ Page Language="C#" MasterPageFile="~/MasterPage.master" CodeFile="Compound.aspx.cs" Inherits="WebForms_C1WebSplitter_Compound" %>

<asp:Content ID="Content1" ContentPlaceHolderID="ContentPlaceHolder1" runat="server">
    <C1WebSplitter:C1WebSplitter ID="C1WebSplitter1" runat="server" Orientation="Vertical" SplitterDistance="200" Width="100%" Height="360px">
        <C1WebSplitter:C1WebPanel ID="C1WebSplitter1_Panel1" runat="server" BackColor="#F0F4FA">
            Panel 1
        </C1WebSplitter:C1WebPanel>
        <C1WebSplitter:C1WebPanel ID="C1WebSplitter1_Panel2" runat="server">
            <C1WebSplitter:C1WebSplitter ID="C1WebSplitter2" runat="server" Orientation="Horizontal" SplitterDistance="150" Width="100%" Height="100%">
                <C1WebSplitter:C1WebPanel ID="C1WebSplitter2_Panel1" runat="server" BackColor="#FAF6EE">
                    Panel 2, top
                </C1WebSplitter:C1WebPanel>
                <C1WebSplitter:C1WebPanel ID="C1WebSplitter2_Panel2" runat="server" BackColor="#EEF8EE">
                    Panel 2, bottom
                </C1WebSplitter:C1WebPanel>
            </C1WebSplitter:C1WebSplitter>
        </C1WebSplitter:C1WebPanel>
    </C1WebSplitter:C1WebSplitter>
</asp:Content>
