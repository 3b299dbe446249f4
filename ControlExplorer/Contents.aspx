<%@ Page Language="C#" Inherits="Contents" %>
<!DOCTYPE html>
<html>
<head runat="server">
    <title>Contents</title>
    <script type="text/javascript" src="scripts/C1WebExamples.js"></script>
    <style type="text/css">
        body { font-family: Tahoma, sans-serif; font-size: 9pt; margin: 0; }
        .caption { background: #dde4ee; font-weight: bold; padding: 6px; cursor: pointer; }
        .demoTree ul { list-style: none; padding-left: 14px; margin: 2px 0; }
        a { color: #000; text-decoration: none; }
    </style>
</head>
<body>
    <form id="form1" runat="server">
        <C1WebCommand:C1WebTopicBar ID="C1WebTopicBar1" runat="server" Width="100%" />
    </form>
</body>
</html>
