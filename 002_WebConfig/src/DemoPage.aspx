<%@ Page AutoEventWireup="false" Inherits="Web_Config.DemoPage" %>
<html>
<head><title>DemoPage</title></head>
<body>
<form runat="server">
DSN: <asp:Label id="lbl_ConnectionString" runat="server" /><br />
<asp:HyperLink id="hyp_404" runat="server" NavigateUrl="MissingPage.aspx">A page that does not exist</asp:HyperLink><br />
<asp:Button id="cmd_RaiseError" runat="server" Text="Raise an error" />
</form>
</body>
</html>
