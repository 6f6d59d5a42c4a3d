<%@ Page AutoEventWireup="false" Inherits="WebFormDemo.events_I" %>
<html>
<head><title>Events I</title></head>
<body>
</body>
</html>
