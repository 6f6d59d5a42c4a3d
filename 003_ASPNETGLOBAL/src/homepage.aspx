<%@ Page AutoEventWireup="false" Inherits="ASP_NET_GLOBAL.HomePage" %>
<html>
<head><title>Page d'accueil</title></head>
<body>
<form runat="server">
<asp:Panel id="Panel1" runat="server" Visible="false"><asp:Label id="Label1" runat="server" /></asp:Panel>
<asp:Panel id="Panel2" runat="server" Visible="false"><asp:Label id="Label2" runat="server" /></asp:Panel>
<asp:Panel id="Panel3" runat="server" Visible="false"><asp:Label id="Label3" runat="server" /></asp:Panel>
</form>
</body>
</html>
