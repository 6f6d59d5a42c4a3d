<%@ Page AutoEventWireup="false" Inherits="ASP_NET_GLOBAL.LoginPage" %>
<html>
<head><title>Connexion</title></head>
<body>
<form runat="server">
<asp:Label id="Label1" runat="server" Text="Nom d'utilisateur :" />
<asp:TextBox id="txtUserName" runat="server" /><br />
<asp:Label id="Label2" runat="server" Text="Mot de passe :" />
<asp:TextBox id="txtPassword" runat="server" TextMode="Password" /><br />
<asp:Button id="cmd_Login" runat="server" Text="Connexion" />
</form>
</body>
</html>
