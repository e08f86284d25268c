<%@ Page Language="vb" AutoEventWireup="false" CodeBehind="inloggad.aspx.vb" Inherits="WebApplication_forward.inloggad" %>
<!DOCTYPE html>
<html>
<head><title>Inloggad</title></head>
<body>
    <form id="form1" runat="server">
        <p>Du är inloggad som <%= Server.HtmlEncode(Session("User")) %>.</p>
    </form>
</body>
</html>
