<%@ Application Inherits="Security.Global" %>
