<%@ Page AutoEventWireup="false" Inherits="Web_Config.ErrorPage404" %>
<html>
<head><title>Page not found</title></head>
<body>
<p>Page not found: the page you asked for does not exist.</p>
</body>
</html>
