<%@ Page Language="vb" AutoEventWireup="false" CodeBehind="Registrera.aspx.vb" Inherits="WebApplication_forward.registrera" %>
<!DOCTYPE html>
<html>
<head><title>Registrera</title></head>
<body>
    <form id="form2" runat="server">
        <p><asp:Literal ID="Literal2" runat="server" /></p>
        <p>Användarnamn: <asp:TextBox ID="UserName" runat="server" /></p>
        <p>Lösenord: <asp:TextBox ID="Password" runat="server" TextMode="Password" /></p>
        <p><asp:Button ID="reg" runat="server" Text="Registrera" /></p>
    </form>
</body>
</html>
