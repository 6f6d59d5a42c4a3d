<%@ Page AutoEventWireup="false" Inherits="ASP_NET_GLOBAL.Throw_Error" %>
<html>
<head><title>Erreur</title></head>
<body>
<form runat="server">
<asp:Button id="cmd_Raise_Error" runat="server" Text="Lever une erreur" />
</form>
</body>
</html>
