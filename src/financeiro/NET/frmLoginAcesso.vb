' Financeiro.NET.frmLoginAcesso: the supervisor check that a restricted action asks for
' (frmContasPagar.BttExcluir_Click). It sets modLocal.bAcessoRestrito to True only when the login
' and password given belong to an active user of selteza.usuarios whose menu profile is the
' administrator profile (configuracoes id_permissao_usuario_ADM, read into modLocal.IdADM);
' the caller reads the flag once this modal dialog has closed.
Imports Modulos

Namespace Financeiro.NET

    Public Class frmLoginAcesso
        Inherits Form

        Friend WithEvents txtUsuario As TextBox
        Friend WithEvents txtSenha As TextBox
        Friend WithEvents btOK As Button
        Friend WithEvents btCancelar As Button

        ''' <summary>
        ''' With no minimize or maximize box, the dialog can only be answered or closed.
        ''' </summary>
        Public Sub New()
            Me.Text = "Acesso Restrito"
            Me.FormBorderStyle = FormBorderStyle.FixedDialog
            Me.MaximizeBox = False
            Me.MinimizeBox = False
            Me.StartPosition = FormStartPosition.CenterScreen
            Me.ClientSize = New Size(340, 140)

            Dim lblAviso As New Label With {.Text = "Informe usuário e senha do supervisor:", .Location = New Point(16, 10), .AutoSize = True}
            Dim lblUsuario As New Label With {.Text = "Usuário:", .Location = New Point(16, 40), .AutoSize = True}
            txtUsuario = New TextBox With {.Name = "txtUsuario", .AccessibleDescription = "Usuário", .Location = New Point(100, 36), .Width = 220}
            Dim lblSenha As New Label With {.Text = "Senha:", .Location = New Point(16, 74), .AutoSize = True}
            txtSenha = New TextBox With {.Name = "txtSenha", .AccessibleDescription = "Senha", .Location = New Point(100, 70), .Width = 220, .PasswordChar = "*"c}
            btOK = New Button With {.Text = "OK", .Location = New Point(144, 104), .Width = 84}
            btCancelar = New Button With {.Text = "Cancelar", .Location = New Point(236, 104), .Width = 84}
            Me.Controls.AddRange(New Control() {lblAviso, lblUsuario, txtUsuario, lblSenha, txtSenha, btOK, btCancelar})
            ' Enter runs btOK_Click, and Esc runs btCancelar_Click.
            Me.AcceptButton = btOK
            Me.CancelButton = btCancelar
        End Sub

        Private Sub frmLoginAcesso_Load(sender As Object, e As EventArgs) Handles MyBase.Load
            ' A grant lasts for one check only.
            bAcessoRestrito = False
            txtSenha.Text = ""
        End Sub

        Private Sub btOK_Click(sender As Object, e As EventArgs) Handles btOK.Click
            Dim mensagem As String = TestarCampos(New Control() {txtUsuario, txtSenha})
            ' With a field missing, the dialog stays open and the flag stays False from Load, so
            ' the check can be tried again.
            If mensagem.Length > 0 Then
                MsgBox(mensagem, MsgBoxStyle.Exclamation, "Informação requerida")
                Exit Sub
            End If

            ' Resetting the flag before the query means a failed query, an unknown or inactive
            ' login and a wrong password all end with False.
            bAcessoRestrito = False
            Dim rs As New ADODB.Recordset
            If ConsultarParametros("SELECT `senha`, `perfil_menus` FROM `selteza`.`usuarios` WHERE `login` = ? AND `ativo` = 'S'", rs, Trim(txtUsuario.Text)) Then
                If rs.RecordCount > 0 Then
                    ' An active user with the right password but another profile still gets False;
                    ' only a profile equal to IdADM grants access. If several active rows share
                    ' the login, only the first is compared.
                    bAcessoRestrito = rs.Fields("senha").Value.ToString = txtSenha.Text AndAlso CInt(rs.Fields("perfil_menus").Value) = IdADM
                End If
                rs.Close()
            End If
            ' The dialog closes after one attempt whatever the result, so a refused check has to
            ' be asked for again by the caller's action.
            Me.Close()
        End Sub

        Private Sub btCancelar_Click(sender As Object, e As EventArgs) Handles btCancelar.Click
            ' Cancelling counts as a refusal: the caller reads False.
            bAcessoRestrito = False
            Me.Close()
        End Sub
    End Class

End Namespace
