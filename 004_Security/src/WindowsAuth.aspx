<%@ Page AutoEventWireup="false" Inherits="Security.WindowsAuth" %>
<html>
<head><title>Windows authentication</title></head>
<body>
<form runat="server">
<asp:Label id="Label1" runat="server" />
</form>
</body>
</html>
