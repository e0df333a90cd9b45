' Imports budget lines from a spreadsheet into the orcamento table. The user picks a workbook, and
' ProcessarArquivoExcel reads the chosen sheet row by row, checks columns B to J, then updates the
' row with the same IdOrc or inserts a new one. All writes share one MySQL transaction opened
' before the loop. It is committed when no row failed and rolled back at the first failing row or
' on any exception. The process button is enabled only after a file is chosen, and never for users
' whose menu profile equals modLocal.IdConsulta.
Imports ADODB
Imports GemBox.Spreadsheet
Imports Modulos
Imports Modulos.classPrincipal

Namespace Financeiro.NET
Public Class frmImportarOrcamento

    Private Sub ProcessarArquivoExcel()

        'valida campos obrigatórios
        Dim camposObrig() As Control = {txtCaminhoPlanilha}

        ' A non-empty message means a required field is blank, and the routine stops before the
        ' workbook is opened or a transaction begins.
        Dim msg = TestarCampos(camposObrig)

        If msg.Length > 0 Then

            MsgBox(msg, vbExclamation + vbOKOnly, "Informação requerida")
            Exit Sub

        End If

        ' When no sheet name is typed, the sheet named PREVISÃO is read.
        If txtAbaLancto.Text.Length < 1 Then txtAbaLancto.Text = "PREVISÃO"

        Dim strSql As String = ""
        Dim rs As New ADODB.Recordset

        ' Counts failed checks. It is never reset between rows, and any nonzero value ends the
        ' import at that row.
        Dim erros As Double = 0

        Dim novaLinha As New ListViewItem
        Dim excelFile As New ExcelFile

        'dados do excel
        Dim idOrc = ""
        Dim cc = ""
        Dim descricaoCC = ""
        Dim forn = ""
        Dim descricaoFornecedor = ""
        Dim dta = ""
        Dim historico = ""
        Dim valor = ""
        Dim tipo = ""

        ' A trailing "x" in any case selects the xlsx reader. Every other path is read as xls.
        If LCase(Microsoft.VisualBasic.Right(txtCaminhoPlanilha.Text, 1)) = "x" Then

            excelFile.LoadXlsx(txtCaminhoPlanilha.Text, XlsxOptions.None)

        Else

            excelFile.LoadXls(txtCaminhoPlanilha.Text)

        End If

        ' The transaction is opened only after the workbook loaded, so each later exit path issues
        ' a ROLLBACK or a COMMIT to close it.
        classMySQL.Executar("START TRANSACTION", True, True, 0)

        Try

            'carregar progressbar
            pgb.Value = 0
            ' The loop runs Rows.Count - 1 times, so the bar stops one short of Maximum: with 10
            ' rows it visits rows 2 to 10 and ends at 9.
            pgb.Maximum = excelFile.Worksheets(txtAbaLancto.Text).Rows.Count
            pgb.Minimum = 0

            ' Row 1 is skipped as a header, and cells are addressed in A1 style, so i is the
            ' sheet's row number.
            For i As Integer = 2 To excelFile.Worksheets(txtAbaLancto.Text).Rows.Count

                ' Rows with an empty column B are skipped but still advance the progress bar, so
                ' the totals label counts them too.
                If excelFile.Worksheets(txtAbaLancto.Text).Cells("B" & i).Value IsNot Nothing Then

                    Try

                        idOrc = excelFile.Worksheets(txtAbaLancto.Text).Cells("B" & i).Value
                        cc = excelFile.Worksheets(txtAbaLancto.Text).Cells("C" & i).Value
                        descricaoCC = excelFile.Worksheets(txtAbaLancto.Text).Cells("D" & i).Value
                        dta = excelFile.Worksheets(txtAbaLancto.Text).Cells("E" & i).Value
                        historico = excelFile.Worksheets(txtAbaLancto.Text).Cells("F" & i).Value
                        forn = excelFile.Worksheets(txtAbaLancto.Text).Cells("G" & i).Value
                        descricaoFornecedor = excelFile.Worksheets(txtAbaLancto.Text).Cells("H" & i).Value
                        valor = excelFile.Worksheets(txtAbaLancto.Text).Cells("I" & i).Value
                        tipo = UCase(excelFile.Worksheets(txtAbaLancto.Text).Cells("J" & i).Value)

                        ' Some bad values count twice: an empty date fails both the blank check
                        ' and IsDate, and a blank type fails both the blank check and the
                        ' ENTRADA/SAIDA check.
                        If IsNumeric(idOrc) = False Then
                            erros = erros + 1
                        End If
                        If Trim(cc) = "" Then
                            erros = erros + 1
                        End If

                        If Trim(descricaoCC) = "" Then
                            erros = erros + 1
                        End If

                        If Trim(dta) = "" Then
                            erros = erros + 1
                        End If
                        If IsDate(dta) = False Then
                            erros = erros + 1

                        End If
                        If Trim(historico) = "" Then
                            erros = erros + 1
                        End If
                        If Trim(forn) = "" Then
                            erros = erros + 1
                        End If

                        If Trim(descricaoFornecedor) = "" Then
                            erros = erros + 1
                        End If

                        If Trim(tipo) = "" Then
                            erros = erros + 1
                        End If

                        If Trim(tipo) <> "ENTRADA" And Trim(tipo) <> "SAIDA" Then
                            erros = erros + 1
                        End If

                        If IsNumeric(valor) = False Then
                            erros = erros + 1
                        Else
                            ' Zero, negative amounts and anything below one cent, such as 0.005,
                            ' are rejected.
                            If CDbl(valor) < 0.01 Then
                                erros = erros + 1
                            End If

                        End If

                    Catch ex As Exception
                        ' Any exception while reading or checking the row, such as a cell value
                        ' that cannot be converted, adds one error.
                        erros = erros + 1

                    End Try

                    If erros = 0 Then

                        ' The lookup decides between UPDATE and INSERT: a matching IdOrc means the
                        ' existing row is overwritten.
                        strSql = "SELECT " &
                                "* " &
                                "FROM " &
                                "Orcamento " &
                                "WHERE " &
                                "IdOrc = " & idOrc

                        If classMySQL.Consultar(strSql, rs, True, True) Then

                            If rs.RecordCount > 0 Then

                                ' Data is built from the parsed date's year, month and day joined
                                ' by hyphens, without zero padding. Text fields are trimmed and
                                ' escaped, and Valor is formatted by SetDoubleMySql.
                                strSql = "UPDATE orcamento " &
                                "set " &
                                " CentroCusto = '" & EscaparSql(Trim(cc)) & "', " &
                                " DescricaoCC = '" & EscaparSql(Trim(descricaoCC)) & "', " &
                                " Data = '" & CDate(dta).Year & "-" & CDate(dta).Month & "-" & CDate(dta).Day & "', " &
                                " Descricao = '" & EscaparSql(Trim(historico)) & "', " &
                                " Fornecedor = '" & EscaparSql(Trim(forn)) & "', " &
                                " DescricaoForn = '" & EscaparSql(Trim(descricaoFornecedor)) & "', " &
                                " Valor = '" & classPrincipal.SetDoubleMySql(CDbl(valor)) & "', "

                                If tipo = "SAIDA" Then
                                    strSql &= " Tipo = 'S', "
                                End If

                                If tipo = "ENTRADA" Then
                                    strSql &= " Tipo = 'E', "
                                End If

                                ' Each update also overwrites DataInclusao with the server's
                                ' current time and IdUsuario with the user running the import.
                                strSql &= " DataInclusao = Now(), "

                                strSql &= " IdUsuario = " & usuario.id & " "

                                strSql &= " Where " &
                                          "IdOrc = '" & EscaparSql(idOrc) & "'"

                                classMySQL.Executar(strSql, True, True, 0)

                            Else

                                ' Uses MySQL's INSERT ... SET form with the same columns as the
                                ' update. IdOrc is not among them.
                                strSql = "INSERT orcamento " &
                                "set " &
                                " CentroCusto = '" & EscaparSql(Trim(cc)) & "', " &
                                " DescricaoCC = '" & EscaparSql(Trim(descricaoCC)) & "', " &
                                " Data = '" & CDate(dta).Year & "-" & CDate(dta).Month & "-" & CDate(dta).Day & "', " &
                                " Descricao = '" & EscaparSql(Trim(historico)) & "', " &
                                " Fornecedor = '" & EscaparSql(Trim(forn)) & "', " &
                                " DescricaoForn = '" & EscaparSql(Trim(descricaoFornecedor)) & "', " &
                                " Valor = '" & classPrincipal.SetDoubleMySql(CDbl(valor)) & "', "

                                If tipo = "SAIDA" Then
                                    strSql &= " Tipo = 'S', "
                                End If

                                If tipo = "ENTRADA" Then
                                    strSql &= " Tipo = 'E', "
                                End If

                                strSql &= " DataInclusao = Now(), "

                                strSql &= " IdUsuario = " & usuario.id & " "

                                classMySQL.Executar(strSql, True, True, 0)
                            End If

                        End If

                        rs.Close()

                    End If

                    ' Stops at the first row with errors. The totals label shows how many rows the
                    ' bar had passed before it, since this row was not yet counted.
                    If erros > 0 Then

                        MsgBox("Este arquivo contém erros. Favor verificar.", vbCritical, "Atenção")
                        lblTotalRegistros.Text = pgb.Value
                        lblTotalErros.Text = erros
                        classMySQL.Executar("ROLLBACK", True, True, 0)
                        Exit Sub

                    End If

                End If

                pgb.Value += 1

            Next

            If erros > 0 Then

                MsgBox("Este arquivo contém erros. Favor verificar.", vbCritical, "Atenção")
                classMySQL.Executar("ROLLBACK", True, True, 0)
                Exit Sub
            Else

                ' The totals show the rows walked, blank ones included, and the error count, which
                ' is zero here.
                MsgBox("Importação concluída com sucesso.", vbInformation)
                classMySQL.Executar("COMMIT", True, True, 0)
                lblTotalRegistros.Text = pgb.Value
                lblTotalErros.Text = erros

            End If


        Catch ex As Exception

            ' Catches failures such as a sheet name missing from the workbook. The message is
            ' logged with the file path and the transaction is rolled back.
            MsgBox("Ocorreram erros na importação." & vbNewLine & vbNewLine & "Mensagem: " & ex.Message, vbExclamation, "Atenção")
            classPrincipal.GravaErro(ex.Message, txtCaminhoPlanilha.Text)
            classMySQL.Executar("ROLLBACK", True, True, 0)

        End Try

    End Sub

    ''' <summary>
    ''' Prepares text for a single-quoted MySQL literal by doubling backslashes first and then
    ''' single quotes, so d'agua becomes d''agua and a\b becomes a\\b.
    ''' </summary>
    Private Function EscaparSql(ByVal texto As String) As String
        Return Replace(Replace(texto, "\", "\\"), "'", "''")
    End Function

    Private Sub btLocalizar_Click(sender As Object, e As EventArgs) Handles btLocalizar.Click
        ' The dialog result is not checked. The path box takes ofd.FileName either way.
        ofd.ShowDialog(Me)
        txtCaminhoPlanilha.Text = ofd.FileName
        ' Processing is enabled only when a path is present and the user's menu profile is not the
        ' read-only IdConsulta value.
        If txtCaminhoPlanilha.Text <> "" AndAlso classPrincipal.usuario.perfil_menus <> modLocal.IdConsulta Then btProcessar.Enabled = True
    End Sub

    Private Sub btProcessar_Click(sender As Object, e As EventArgs) Handles btProcessar.Click
        ProcessarArquivoExcel()
    End Sub

    Private Sub btFechar_Click(sender As Object, e As EventArgs) Handles btFechar.Click
        Me.Close()

    End Sub

    Private Sub frmImportarOrcamento_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Keeps the process button disabled from the start for IdConsulta profiles, matching the
        ' check made when a file is picked.
        If classPrincipal.usuario.perfil_menus = modLocal.IdConsulta Then btProcessar.Enabled = False
    End Sub


End Class
End Namespace
