<%@ Application Inherits="Web_Config.Global" %>
