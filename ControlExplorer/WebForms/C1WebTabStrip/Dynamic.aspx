<%@ Page Language="C#" MasterPageFile="~/MasterPage.master" CodeFile="Dynamic.aspx.cs" Inherits="WebForms_C1WebTabStrip_Dynamic" %>

<asp:Content ID="Content1" ContentPlaceHolderID="ContentPlaceHolder1" runat="server">
    <C1WebCommand:C1WebTabStrip ID="C1WebTabStrip1" runat="server" Width="100%" OnGroupPopulate="C1WebTabStrip1_GroupPopulate">
        <C1WebCommand:C1WebTabStripGroup Text="Calendar">
            <C1WebCommand:C1WebContentItem>
                <asp:Calendar ID="Calendar1" runat="server" />
            </C1WebCommand:C1WebContentItem>
        </C1WebCommand:C1WebTabStripGroup>
        <C1WebCommand:C1WebTabStripGroup Text="Private Folders" />
        <C1WebCommand:C1WebTabStripGroup Text="Forums" />
    </C1WebCommand:C1WebTabStrip>
</asp:Content>
