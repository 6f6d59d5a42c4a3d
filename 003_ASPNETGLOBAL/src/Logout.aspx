<%@ Page AutoEventWireup="false" Inherits="ASP_NET_GLOBAL.Logout" %>
<html>
<head><title>Déconnexion</title></head>
<body>
<form runat="server">
<asp:Button id="cmd_Logout" runat="server" Text="Déconnexion" /><br />
<asp:Label id="Label1" runat="server" />
</form>
</body>
</html>
