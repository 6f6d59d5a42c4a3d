<%@ Page AutoEventWireup="false" Inherits="ASP_NET_GLOBAL.CustomError" %>
<html>
<head><title>Erreur</title></head>
<body>
<p>Une erreur est survenue. Elle a été enregistrée dans le journal des événements.</p>
</body>
</html>
