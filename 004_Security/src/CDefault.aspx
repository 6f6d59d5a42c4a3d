<%@ Page AutoEventWireup="false" Inherits="Security.CDefault" %>
<html>
<head><title>Welcome</title></head>
<body>
<form runat="server">
<asp:Label id="Label1" runat="server" />
<asp:Panel id="pnlAdmin" runat="server">Administrators: manage the site.</asp:Panel>
<asp:Panel id="pnlGuest" runat="server">Guests: browse the site.</asp:Panel>
</form>
</body>
</html>
