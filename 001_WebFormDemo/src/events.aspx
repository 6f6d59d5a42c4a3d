<%@ Page AutoEventWireup="false" Inherits="WebFormDemo.events" %>
<html>
<head><title>Events</title></head>
<body>
<form runat="server">
<asp:Button id="button1" runat="server" Text="Bouton1" />
<asp:Button id="button2" runat="server" Text="Bouton2" /><br />
<asp:CheckBox id="checkbox1" runat="server" AutoPostBack="true" Text="Case à cocher" /><br />
<asp:RadioButton id="radio1" runat="server" AutoPostBack="true" Text="Radio bouton" /><br />
<asp:Label id="label1" runat="server" />
</form>
</body>
</html>
