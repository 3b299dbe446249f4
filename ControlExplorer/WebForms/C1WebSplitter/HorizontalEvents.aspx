<%@ Page Language="C#" MasterPageFile="~/MasterPage.master" CodeFile="HorizontalEvents.aspx.cs" Inherits="WebForms_C1WebSplitter_HorizontalEvents" %>

<asp:Content ID="Content1" ContentPlaceHolderID="ContentPlaceHolder1" runat="server">
    <script type="text/javascript">
        function SplitterResizing(splitter, position) { document.getElementById("log").innerHTML = "Resizing: " + position; }
        function SplitterResized(splitter, position) { document.getElementById("log").innerHTML += "<br/>Resized: " + position; }
    </script>
    <div id="log">Drag the bar to see its client events.</div>
    <C1WebSplitter:C1WebSplitter ID="C1WebSplitter1" runat="server" Orientation="Horizontal" SplitterDistance="150" Width="100%" Height="320px" OnClientResizing="SplitterResizing" OnClientResized="SplitterResized">
        <C1WebSplitter:C1WebPanel ID="C1WebSplitter1_Panel1" runat="server" BackColor="#F0F4FA">
            Panel 1
        </C1WebSplitter:C1WebPanel>
        <C1WebSplitter:C1WebPanel ID="C1WebSplitter1_Panel2" runat="server" BackColor="#FAF6EE">
            Panel 2
        </C1WebSplitter:C1WebPanel>
    </C1WebSplitter:C1WebSplitter>
</asp:Content>
