<%@ Page AutoEventWireup="false" Inherits="ASP_NET_GLOBAL.Start" %>
<html>
<head><title>Utilisateurs</title></head>
<body>
<form runat="server">
Nombre d'utilisateurs : <asp:Label id="Label1" runat="server" /><br />
<asp:Button id="cmd_Abandon" runat="server" Text="Abandonner la session" />
</form>
</body>
</html>
