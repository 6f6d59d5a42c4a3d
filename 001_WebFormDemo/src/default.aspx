<%@ Page AutoEventWireup="false" Inherits="WebFormDemo.Cdefault" %>
<html>
<head><title>Formulaire</title></head>
<body>
<form runat="server">
First name: <input type="text" id="firstname" runat="server" /><br />
Last name: <input type="text" id="lastname" runat="server" /><br />
<input type="radio" id="male" name="gender" runat="server" />Male
<input type="radio" id="female" name="gender" runat="server" />Female<br />
<input type="checkbox" id="Construction" runat="server" />Construction
<input type="checkbox" id="Quilting" runat="server" />Quilting
<input type="checkbox" id="Reading" runat="server" />Reading
<input type="checkbox" id="Bowling" runat="server" />Bowling<br />
<input type="submit" value="Submit" />
</form>
</body>
</html>
