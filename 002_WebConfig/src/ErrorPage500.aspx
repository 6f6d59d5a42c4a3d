<%@ Page AutoEventWireup="false" Inherits="Web_Config.ErrorPage500" %>
<html>
<head><title>Server error</title></head>
<body>
<p>Server error: the page could not be shown.</p>
</body>
</html>
