<%@ Page Language="C#" MasterPageFile="~/MasterPage.master" CodeFile="MaskEdit.aspx.cs" Inherits="MaskEdit" %>

<asp:Content ID="Content1" ContentPlaceHolderID="ContentPlaceHolder1" runat="server">
    <table>
        <tr><td>Phone:</td><td><C1WebInput:C1WebMaskEdit ID="C1WebMaskEdit1" runat="server" Mask="(999) 000-0000" /></td></tr>
        <tr><td>Zip code:</td><td><C1WebInput:C1WebMaskEdit ID="C1WebMaskEdit2" runat="server" Mask="00000-9999" /></td></tr>
        <tr><td>Social security number:</td><td><C1WebInput:C1WebMaskEdit ID="C1WebMaskEdit3" runat="server" Mask="000-00-0000" /></td></tr>
        <tr><td>Language:</td><td><C1WebInput:C1WebMaskEdit ID="C1WebMaskEdit4" runat="server" Mask="English|French|German|Spanish" /></td></tr>
    </table>
</asp:Content>
