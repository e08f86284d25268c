<%@ Page Language="vb" AutoEventWireup="false" CodeBehind="Default.aspx.vb" Inherits="WebApplication_forward._Default" %>
<!DOCTYPE html>
<html>
<head><title>Logga in</title></head>
<body>
    <form id="form1" runat="server">
        <p><asp:Literal ID="Literal1" runat="server" /></p>
        <p>Användarnamn: <asp:TextBox ID="UserName" runat="server" /></p>
        <p>Lösenord: <asp:TextBox ID="Password" runat="server" TextMode="Password" /></p>
        <p><asp:Button ID="Login" runat="server" Text="Logga in" /></p>
        <p><a href="Registrera.aspx">Registrera</a></p>
    </form>
</body>
</html>
