' Financeiro.NET.frmMySqlBackUp: writes a dump of the program's databases (the connection's own,
' contábil, plano de contas, almoxarifado, selteza, parametros) to a file the user chooses, through
' MariaDB's mariadb-dump with the connection the program is logged in with. Shows the result or the
' tool's error. frmMySqlRestore loads such a file back.
Imports System.IO
Imports Modulos

Namespace Financeiro.NET

    Public Class frmMySqlBackUp
        Inherits Form

        Friend txtArquivo As TextBox
        Friend WithEvents btProcurar As Button
        Friend WithEvents btBackup As Button
        Friend WithEvents btFechar As Button
        Friend txtResultado As TextBox

        Public Sub New()
            Me.Text = "Criar Backup"
            Me.FormBorderStyle = FormBorderStyle.FixedDialog
            Me.MaximizeBox = False
            Me.StartPosition = FormStartPosition.CenterParent
            Me.ClientSize = New Size(480, 250)

            Dim lblArquivo As New Label With {.Text = "Arquivo:", .Location = New Point(16, 20), .AutoSize = True}
            txtArquivo = New TextBox With {.Name = "txtArquivo", .AccessibleDescription = "Arquivo", .Location = New Point(80, 16), .Width = 300}
            btProcurar = New Button With {.Text = "...", .Location = New Point(388, 15), .Width = 76}
            txtResultado = New TextBox With {.Name = "txtResultado", .Multiline = True, .ReadOnly = True, .ScrollBars = ScrollBars.Vertical, .Location = New Point(16, 52), .Size = New Size(448, 150)}
            btBackup = New Button With {.Text = "Criar Backup", .Location = New Point(280, 212), .Width = 100}
            btFechar = New Button With {.Text = "Fechar", .Location = New Point(388, 212), .Width = 76}
            Me.Controls.AddRange(New Control() {lblArquivo, txtArquivo, btProcurar, txtResultado, btBackup, btFechar})
            Me.CancelButton = btFechar
        End Sub

        Private Sub frmMySqlBackUp_Load(sender As Object, e As EventArgs) Handles MyBase.Load
            txtArquivo.Text = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.Personal), "backup_financeiro_" & Format(Now, "yyyyMMdd_HHmm") & ".sql")
        End Sub

        Private Sub btProcurar_Click(sender As Object, e As EventArgs) Handles btProcurar.Click
            Using dlg As New SaveFileDialog With {.Filter = "Backup (*.sql)|*.sql|Todos os arquivos (*.*)|*.*", .FileName = txtArquivo.Text}
                If dlg.ShowDialog(Me) = DialogResult.OK Then txtArquivo.Text = dlg.FileName
            End Using
        End Sub

        ''' <summary>The databases the program reads and writes, each once.</summary>
        Friend Shared Function BancosDoPrograma() As String()
            Return New String() {mySqlDataBase, strBD_Contab, strBD_PlanoContas, strBD_Almox, "selteza", "parametros"}.Where(Function(b) b <> "").Distinct().ToArray()
        End Function

        ''' <summary>
        ''' Runs a MariaDB client tool against the connection in use (password through MYSQL_PWD, not
        ''' on the command line); entrada, when given, is the file fed to its input. Returns the exit
        ''' code and leaves the tool's error output in erro.
        ''' </summary>
        Friend Shared Function ExecutarFerramenta(programa As String, argumentos As String, entrada As String, ByRef erro As String) As Integer
            Dim info As New ProcessStartInfo(programa, "--protocol=TCP --host=" & mySqlHostName & " --port=" & mySqlPort & " --user=" & mySqlUserName & " " & argumentos) With {
                .UseShellExecute = False, .CreateNoWindow = True, .RedirectStandardError = True, .RedirectStandardInput = entrada <> ""}
            info.EnvironmentVariables("MYSQL_PWD") = mySqlPassWord
            Try
                Using processo As Process = Process.Start(info)
                    Dim leitura = processo.StandardError.ReadToEndAsync()
                    If entrada <> "" Then
                        Using arquivo As FileStream = File.OpenRead(entrada)
                            Try
                                arquivo.CopyTo(processo.StandardInput.BaseStream)
                                processo.StandardInput.Close()
                            Catch ex As IOException
                                ' The tool stopped reading (an error); its own message says why.
                            End Try
                        End Using
                    End If
                    processo.WaitForExit()
                    erro = Trim(leitura.Result)
                    Return processo.ExitCode
                End Using
            Catch ex As Exception
                erro = programa & ": " & ex.Message
                Return -1
            End Try
        End Function

        Private Sub btBackup_Click(sender As Object, e As EventArgs) Handles btBackup.Click
            Dim arquivo As String = Trim(txtArquivo.Text)
            If arquivo = "" Then
                MsgBox("Informe o arquivo do backup.", MsgBoxStyle.Exclamation, "Criar Backup")
                Exit Sub
            End If
            Dim erro As String = ""
            Me.Cursor = Cursors.WaitCursor
            Dim codigo As Integer = ExecutarFerramenta("mariadb-dump", "--single-transaction --routines --result-file=""" & arquivo & """ --databases " & String.Join(" ", BancosDoPrograma()), "", erro)
            Me.Cursor = Cursors.Default
            If codigo = 0 Then
                GravaRastreamento("Backup criado: " & Path.GetFileName(arquivo))
                txtResultado.Text = "Backup criado em " & arquivo & " (" & New FileInfo(arquivo).Length & " bytes)." & vbNewLine & "Bancos: " & String.Join(", ", BancosDoPrograma())
                MsgBox("Backup criado com sucesso!", MsgBoxStyle.Information, "Criar Backup")
            Else
                txtResultado.Text = erro
                MsgBox("Não foi possível criar o backup:" & vbNewLine & vbNewLine & erro, MsgBoxStyle.Exclamation, "Criar Backup")
            End If
        End Sub

        Private Sub btFechar_Click(sender As Object, e As EventArgs) Handles btFechar.Click
            Me.Close()
        End Sub
    End Class

End Namespace
