' AutoUpdate.frmAtualizacaoAutomatica: copies the files of the published version (update.dat) into
' the program's folder and restarts the program.
Imports System.IO

Namespace AutoUpdate

    Public Class frmAtualizacaoAutomatica
        Inherits Form

        Private lblStatus As Label

        Public Sub New()
            lblStatus = New Label With {.Dock = DockStyle.Fill, .TextAlign = ContentAlignment.MiddleCenter, .Text = "Atualizando o sistema..."}
            Me.Controls.Add(lblStatus)
            Me.Text = "Atualização Automática"
            Me.FormBorderStyle = FormBorderStyle.FixedDialog
            Me.StartPosition = FormStartPosition.CenterParent
            Me.ClientSize = New Size(360, 90)
        End Sub

        ''' <summary>
        ''' Each non-blank, trimmed line of update.dat names a file in the published folder. It is
        ''' copied into the program's folder under its file name only, so "bin\a.dll" is read from
        ''' the published bin folder but written as a.dll.
        ''' </summary>
        Public Sub ExecutarAtualizacao()
            Try
                Dim pasta As String = PastaAtualizacao()
                Dim destino As String = AppDomain.CurrentDomain.BaseDirectory
                For Each nome As String In File.ReadAllLines(Path.Combine(pasta, "update.dat"))
                    nome = Trim(nome)
                    If nome = "" Then Continue For
                    lblStatus.Text = "Copiando " & nome & "..."
                    ' The loop runs on the calling thread, so the label is repainted by hand
                    ' before each copy.
                    lblStatus.Refresh()
                    Dim alvo As String = Path.Combine(destino, Path.GetFileName(nome))
                    ' A new file replaces the old one, so a running program keeps reading its own copy.
                    If File.Exists(alvo) Then File.Delete(alvo)
                    File.Copy(Path.Combine(pasta, nome), alvo)
                Next
                ' Restart happens only after every listed file is copied. The first failure stops
                ' the loop at that file, closes the window and shows the error.
                Application.Restart()
            Catch ex As Exception
                Me.Close()
                MsgBox("Não foi possível atualizar o sistema: " & ex.Message, MsgBoxStyle.Exclamation, "Atualização Automática")
            End Try
        End Sub
    End Class

End Namespace
