<%@ Page Language="C#" %>
<!DOCTYPE html>
<html>
<head>
    <title>Control Explorer</title>
</head>
<frameset cols="260,*">
    <frame name="contents" src="Contents.aspx" />
    <frame name="right" src="about:blank" />
</frameset>
</html>
