<%@ Page AutoEventWireup="false" Inherits="Security.Registration" %>
<html>
<head><title>Registration</title></head>
<body>
<form runat="server">
<asp:Label id="Label1" runat="server" Text="Register a user ID and a password:" /><br />
User ID: <asp:TextBox id="txtUserID" runat="server" /><br />
Password: <asp:TextBox id="txtPassword" runat="server" TextMode="Password" /><br />
<asp:Button id="cmdRegister" runat="server" Text="Register" />
</form>
</body>
</html>
