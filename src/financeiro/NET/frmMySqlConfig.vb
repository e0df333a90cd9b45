' Financeiro.NET.frmMySqlConfig: the MariaDB connection frmLogin logs in with (My.Settings: host,
' port, database, user, password). Shows it, tests it on a connection of its own and saves it for
' the next start and the next login.
Imports Modulos

Namespace Financeiro.NET

    ''' <summary>
    ''' All controls are created in the constructor, and the settings are read only at Load and
    ''' written only by Salvar.
    ''' </summary>
    Public Class frmMySqlConfig
        Inherits Form

        Friend txtHost As TextBox
        Friend txtPorta As TextBox
        Friend txtBanco As TextBox
        Friend txtUsuario As TextBox
        Friend txtSenha As TextBox
        Friend WithEvents btTestar As Button
        Friend WithEvents btSalvar As Button
        Friend WithEvents btFechar As Button

        Public Sub New()
            Me.Text = "Configurar Conexão"
            Me.FormBorderStyle = FormBorderStyle.FixedDialog
            Me.MaximizeBox = False
            Me.StartPosition = FormStartPosition.CenterParent
            Me.ClientSize = New Size(340, 230)

            ' Each AccessibleDescription also becomes the caption of its field's label in the loop
            ' below.
            txtHost = New TextBox With {.Name = "txtHost", .AccessibleDescription = "Servidor"}
            txtPorta = New TextBox With {.Name = "txtPorta", .AccessibleDescription = "Porta"}
            txtBanco = New TextBox With {.Name = "txtBanco", .AccessibleDescription = "Banco de dados"}
            txtUsuario = New TextBox With {.Name = "txtUsuario", .AccessibleDescription = "Usuário"}
            txtSenha = New TextBox With {.Name = "txtSenha", .AccessibleDescription = "Senha", .PasswordChar = "*"c}
            Dim campos() As TextBox = {txtHost, txtPorta, txtBanco, txtUsuario, txtSenha}
            ' Rows are 32 pixels apart, and each label sits 4 pixels below its box. Example: i = 2
            ' (Banco) puts the label at y 84 and the box at y 80.
            For i As Integer = 0 To campos.Length - 1
                Me.Controls.Add(New Label With {.Text = campos(i).AccessibleDescription & ":", .Location = New Point(16, 20 + i * 32), .AutoSize = True})
                campos(i).Location = New Point(120, 16 + i * 32)
                campos(i).Width = 204
                Me.Controls.Add(campos(i))
            Next
            ' The buttons at y 186 sit below the last row, whose box is at y 144.
            btTestar = New Button With {.Text = "Testar", .Location = New Point(60, 186), .Width = 84}
            btSalvar = New Button With {.Text = "Salvar", .Location = New Point(150, 186), .Width = 84}
            btFechar = New Button With {.Text = "Fechar", .Location = New Point(240, 186), .Width = 84}
            Me.Controls.AddRange(New Control() {btTestar, btSalvar, btFechar})
            ' Esc presses Fechar.
            Me.CancelButton = btFechar
        End Sub

        Private Sub frmMySqlConfig_Load(sender As Object, e As EventArgs) Handles MyBase.Load
            txtHost.Text = My.Settings.MySqlHost
            txtPorta.Text = My.Settings.MySqlPort
            txtBanco.Text = My.Settings.MySqlDatabase
            txtUsuario.Text = My.Settings.MySqlUser
            txtSenha.Text = My.Settings.MySqlPassword
        End Sub

        ''' <summary>Opens and closes a connection of its own with the values on screen; the program's connection stays as it is.</summary>
        Private Function TestarConexao(ByRef erro As String) As Boolean
            ' The password is left out of the required fields, so an empty password is tested as
            ' it is.
            Dim mensagem As String = TestarCampos(New Control() {txtHost, txtPorta, txtBanco, txtUsuario})
            If mensagem.Length > 0 Then
                erro = mensagem
                Return False
            End If
            ' The port only has to be numeric text, for example 3306.
            If Not IsNumeric(txtPorta.Text) Then
                erro = "A porta deve ser um número."
                Return False
            End If
            Try
                Dim cn As New ADODB.Connection
                ' Every value is trimmed except the password. The password is placed between
                ' braces, the connection-string quoting for values, and its spaces are kept.
                cn.ConnectionString = "Server=" & Trim(txtHost.Text) & ";Port=" & Trim(txtPorta.Text) & ";Database=" & Trim(txtBanco.Text) & ";Uid=" & Trim(txtUsuario.Text) & ";Pwd={" & txtSenha.Text & "};"
                ' cn is local, so a successful test opens and closes a connection without touching
                ' the program's own. A failure throws and is caught below.
                cn.Open()
                cn.Close()
                Return True
            Catch ex As Exception
                ' The provider's own message is what the user sees.
                erro = ex.Message
                Return False
            End Try
        End Function

        Private Sub btTestar_Click(sender As Object, e As EventArgs) Handles btTestar.Click
            Dim erro As String = ""
            If TestarConexao(erro) Then
                MsgBox("Conexão realizada com sucesso!", MsgBoxStyle.Information, "Configurar Conexão")
            Else
                MsgBox("Não foi possível conectar ao banco de dados:" & vbNewLine & vbNewLine & erro, MsgBoxStyle.Exclamation, "Configurar Conexão")
            End If
        End Sub

        ''' <summary>Saves the connection (My.Settings) once it answers; the next login uses it.</summary>
        Private Sub btSalvar_Click(sender As Object, e As EventArgs) Handles btSalvar.Click
            Dim erro As String = ""
            ' Nothing is saved unless the values on screen connect.
            If Not TestarConexao(erro) Then
                MsgBox("A configuração não foi salva. Não foi possível conectar ao banco de dados:" & vbNewLine & vbNewLine & erro, MsgBoxStyle.Exclamation, "Configurar Conexão")
                Exit Sub
            End If
            ' The values are trimmed exactly as the test trimmed them, so what gets saved is what
            ' connected.
            My.Settings.MySqlHost = Trim(txtHost.Text)
            My.Settings.MySqlPort = Trim(txtPorta.Text)
            My.Settings.MySqlDatabase = Trim(txtBanco.Text)
            My.Settings.MySqlUser = Trim(txtUsuario.Text)
            My.Settings.MySqlPassword = txtSenha.Text
            ' Save persists the settings, so the next start and the next login read them.
            My.Settings.Save()
            ' The log records only that the settings changed, not the values.
            GravaRastreamento("Configuracao da conexao alterada.")
            MsgBox("Configuração salva. Ela será usada no próximo login.", MsgBoxStyle.Information, "Configurar Conexão")
            ' The form closes after saving, and the running connection stays as it is until the
            ' next login.
            Me.Close()
        End Sub

        Private Sub btFechar_Click(sender As Object, e As EventArgs) Handles btFechar.Click
            Me.Close()
        End Sub
    End Class

End Namespace
