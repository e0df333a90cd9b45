<%@ Page Language="C#" AutoEventWireup="true" CodeBehind="Login.aspx.cs" Inherits="Financeiro.Login" %>
<!DOCTYPE html>
<html>
<head runat="server">
    <meta charset="utf-8" />
    <title>Login</title>
</head>
<body>
    <form id="form1" runat="server">
        <asp:Label ID="lblResultado" runat="server" Visible="false" />
        <p>Nome: <asp:TextBox ID="txtNome" runat="server" /></p>
        <p>Senha: <asp:TextBox ID="txtSenha" runat="server" TextMode="Password" /></p>
        <asp:Button ID="btnEntrar" runat="server" Text="Entrar" OnClick="btnEntrar_Click" />
    </form>
</body>
</html>
