<%@ Page Language="C#" MasterPageFile="~/MasterPage.master" CodeFile="DateEdit.aspx.cs" Inherits="DateEdit" %>

<asp:Content ID="Content1" ContentPlaceHolderID="ContentPlaceHolder1" runat="server">
    <table>
        <tr><td>Short date:</td><td><C1WebInput:C1WebDateEdit ID="C1WebDateEdit1" runat="server" DateFormat="d" /></td></tr>
        <tr><td>Long date:</td><td><C1WebInput:C1WebDateEdit ID="C1WebDateEdit2" runat="server" DateFormat="D" /></td></tr>
        <tr><td>Time:</td><td><C1WebInput:C1WebDateEdit ID="C1WebDateEdit3" runat="server" DateFormat="T" /></td></tr>
        <tr><td>Date and time:</td><td><C1WebInput:C1WebDateEdit ID="C1WebDateEdit4" runat="server" DateFormat="g" /></td></tr>
    </table>
    <asp:Button ID="Button1" runat="server" Text="Submit" />
</asp:Content>
