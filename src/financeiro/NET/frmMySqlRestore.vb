' Financeiro.NET.frmMySqlRestore: loads a backup written by frmMySqlBackUp back into the server,
' through MariaDB's mariadb client with the connection the program is logged in with. Shows the
' result or the tool's error.
Imports System.IO
Imports Modulos

Namespace Financeiro.NET

    Public Class frmMySqlRestore
        Inherits Form

        Friend txtArquivo As TextBox
        Friend WithEvents btProcurar As Button
        Friend WithEvents btRestaurar As Button
        Friend WithEvents btFechar As Button
        Friend txtResultado As TextBox

        Public Sub New()
            Me.Text = "Restaurar Backup"
            Me.FormBorderStyle = FormBorderStyle.FixedDialog
            Me.MaximizeBox = False
            Me.StartPosition = FormStartPosition.CenterParent
            Me.ClientSize = New Size(480, 250)

            Dim lblArquivo As New Label With {.Text = "Arquivo:", .Location = New Point(16, 20), .AutoSize = True}
            txtArquivo = New TextBox With {.Name = "txtArquivo", .AccessibleDescription = "Arquivo", .Location = New Point(80, 16), .Width = 300}
            btProcurar = New Button With {.Text = "...", .Location = New Point(388, 15), .Width = 76}
            txtResultado = New TextBox With {.Name = "txtResultado", .Multiline = True, .ReadOnly = True, .ScrollBars = ScrollBars.Vertical, .Location = New Point(16, 52), .Size = New Size(448, 150)}
            btRestaurar = New Button With {.Text = "Restaurar", .Location = New Point(280, 212), .Width = 100}
            btFechar = New Button With {.Text = "Fechar", .Location = New Point(388, 212), .Width = 76}
            Me.Controls.AddRange(New Control() {lblArquivo, txtArquivo, btProcurar, txtResultado, btRestaurar, btFechar})
            Me.CancelButton = btFechar
        End Sub

        Private Sub btProcurar_Click(sender As Object, e As EventArgs) Handles btProcurar.Click
            ' Unlike the backup dialog, no file name is suggested here.
            Using dlg As New OpenFileDialog With {.Filter = "Backup (*.sql)|*.sql|Todos os arquivos (*.*)|*.*"}
                If dlg.ShowDialog(Me) = DialogResult.OK Then txtArquivo.Text = dlg.FileName
            End Using
        End Sub

        Private Sub btRestaurar_Click(sender As Object, e As EventArgs) Handles btRestaurar.Click
            Dim arquivo As String = Trim(txtArquivo.Text)
            ' An empty field also fails File.Exists, so it gets the same message.
            If Not File.Exists(arquivo) Then
                MsgBox("Arquivo de backup não encontrado.", MsgBoxStyle.Exclamation, "Restaurar Backup")
                Exit Sub
            End If
            ' Only an explicit Yes goes on to the restore.
            If MsgBox("Os dados atuais serão substituídos pelos do backup." & vbNewLine & vbNewLine & "Deseja continuar?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Restaurar Backup") <> MsgBoxResult.Yes Then Exit Sub

            Dim erro As String = ""
            ' The tool runs on the UI thread, and the call returns only after it exits, so the
            ' wait cursor stays on until then.
            Me.Cursor = Cursors.WaitCursor
            ' ExecutarFerramenta reuses the logged-in host, port and user, and passes the password
            ' through MYSQL_PWD. It adds no arguments and streams the file into the client's
            ' standard input. A dump made with --databases names its own databases, so none is
            ' given here.
            Dim codigo As Integer = frmMySqlBackUp.ExecutarFerramenta("mariadb", "", arquivo, erro)
            Me.Cursor = Cursors.Default
            ' Zero is the tool's success code. -1 means the tool could not be started, and erro
            ' then holds the reason.
            If codigo = 0 Then
                ' Only the file name is logged, not its folder.
                GravaRastreamento("Backup restaurado: " & Path.GetFileName(arquivo))
                txtResultado.Text = "Backup restaurado de " & arquivo & "."
                MsgBox("Backup restaurado com sucesso!", MsgBoxStyle.Information, "Restaurar Backup")
            Else
                ' The tool's error output is kept in the result box after the message is closed.
                txtResultado.Text = erro
                MsgBox("Não foi possível restaurar o backup:" & vbNewLine & vbNewLine & erro, MsgBoxStyle.Exclamation, "Restaurar Backup")
            End If
        End Sub

        Private Sub btFechar_Click(sender As Object, e As EventArgs) Handles btFechar.Click
            Me.Close()
        End Sub
    End Class

End Namespace
