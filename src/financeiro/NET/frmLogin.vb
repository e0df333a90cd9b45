' Financeiro.NET.frmLogin: the start form. Connects to MariaDB with the connection settings
' (My.Settings), checks the user against selteza.usuarios, fills the session globals of
' Modulos.classPrincipal and opens frmPrincipal, which closes this form while it loads.
Imports Modulos

Namespace Financeiro.NET

    Public Class frmLogin
        Inherits Form

        Friend WithEvents txtUsuario As TextBox
        Friend WithEvents txtSenha As TextBox
        Friend WithEvents btEntrar As Button
        Friend WithEvents btCancelar As Button
        ''' <summary>
        ''' lblServidor has no event handlers; it shows the server, port and database that Entrar
        ''' will connect to.
        ''' </summary>
        Friend lblServidor As Label

        Public Sub New()
            Me.Text = "Financeiro.NET - Login"
            Me.FormBorderStyle = FormBorderStyle.FixedDialog
            Me.MaximizeBox = False
            Me.StartPosition = FormStartPosition.CenterScreen
            Me.ClientSize = New Size(340, 170)

            Dim lblUsuario As New Label With {.Text = "Usuário:", .Location = New Point(16, 20), .AutoSize = True}
            txtUsuario = New TextBox With {.Name = "txtUsuario", .AccessibleDescription = "Usuário", .Location = New Point(100, 16), .Width = 220}
            Dim lblSenha As New Label With {.Text = "Senha:", .Location = New Point(16, 54), .AutoSize = True}
            txtSenha = New TextBox With {.Name = "txtSenha", .AccessibleDescription = "Senha", .Location = New Point(100, 50), .Width = 220, .PasswordChar = "*"c}
            lblServidor = New Label With {.Location = New Point(16, 88), .Size = New Size(304, 20)}
            btEntrar = New Button With {.Text = "Entrar", .Location = New Point(144, 124), .Width = 84}
            btCancelar = New Button With {.Text = "Cancelar", .Location = New Point(236, 124), .Width = 84}
            Me.Controls.AddRange(New Control() {lblUsuario, txtUsuario, lblSenha, txtSenha, lblServidor, btEntrar, btCancelar})
            ' Enter in either box runs btEntrar_Click, and Esc runs btCancelar_Click.
            Me.AcceptButton = btEntrar
            Me.CancelButton = btCancelar
        End Sub

        Private Sub frmLogin_Load(sender As Object, e As EventArgs) Handles MyBase.Load
            lblServidor.Text = "Servidor: " & My.Settings.MySqlHost & ":" & My.Settings.MySqlPort & " / " & My.Settings.MySqlDatabase
            ' The password box is emptied each time the form loads, while the user name is kept.
            txtSenha.Text = ""
        End Sub

        Private Sub btEntrar_Click(sender As Object, e As EventArgs) Handles btEntrar.Click
            ' A non-empty result from TestarCampos is the message for the missing fields; focus
            ' then goes to the user box if it is blank or only spaces, otherwise to the password
            ' box.
            Dim mensagem As String = TestarCampos(New Control() {txtUsuario, txtSenha})
            If mensagem.Length > 0 Then
                MsgBox(mensagem, MsgBoxStyle.Exclamation, "Informação requerida")
                If Trim(txtUsuario.Text) = "" Then txtUsuario.Focus() Else txtSenha.Focus()
                Exit Sub
            End If

            ' The settings are copied into the session globals first, so those globals hold
            ' exactly the values Conectar was given.
            mySqlHostName = My.Settings.MySqlHost
            mySqlPort = My.Settings.MySqlPort
            mySqlDataBase = My.Settings.MySqlDatabase
            mySqlUserName = My.Settings.MySqlUser
            mySqlPassWord = My.Settings.MySqlPassword
            If Not Conectar(mySqlHostName, mySqlPort, mySqlDataBase, mySqlUserName, mySqlPassWord) Then
                MsgBox("Não foi possível conectar ao banco de dados em " & mySqlHostName & ":" & mySqlPort & ".", MsgBoxStyle.Critical, "Login")
                Exit Sub
            End If

            ' The login is trimmed but the password is compared as typed, spaces included; on a
            ' mismatch the connection just opened is closed, so each attempt connects again.
            If Not ValidarUsuario(Trim(txtUsuario.Text), txtSenha.Text) Then
                Desconectar()
                MsgBox("Usuário ou senha inválidos.", MsgBoxStyle.Exclamation, "Login")
                txtSenha.Text = ""
                txtSenha.Focus()
                Exit Sub
            End If

            ' These names are set only after a valid login; strBD_Fornecedor takes the value read
            ' for integracao.bd.almox, and TabelaFornecedor in the report screens builds the
            ' supplier table name from it.
            strBD_Almox = GetConfig("integracao.bd.almox")
            strBD_Fornecedor = strBD_Almox
            strBD_Contab = GetConfig("integracao.bd.ContabSELTEZA")
            strBD_PlanoContas = "ctb"
            strPrefixoTabelas = "fin"

            frmPrincipal.Show()
        End Sub

        ''' <summary>Fills classPrincipal.usuario when login and password match an active user.</summary>
        Private Function ValidarUsuario(login As String, senha As String) As Boolean
            Dim rs As New ADODB.Recordset
            ' Only rows with ativo = 'S' are read, and the login goes in as a parameter rather
            ' than into the SQL text.
            If Not ConsultarParametros("SELECT `id`, `nome`, `login`, `senha`, `perfil_menus` FROM `selteza`.`usuarios` WHERE `login` = ? AND `ativo` = 'S'", rs, login) Then Return False
            ' A user is valid only when a row exists and its stored password equals the typed one;
            ' if several active rows share the login, only the first is compared.
            Dim valido As Boolean = rs.RecordCount > 0 AndAlso rs.Fields("senha").Value.ToString = senha
            If valido Then
                ' usuario is set only on success, so a failed attempt leaves any earlier value in
                ' place; perfil_menus keeps the raw field value.
                usuario = New DadosUsuario With {
                    .id = rs.Fields("id").Value,
                    .nome = rs.Fields("nome").Value.ToString,
                    .login = rs.Fields("login").Value.ToString,
                    .senha = rs.Fields("senha").Value.ToString,
                    .perfil_menus = rs.Fields("perfil_menus").Value}
            End If
            rs.Close()
            Return valido
        End Function

        Private Sub btCancelar_Click(sender As Object, e As EventArgs) Handles btCancelar.Click
            Me.Close()
        End Sub
    End Class

End Namespace
