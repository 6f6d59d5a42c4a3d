<%@ Application Inherits="ASP_NET_GLOBAL.Global" %>
