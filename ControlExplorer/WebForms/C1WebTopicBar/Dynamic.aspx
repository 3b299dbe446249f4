<%@ Page Language="C#" MasterPageFile="~/MasterPage.master" CodeFile="Dynamic.aspx.cs" Inherits="WebForms_C1WebTopicBar_Dynamic" %>

<asp:Content ID="Content1" ContentPlaceHolderID="ContentPlaceHolder1" runat="server">
    <style type="text/css">
        .caption { background: #dde4ee; font-weight: bold; padding: 6px; cursor: pointer; }
    </style>
    <C1WebCommand:C1WebTopicBar ID="C1WebTopicBar1" runat="server" Width="240px" OnGroupPopulate="C1WebTopicBar1_GroupPopulate">
        <C1WebCommand:C1WebTopicBarGroup Text="Private Folders" />
        <C1WebCommand:C1WebTopicBarGroup Text="Forums" />
        <C1WebCommand:C1WebTopicBarGroup Text="Calendar">
            <C1WebCommand:C1WebContentItem>
                <asp:Calendar ID="Calendar1" runat="server" />
            </C1WebCommand:C1WebContentItem>
        </C1WebCommand:C1WebTopicBarGroup>
    </C1WebCommand:C1WebTopicBar>
</asp:Content>
