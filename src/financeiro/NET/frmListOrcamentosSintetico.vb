' Builds a per-cost-center budget forecast listing for a date range, either as a Crystal Reports
' printout or as an .xlsx spreadsheet. ImprimirRelatorio and Exportar run the same grouped query
' over Orcamento. Each then clears the current user's rows in rel_orcamento_sintetico, inserts one
' row per cost center, and reads that staging table back as its data source. The cost-center
' filter is optional: the checkbox enables its group box, and the code is resolved against
' centro_custo by pressing Enter or through a search dialog that is handed the name of
' LocalizarCentroCusto. Text placed into SQL strings passes through EscaparSql.
Imports GemBox.Spreadsheet
Imports System.IO
Imports CrystalDecisions.CrystalReports.Engine
Imports Modulos

Namespace Financeiro.NET
Public Class frmListOrcamentosSintetico
    Private Sub btFechar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btFechar.Click
        Me.Close()
    End Sub

    Private Sub btImprimir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btImprimir.Click
        ImprimirRelatorio()
    End Sub
    ''' <summary>
    ''' Shows a wait form and fills the per-user staging table from the budget query. It then loads
    ''' the .rpt from the application folder with the staging rows as its data source and opens it
    ''' in frmRelatorio. The wait form is closed on the early return and at the end.
    ''' </summary>
    Private Sub ImprimirRelatorio()

        Dim fAguarde As New frmAguarde("Aguarde! Imprimindo...")
        fAguarde.Show(Me)

        ' The path is relative and is prefixed with the application directory both when checking
        ' for the file and when loading it.
        Dim rel As String = "\Rel\relOrcamentoSintetico.rpt"
        Dim rptDocument As ReportDocument = New ReportDocument

        Dim strSQL As String = ""
        Dim rs As New ADODB.Recordset
        Dim rs2 As New ADODB.Recordset

        Dim paginaFolha As String = "Página"
        Dim tituloRel As String = ""

        ' sum(valor) grouped by CentroCusto yields one row per cost center, with DescricaoCC taken
        ' from within each group.
        strSQL = " Select CentroCusto, DescricaoCC, sum(valor) as ValorPrev From Orcamento "
        ' Both dates are written as yyyy-MM-dd literals, and BETWEEN includes both ends of the
        ' period.
        strSQL += " WHERE Orcamento.Data BetWeen '" & Format(dtpInicial.Value, "yyyy-MM-dd") & "' And '" & Format(dtpFinal.Value, "yyyy-MM-dd") & "' "

        ' The cost-center condition is added only while the checkbox is ticked; the code is used
        ' as it stands in the text box, escaped.
        If chkCentroCusto.Checked = True Then
            strSQL = strSQL & " and orcamento.CentroCusto ='" & EscaparSql(txtCodCentroCusto.Text) & "'"
        End If

        ' The same radio button picks both the tipo filter ('E' when checked, 'S' otherwise) and
        ' the title, so the report heading always matches the data selected.
        If RbtEntrada.Checked Then
            tituloRel = "Listagem de Previsão Entrada - Centro de Custo"
            strSQL += " and orcamento.tipo = 'E'"
        Else
            tituloRel = "Listagem de Previsão Saida - Centro de Custo"
            strSQL += " and orcamento.tipo = 'S'"
        End If

        strSQL += " GROUP BY CentroCusto"

        strSQL += " ORDER BY Data"

        ' The staging table is cleared only when the query returned rows; an empty result shows a
        ' message and returns before anything is deleted.
        If classMySQL.Consultar(strSQL, rs) = True Then

            If rs.RecordCount > 0 Then
                ' Staging rows are keyed by the logged-in user's id, so each run only replaces
                ' that user's previous rows.
                strSQL = "delete from rel_orcamento_sintetico where idusuario = " & classPrincipal.usuario.id
                classMySQL.Executar(strSQL)

                ' The progress bar range equals the record count and advances once per inserted
                ' row.
                pgb.Minimum = 0
                pgb.Maximum = rs.RecordCount
                pgb.Value = 0

                ' MySQL INSERT ... SET form; strSQL accumulates the column assignments for one
                ' row, so the prefix has to be rebuilt before every insert.
                strSQL = " Insert into rel_orcamento_sintetico SET "

                While rs.EOF = False
                    strSQL += "CodCentroCusto = '" & EscaparSql(rs("CentroCusto").Value.ToString()) & "', "
                    strSQL += "DescCentroCusto = '" & EscaparSql(rs("DescricaoCC").Value.ToString()) & "', "
                    ' CDbl converts the summed value, and SetDoubleMySql supplies its text for the
                    ' SQL statement.
                    strSQL += "ValorOrcamento = " & classPrincipal.SetDoubleMySql(CDbl(rs("ValorPrev").Value)) & ", "
                    strSQL += "DataInclusao = Now(), IdUsuario = " & classPrincipal.usuario.id
                    classMySQL.Executar(strSQL)

                    pgb.Value += 1
                    rs.MoveNext()

                    ' The prefix is reset only when another row follows; after the last row,
                    ' strSQL keeps the final statement until it is reassigned below.
                    If rs.EOF = False Then
                        strSQL = " Insert into rel_orcamento_sintetico SET "
                    End If
                End While
            Else
                MsgBox("Sem registros para imprimir.", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "Atenção")
                fAguarde.Close()
                Exit Sub
            End If

            rs.Close()
        End If

        ' The report is fed from the staging table, not from the first recordset, and is ordered
        ' by id.
        strSQL = "select * from rel_orcamento_sintetico where idusuario = " & classPrincipal.usuario.id & " order by id "
        If classMySQL.Consultar(strSQL, rs2) = True Then
            ' The report needs both the .rpt file on disk and at least one staged row for this
            ' user; otherwise the message below is shown.
            If File.Exists(My.Application.Info.DirectoryPath & rel) = True And rs2.RecordCount > 0 Then
                rptDocument.Load(My.Application.Info.DirectoryPath & rel)
                rptDocument.SetDataSource(rs2)
                ' The subreport cab_retrato.rpt gets its own data source, built by
                ' GetCabecalhoRelatorio from the title and the period in dd/MM/yyyy.
                rptDocument.Subreports("cab_retrato.rpt").SetDataSource(classPrincipal.GetCabecalhoRelatorio(tituloRel, _
                                                                                     "Período de: " & _
                                                                                         Format(dtpInicial.Value, "dd/MM/yyyy") & " à " & _
                                                                                         Format(dtpFinal.Value, "dd/MM/yyyy"), tituloRel))

                ' Each parameter name must match one defined in the .rpt, or Crystal Reports
                ' raises an error when it is set.
                rptDocument.SetParameterValue("pZebrado", 0)
                rptDocument.SetParameterValue("pImprimirRodape", 1)
                rptDocument.SetParameterValue("pPaginaFolha", paginaFolha)
                rptDocument.SetParameterValue("pPagina", 0)

                ' The report form receives the loaded document and is shown modelessly, so
                ' execution continues and the wait form closes right after it opens.
                Dim fRel As New frmRelatorio
                fRel.cryRpt = rptDocument
                fRel.Show(Me)

            Else
                MsgBox("O arquivo `" & "relOrcamentoSintetico.rpt" & "` não foi encontrado!", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly)
            End If
        End If

        fAguarde.Close()
    End Sub

    Private Sub btExportar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btExportar.Click
        Exportar()
    End Sub
    ''' <summary>
    ''' Asks for a folder and repeats the staging steps of ImprimirRelatorio. It then writes an
    ''' .xlsx with a three-line header, a grid of cost centers and a total row, named after the
    ''' period and the current time.
    ''' </summary>
    Private Sub Exportar()

        Dim fAguarde As New frmAguarde("Aguarde! Exportando...")
        fAguarde.Show(Me)

        Dim strArquivo As String = ""
        ' Cancelling the folder dialog closes the wait form and returns before any database work.
        If fbd.ShowDialog(Me) <> System.Windows.Forms.DialogResult.OK Then
            fAguarde.Close()
            Exit Sub
        End If
        strArquivo = fbd.SelectedPath

        If strArquivo.Length <= 0 Then
            MsgBox("Selecione o local onde será salvo o arquivo antes de continuar.", MsgBoxStyle.Exclamation, "Atenção!")
            fAguarde.Close()
            Exit Sub
        End If

        Dim strSQL As String = ""
        Dim rs As New ADODB.Recordset

        Dim tituloRel As String = ""
        Dim totalGeral As Double

        ' This is the same query as in ImprimirRelatorio; changing one without the other makes the
        ' printout and the spreadsheet disagree.
        strSQL = " Select CentroCusto, DescricaoCC, sum(valor) as ValorPrev From Orcamento "
        strSQL += " WHERE Orcamento.Data BetWeen '" & Format(dtpInicial.Value, "yyyy-MM-dd") & "' And '" & Format(dtpFinal.Value, "yyyy-MM-dd") & "' "

        If chkCentroCusto.Checked = True Then
            strSQL = strSQL & " and orcamento.CentroCusto ='" & EscaparSql(txtCodCentroCusto.Text) & "'"
        End If

        If RbtEntrada.Checked Then
            tituloRel = "Listagem de Previsão Entrada - Centro de Custo"
            strSQL += " and orcamento.tipo = 'E'"
        Else
            tituloRel = "Listagem de Previsão Saida - Centro de Custo"
            strSQL += " and orcamento.tipo = 'S'"
        End If

        strSQL += " GROUP BY CentroCusto"

        strSQL += " ORDER BY Data"

        If classMySQL.Consultar(strSQL, rs) = True Then

            If rs.RecordCount > 0 Then
                strSQL = "delete from rel_orcamento_sintetico where idusuario = " & classPrincipal.usuario.id
                classMySQL.Executar(strSQL)

                pgb.Minimum = 0
                pgb.Maximum = rs.RecordCount
                pgb.Value = 0

                strSQL = " Insert into rel_orcamento_sintetico SET "

                While rs.EOF = False
                    strSQL += "CodCentroCusto = '" & EscaparSql(rs("CentroCusto").Value.ToString()) & "', "
                    strSQL += "DescCentroCusto = '" & EscaparSql(rs("DescricaoCC").Value.ToString()) & "', "
                    strSQL += "ValorOrcamento = " & classPrincipal.SetDoubleMySql(CDbl(rs("ValorPrev").Value)) & ", "
                    strSQL += "DataInclusao = Now(), IdUsuario = " & classPrincipal.usuario.id
                    classMySQL.Executar(strSQL)

                    pgb.Value += 1
                    rs.MoveNext()

                    If rs.EOF = False Then
                        strSQL = " Insert into rel_orcamento_sintetico SET "
                    End If
                End While
            Else
                MsgBox("Sem registros para imprimir.", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "Atenção")
                fAguarde.Close()
                Exit Sub
            End If

            rs.Close()
        End If

        ' There is no ORDER BY here, so grid rows come in whatever order the database returns
        ' them.
        strSQL = "select * from rel_orcamento_sintetico where idusuario = " & classPrincipal.usuario.id & ""
        If classMySQL.Consultar(strSQL, rs) = True Then

            If rs.RecordCount > 0 Then

                ' A backslash is added only when the chosen folder doesn't already end in one. The
                ' name becomes relListagemPrevisaoCentroCusto_<start ddMMyyyy>_<end
                ' ddMMyyyy>_<yyyyMMdd_HHmmss>.xlsx, so exports made in different seconds get
                ' different names.
                strArquivo &= IIf(Microsoft.VisualBasic.Strings.Right(strArquivo, 1) = "\", "", "\") & _
                              "relListagemPrevisaoCentroCusto_" & _
                              Format(dtpInicial.Value, "ddMMyyyy") & "_" & _
                              Format(dtpFinal.Value, "ddMMyyyy") & "_" & _
                              Format(Now(), "yyyyMMdd_HHmmss") & ".xlsx"

                ' Letra is the last column of the header block. Linha is the current row: it
                ' starts at 5 for the grid header and is incremented before each data row, so data
                ' begins on row 6.
                Dim Letra As String = "C"
                Dim Linha As Double = 5

                Dim workbook As New ExcelFile

                totalGeral = 0

                ' The sheet name is built from both dates; every write below goes to
                ' Worksheets(0), which is this sheet.
                workbook.Worksheets.Add("MESANO_" & Format(dtpInicial.Value, "ddMMyyyy") & "_" & Format(dtpFinal.Value, "ddMMyyyy"))


                workbook.DefaultFontName = "Calibri"
                ' GemBox font sizes are in twentieths of a point, so 220 is 11 pt and the 320 used
                ' for the header lines is 16 pt.
                workbook.DefaultFontSize = 220

                ' Cabecalho Inicio

                'Mesclando as linhas 1 a 3 da coluna A até a coluna C
                workbook.Worksheets(0).Cells.GetSubrange("A1", Letra & "1").Merged = True
                ' Each header line is merged from A to C so it spans the full width of the grid.
                workbook.Worksheets(0).Cells.GetSubrange("A2", Letra & "2").Merged = True
                workbook.Worksheets(0).Cells.GetSubrange("A3", Letra & "3").Merged = True

                ' Fill color
                workbook.Worksheets(0).Cells.GetSubrange("A2", Letra & "2").Style.FillPattern.SetSolid(Color.White)
                ' Rows 2 and 3 get an explicit white fill; row 1 keeps the default.
                workbook.Worksheets(0).Cells.GetSubrange("A3", Letra & "3").Style.FillPattern.SetSolid(Color.White)

                ' Line Cabecalho 1 

                workbook.Worksheets(0).Cells("A1").Style.Font.Size = 320
                workbook.Worksheets(0).Cells("A1").Style.Font.Italic = True
                workbook.Worksheets(0).Cells("A1").Style.Font.Weight = ExcelFont.BoldWeight

                ' Row 1 holds the company name, fetched from BuscarDadosEmpresa.
                workbook.Worksheets(0).Cells("A1").Value = BuscarDadosEmpresa("razao_social")

                ''Border (Top, Bottom)
                workbook.Worksheets(0).Cells.GetSubrange("A1", Letra & "1").SetBorders(MultipleBorders.Top, Color.Black,
                                LineStyle.Thin)

                ' With the bottom border on row 3, the left border on A1:A3 and the right border
                ' on C1:C3, these edges frame the three header lines as one box.
                workbook.Worksheets(0).Cells.GetSubrange("A1", Letra & "1").SetBorders(MultipleBorders.Bottom,
                                                                                             Color.Black,
                                                                                             LineStyle.Thin)


                ' Second Line (A2)

                workbook.Worksheets(0).Cells("A2").Style.Font.Size = 320
                workbook.Worksheets(0).Cells("A2").Style.Font.Italic = True
                workbook.Worksheets(0).Cells("A2").Value = tituloRel


                'Third Line
                workbook.Worksheets(0).Cells("A3").Value = "Período: " & Format(dtpInicial.Value, "dd/MM/yyyy") & " à " & _
                                                                         Format(dtpFinal.Value, "dd/MM/yyyy")


                ''Border (Bottom)
                workbook.Worksheets(0).Cells.GetSubrange("A3", Letra & "3").SetBorders(MultipleBorders.Bottom,
                                                                                             Color.Black,
                                                                                             LineStyle.Thin)



                ' Coluna A - borda esquerda
                workbook.Worksheets(0).Cells.GetSubrange("A1", "A3").SetBorders(MultipleBorders.Left,
                                                                                             Color.Black,
                                                                                             LineStyle.Thin)


                ' Coluna C - borda direita
                workbook.Worksheets(0).Cells.GetSubrange("C1", Letra & "3").SetBorders(MultipleBorders.Right,
                                                                                             Color.Black,
                                                                                             LineStyle.Thin)


                ' Cabecalho - Fim

                ' Linha 5 - Cabeçalho do grid

                'Bold
                workbook.Worksheets(0).Cells("A" & Linha).Style.HorizontalAlignment = HorizontalAlignmentStyle.Center
                ' Grid header cells are centered and bold on a grey fill (RGB 191,191,191),
                ' matching columns A to C of the data rows.
                workbook.Worksheets(0).Cells("A" & Linha).Style.Font.Weight = ExcelFont.BoldWeight
                workbook.Worksheets(0).Cells("A" & Linha).Style.FillPattern.SetSolid(Color.FromArgb(191, 191, 191))
                workbook.Worksheets(0).Cells("A" & Linha).Value = "Centro de Custo"

                workbook.Worksheets(0).Cells("B" & Linha).Style.HorizontalAlignment = HorizontalAlignmentStyle.Center
                workbook.Worksheets(0).Cells("B" & Linha).Style.Font.Weight = ExcelFont.BoldWeight
                workbook.Worksheets(0).Cells("B" & Linha).Style.FillPattern.SetSolid(Color.FromArgb(191, 191, 191))
                workbook.Worksheets(0).Cells("B" & Linha).Value = "Descrição"

                workbook.Worksheets(0).Cells("C" & Linha).Style.HorizontalAlignment = HorizontalAlignmentStyle.Center
                workbook.Worksheets(0).Cells("C" & Linha).Style.Font.Weight = ExcelFont.BoldWeight
                workbook.Worksheets(0).Cells("C" & Linha).Style.FillPattern.SetSolid(Color.FromArgb(191, 191, 191))
                workbook.Worksheets(0).Cells("C" & Linha).Value = "Vlr Previsão (R$)"

                ' Fim Linha 5 (Cabecalho)

                'Setando largura das colunas

                workbook.Worksheets(0).Columns(0).Width = 4380
                ' GemBox column widths are in 1/256 of a character width, so 4380 is about 17
                ' characters and 7300 about 28.5.
                workbook.Worksheets(0).Columns(1).Width = 7300
                workbook.Worksheets(0).Columns(2).Width = 4380

                While rs.EOF = False
                    Linha += 1
                    ' Values come from the staging columns, not from the Orcamento query.
                    workbook.Worksheets(0).Cells("A" & Linha).Value = rs("CodCentroCusto").Value
                    workbook.Worksheets(0).Cells("B" & Linha).Value = rs("DescCentroCusto").Value
                    workbook.Worksheets(0).Cells("C" & Linha).Value = rs("ValorOrcamento").Value

                    ' Column C uses a thousands separator and two decimals on every data row and
                    ' on the total.
                    workbook.Worksheets(0).Cells("C" & Linha).Style.NumberFormat = "#,##0.00"


                    ' totalGeral adds the same value written to column C, so the total always
                    ' equals the sum of the listed rows.
                    totalGeral += rs("ValorOrcamento").Value

                    rs.MoveNext()
                End While

                ' Skips one blank row before the total: with three cost centers on rows 6 to 8,
                ' the total goes on row 10.
                Linha += 2
                workbook.Worksheets(0).Cells("B" & Linha).Style.Font.Weight = ExcelFont.BoldWeight
                workbook.Worksheets(0).Cells("B" & Linha).Value = "Total Previsão (R$):"
                workbook.Worksheets(0).Cells("C" & Linha).Style.Font.Weight = ExcelFont.BoldWeight
                workbook.Worksheets(0).Cells("C" & Linha).Value = totalGeral
                workbook.Worksheets(0).Cells("C" & Linha).Style.NumberFormat = "#,##0.00"

                'Try to save the modified file

                Try

                    ' Save errors, such as a locked file or a folder without write permission, are
                    ' caught and reported without the exception detail.
                    workbook.SaveXlsx(strArquivo)
                    MsgBox("Arquivo " & strArquivo & " exportado com sucesso.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Exportado")
                Catch ex As Exception
                    MsgBox("Erro ao exportar o arquivo " & strArquivo & ".", MsgBoxStyle.Exclamation, "Atenção")
                End Try

            End If
        End If

        fAguarde.Close()
    End Sub
    ''' <summary>
    ''' Ticking enables the group box and focuses the code field. Unticking disables it and clears
    ''' both fields, so no code is left behind while the filter is off.
    ''' </summary>
    Private Sub chkCentroCusto_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkCentroCusto.CheckStateChanged
        If chkCentroCusto.Checked = True Then
            grbCentroCusto.Enabled = True
            txtCodCentroCusto.Focus()
        Else
            grbCentroCusto.Enabled = False
            txtCodCentroCusto.Text = ""
            txtDescCentroCusto.Text = ""
        End If

    End Sub

    Private Sub txtCodCentroCusto_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCodCentroCusto.KeyDown
        ' Enter with a non-empty code first applies the configured conta.Mascaracentro mask to the
        ' typed text, then looks it up. F3 opens the search dialog.
        If e.KeyCode = Keys.Enter And txtCodCentroCusto.Text.Length > 0 Then
            Dim mascaraCC As String = classPrincipal.GetConfig("conta.Mascaracentro")
            txtCodCentroCusto.Text = FormatConta(txtCodCentroCusto.Text, mascaraCC)

            LocalizarCentroCustoString(txtCodCentroCusto.Text)

        ElseIf e.KeyCode = Keys.F3 Then
            ' Passes the form and the name of its public LocalizarCentroCusto method. The button
            ' below adds an ativo=1 filter that this F3 path does not.
            PesquisarCentroCusto(Me, "LocalizarCentroCusto")
        End If
    End Sub

    Private Sub btPesqCentroCusto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btPesqCentroCusto.Click
        PesquisarCentroCusto(Me, "LocalizarCentroCusto", "ativo=1")

    End Sub

    Private Sub btLimparCentroCusto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btLimparCentroCusto.Click
        txtCodCentroCusto.Text = ""
        txtDescCentroCusto.Text = ""
        txtCodCentroCusto.Focus()

    End Sub
    ''' <summary>
    ''' Looks up by numeric id among active, analytic cost centers only. Both fields are cleared
    ''' first, so a miss or failed query leaves them empty; a hit fills the code with id_string.
    ''' </summary>
    Public Sub LocalizarCentroCusto(ByVal id As Double)
        Dim strSQL As String
        Dim rsRet As New ADODB.Recordset
        strSQL = "Select * from centro_custo where id=" & id & " And ativo=1 And analitico=1"

        txtCodCentroCusto.Text = ""
        txtDescCentroCusto.Text = ""


        If classMySQL.Consultar(strSQL, rsRet) Then
            If rsRet.RecordCount > 0 Then
                txtCodCentroCusto.Text = rsRet("id_string").Value.ToString
                txtDescCentroCusto.Text = rsRet("descricao").Value.ToString
            End If
        End If
    End Sub
    ''' <summary>
    ''' Works like LocalizarCentroCusto but matches on id_string. On a hit it keeps the caller's
    ''' text as the code and fills only the description.
    ''' </summary>
    Public Sub LocalizarCentroCustoString(ByVal id_string As String)
        Dim strSQL As String
        Dim rsRet As New ADODB.Recordset
        strSQL = "Select * from centro_custo where id_string='" & EscaparSql(id_string) & "' and ativo=1 And analitico=1"

        txtCodCentroCusto.Text = ""
        txtDescCentroCusto.Text = ""


        If classMySQL.Consultar(strSQL, rsRet) Then
            If rsRet.RecordCount > 0 Then
                txtCodCentroCusto.Text = id_string
                txtDescCentroCusto.Text = rsRet("descricao").Value.ToString
            End If
        End If
    End Sub

    ''' <summary>
    ''' Returns "" for Nothing. Backslashes are doubled and single quotes doubled, so a'b\c becomes
    ''' a''b\\c, keeping the value inside its quoted SQL literal.
    ''' </summary>
    Private Function EscaparSql(ByVal valor As String) As String
        If valor Is Nothing Then Return ""
        Return valor.Replace("\", "\\").Replace("'", "''")
    End Function

End Class
End Namespace
