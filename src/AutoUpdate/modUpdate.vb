' AutoUpdate.modUpdate: the update check. Updates are published in a folder (setting
' PastaAtualizacao; relative paths start at the program's folder) holding version.dat (the newest
' version) and update.dat (the files of that version, one per line). The check runs on its own
' thread and leaves its answer in strAtualizacaoDisponivel: "S" newer version, "N" none, "E" error.
Imports System.IO

Namespace AutoUpdate

    Public Module modUpdate

        Public strAtualizacaoDisponivel As String = ""
        Public bolVerificacaoInicial As Boolean
        Public strMensagemErro As String = ""
        Public threadAutoUpdate As Threading.Thread

        ''' <summary>The folder the updates are published in.</summary>
        Public Function PastaAtualizacao() As String
            Dim pasta As String = My.Settings.PastaAtualizacao
            If pasta = "" Then pasta = "atualizacao"
            Return Path.Combine(AppDomain.CurrentDomain.BaseDirectory, pasta)
        End Function

        ''' <summary>Starts the check on its own thread; the caller polls strAtualizacaoDisponivel.</summary>
        Public Sub IniciaVerificacao(p As String, tipo As TipoUpdate)
            strMensagemErro = ""
            threadAutoUpdate = New Threading.Thread(AddressOf Verificar) With {.IsBackground = True}
            threadAutoUpdate.Start()
        End Sub

        Private Sub Verificar()
            Try
                Dim arquivoVersao As String = Path.Combine(PastaAtualizacao(), "version.dat")
                If Not File.Exists(arquivoVersao) Then
                    strAtualizacaoDisponivel = "N"
                    Exit Sub
                End If
                Dim publicada As New Version(Trim(File.ReadAllText(arquivoVersao)))
                Dim atual As New Version(Application.ProductVersion)
                strAtualizacaoDisponivel = If(publicada > atual, "S", "N")
            Catch ex As Exception
                strMensagemErro = ex.Message
                strAtualizacaoDisponivel = "E"
            End Try
        End Sub

        ''' <summary>
        ''' Publishes the running version: writes the files named in arquivos (update.dat: the
        ''' program's files; version.dat: its version) into the update folder, or into pasta.
        ''' </summary>
        Public Sub MontaUpdateDat(arquivos As String, pasta As String)
            Try
                If pasta = "" Then pasta = PastaAtualizacao()
                Directory.CreateDirectory(pasta)
                Dim origem As String = AppDomain.CurrentDomain.BaseDirectory
                For Each nome As String In Split(arquivos, ";")
                    Select Case LCase(Trim(nome))
                        Case "version.dat"
                            File.WriteAllText(Path.Combine(pasta, "version.dat"), Application.ProductVersion)
                        Case "update.dat"
                            Dim lista As New List(Of String)
                            For Each arquivo As String In Directory.GetFiles(origem)
                                If Not arquivo.EndsWith(".log") Then
                                    lista.Add(Path.GetFileName(arquivo))
                                    File.Copy(arquivo, Path.Combine(pasta, Path.GetFileName(arquivo)), True)
                                End If
                            Next
                            File.WriteAllLines(Path.Combine(pasta, "update.dat"), lista)
                    End Select
                Next
                MsgBox("Atualização publicada em " & pasta, MsgBoxStyle.Information, "Atualização Automática")
            Catch ex As Exception
                MsgBox("Não foi possível publicar a atualização: " & ex.Message, MsgBoxStyle.Exclamation, "Atualização Automática")
            End Try
        End Sub

    End Module

End Namespace
