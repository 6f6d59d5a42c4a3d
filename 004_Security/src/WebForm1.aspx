<%@ Page AutoEventWireup="false" Inherits="Security.WebForm1" %>
<html>
<head><title>WebForm1</title></head>
<body>
</body>
</html>
