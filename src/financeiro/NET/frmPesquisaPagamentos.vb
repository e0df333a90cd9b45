' Searches payment records, lists them in a grid, prints that grid as a paged report and opens the
' matching payable entry on double-click. PreencherListaPagamentos builds one SQL query from the
' filter fields, then runs two lookups per row to get the amount paid and the fine and interest,
' and fills lvListaPagamentos. Printing reads only the grid, never the database, so the report
' matches whatever the last search produced. intItemImpressao carries the next row to print from
' one PrintPage call to the next and is reset by btImprimir_Click before each job.
Imports ADODB
Imports Modulos.classPrincipal
Imports Modulos.classMySQL

Namespace Financeiro.NET
Public Class frmPesquisaPagamentos

    ''' <summary>
    ''' Index of the first grid item that the next PrintPage call will draw. PrintPage sets it when
    ''' a page fills, and btImprimir_Click sets it back to 0.
    ''' </summary>
    Private intItemImpressao As Integer = 0

    Private Sub btFechar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btFechar.Click

        Me.Close()

    End Sub

    Private Sub txtValorDe_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtValorDe.KeyPress

        SomenteDouble(e.KeyChar, txtValorDe, False)

    End Sub

    ''' <summary>
    ''' The filter parses this formatted text again with IsNumeric and CDbl, so the text must stay
    ''' numeric after formatting.
    ''' </summary>
    Private Sub txtValorDe_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtValorDe.LostFocus

        If txtValorDe.Text <> "" Then
            txtValorDe.Text = Format(txtValorDe.Text, "standard")
        End If

    End Sub

    Private Sub txtValorAte_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtValorAte.KeyPress

        SomenteDouble(e.KeyChar, txtValorAte, False)

    End Sub

    Private Sub txtValorAte_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtValorAte.LostFocus

        If txtValorAte.Text <> "" Then
            txtValorAte.Text = Format(txtValorAte.Text, "standard")
        End If

    End Sub

    Private Sub btImprimir_Click(sender As System.Object, e As System.EventArgs) Handles btImprimir.Click

        ' The index is reset before Print, so a new job starts at the first row even after an
        ' earlier job stopped partway through.
        If PrintDialog1.ShowDialog = System.Windows.Forms.DialogResult.OK Then
            intItemImpressao = 0
            PrintDocument1.Print()
        End If

    End Sub

    ''' <summary>
    ''' Doubles backslashes and single quotes so the text can sit inside a quoted SQL literal. For
    ''' example, O'Brien\x becomes O''Brien\\x.
    ''' </summary>
    Private Function EscaparSQL(ByVal strValor As String) As String

        Return Replace(Replace(strValor, "\", "\\"), "'", "''")

    End Function

    ''' <summary>
    ''' Builds the filtered query, clears and refills the grid, and looks up the amount paid and the
    ''' fine and interest for each row. If Consultar fails, the grid keeps its old rows.
    ''' </summary>
    Private Sub PreencherListaPagamentos()

        Dim strSQL As String = ""
        Dim rsDados As New Recordset
        Dim rsPagar As New Recordset
        Dim intLinha As Integer
        Dim dbValorPagoTotal, dbTotal, dbJuros, dbMulta, dbValorNF, dbValorPago As Double
        Dim intIdPagto As Integer
        Dim Item As New ListViewItem

        '*** Parte Principal ***'
        strSQL = "SELECT Outros.IdTipoPagamentos, VencimentosBaixa.IdLancamentos, Outros.Documento, Outros.Data, Pagar.NumeroDocumento, Outros.Observacoes, Outros.ValorExtenso, " & _
                 " Outros.ValorTotal, Outros.Finalizado, Outros.Favorecido, Outros.IdOutro, Outros.Simples, Pagar.ValorDocumento, fornec.nome as NomeFornecedor " & _
                 " FROM Vencimentosbaixa INNER JOIN Outros ON (Vencimentosbaixa.IdOutros = Outros.IdOutro) " & _
                 " INNER JOIN Pagar ON (Vencimentosbaixa.IdLancamentos = Pagar.IdLancamento) " & _
                 " LEFT JOIN " & strBD_Fornecedor & ".`fornecedor` fornec ON Pagar.Fornecedor = fornec.Id "

        ' The date range applies only when both date fields hold something besides slashes.
        ' Convert.ToDateTime reads them in the current culture and writes them out as yyyy-MM-dd
        ' for SQL.
        If Len(Trim(Replace(Me.txtDt_inicio.Text, "/", ""))) > 0 And Len(Trim(Replace(Me.txtDt_fim.Text, "/", ""))) > 0 Then
            strSQL = strSQL & " Where Outros.Data BETWEEN """
            strSQL = strSQL & Format(Convert.ToDateTime(Me.txtDt_inicio.Text), "yyyy-MM-dd") & """ And """
            strSQL = strSQL & Format(Convert.ToDateTime(Me.txtDt_fim.Text), "yyyy-MM-dd") & """ "
        Else
            ' Leaves a WHERE clause in place even with no date range, so each optional filter
            ' below can always begin with " And".
            strSQL = strSQL & " WHERE Outros.Data "
        End If
        If Trim(txtNumLancto.Text) <> "" Then
            strSQL = strSQL & " And VencimentosBaixa.IdLancamentos ='" & EscaparSQL(Trim(txtNumLancto.Text)) & "'"
        End If
        ' Both bounds must be numeric or the value filter is dropped. InvariantCulture writes a
        ' dot as the decimal separator, so under a comma-decimal culture the typed 1234,5 is sent
        ' as 1234.5.
        If IsNumeric(txtValorDe.Text) And IsNumeric(txtValorAte.Text) Then
            strSQL = strSQL & " And Outros.ValorTotal BETWEEN " & CDbl(txtValorDe.Text).ToString(System.Globalization.CultureInfo.InvariantCulture) & " And " & CDbl(txtValorAte.Text).ToString(System.Globalization.CultureInfo.InvariantCulture)
        End If
        If Trim(txtFavorecido.Text) <> "" Then
            strSQL = strSQL & " And fornec.nome Like '%' '" & EscaparSQL(Trim(txtFavorecido.Text)) & "%'"
        End If
        If Trim(txtHistoricoPagto.Text) <> "" Then
            strSQL = strSQL & " And Outros.Observacoes Like '%" & EscaparSQL(Trim(txtHistoricoPagto.Text)) & "%' "
        End If
        If Trim(txtNumeroDocumento.Text) <> "" Then
            strSQL = strSQL & " And Outros.Documento Like '%" & EscaparSQL(Trim(txtNumeroDocumento.Text)) & "%' "
        End If
        '*** Ordenação do sql ***'
        strSQL = strSQL & " ORDER BY  Outros.Data "

        If Consultar(strSQL, rsDados, True, True) Then
            If rsDados.RecordCount > 0 Then
                LimpaListaPagamentos()
                intLinha = 0
                Do While Not rsDados.EOF
                    dbTotal = 0
                    dbJuros = 0
                    dbMulta = 0
                    dbValorPago = 0

                    '*** Pesquisa Valor Baixa na Pagar ***'
                    strSQL = "SELECT ValorBaixa FROM VencimentosBaixa WHERE IdLancamentos = " & rsDados.Fields("IdLancamentos").Value
                    ' Only the first ValorBaixa row for this entry is read. The amount paid stays
                    ' 0 when no row is found.
                    If Consultar(strSQL, rsPagar, True, True) Then
                        If rsPagar.RecordCount > 0 Then
                            dbValorPago = rsPagar.Fields("ValorBaixa").Value
                        End If
                    End If
                    ' rsPagar is reused for the next query, so it is closed here before being
                    ' opened again.
                    rsPagar.Close()

                    strSQL = "SELECT IdChave, Valor FROM PagarValor WHERE IdLancamento = " & rsDados.Fields("IdLancamentos").Value
                    If Consultar(strSQL, rsPagar, True, True) Then
                        If rsPagar.RecordCount > 0 Then
                            Do While Not rsPagar.EOF
                                ' In PagarValor, IdChave 4 gives the fine and IdChave 5 gives the
                                ' interest. If a key repeats, the last row read wins, and their
                                ' sum becomes the Multa/Juro column.
                                If rsPagar.Fields("IdChave").Value = 4 Then
                                    dbMulta = rsPagar.Fields("Valor").Value
                                End If
                                If rsPagar.Fields("IdChave").Value = 5 Then
                                    dbJuros = rsPagar.Fields("Valor").Value
                                End If
                                rsPagar.MoveNext()
                            Loop
                            dbTotal = dbJuros + dbMulta
                        End If
                    End If
                    rsPagar.Close()
                    '*** Preenhce lista ***'
                    Item = lvListaPagamentos.Items.Add(Format(rsDados.Fields("IdOutro").Value, "00000"), 0) '0
                    ' Column 1 holds the five-digit entry number plus " PS" or " P", for example
                    ' "00042 PS". The double-click handler reads that fixed layout back.
                    If rsDados.Fields("Simples").Value.ToString = "S" Then
                        Item.SubItems.Add(Format(rsDados.Fields("IdLancamentos").Value, "00000") & " PS") '1
                    Else
                        Item.SubItems.Add(Format(rsDados.Fields("IdLancamentos").Value, "00000") & " P") '1
                    End If
                    Item.SubItems.Add(rsDados.Fields("Documento").Value.ToString) '2
                    Item.SubItems.Add(rsDados.Fields("NomeFornecedor").Value.ToString) '3
                    Item.SubItems.Add(Format(rsDados.Fields("Data").Value, "dd/MM/yyyy")) '4
                    Item.SubItems.Add(Format(dbValorPago, "Standard")) '5
                    Item.SubItems.Add(Format(dbTotal, "Standard")) '6
                    ' Rows come ordered by date, so one Outros record joined to several entries
                    ' can appear on consecutive rows. Its total is shown only on the first of
                    ' them. With IdOutro values 12, 12, 13, the total is shown on rows one and
                    ' three.
                    If intIdPagto <> rsDados.Fields("IdOutro").Value Then
                        Item.SubItems.Add(Format(rsDados.Fields("ValorTotal").Value, "Standard")) '7
                    Else
                        Item.SubItems.Add("") '7
                    End If
                    Item.SubItems.Add(rsDados.Fields("Observacoes").Value.ToString) '8
                    If intIdPagto <> rsDados.Fields("IdOutro").Value Then
                        dbValorPagoTotal += dbTotal
                        If Not String.IsNullOrEmpty(rsDados.Fields("ValorTotal").Value.ToString) Then
                            dbValorNF += rsDados.Fields("ValorTotal").Value
                        End If
                    End If
                    ' Remembers this row's IdOutro so the next row can tell whether it repeats the
                    ' same payment.
                    intIdPagto = rsDados.Fields("IdOutro").Value
                    intLinha = intLinha + 1
                    rsDados.MoveNext()
                Loop
            Else
                LimpaListaPagamentos()
            End If
        End If
        ' rsDados is closed even when the query failed or returned no rows.
        rsDados.Close()

    End Sub

    ''' <summary>
    ''' Removes every grid item. It returns nothing, despite being declared a Function.
    ''' </summary>
    Private Function LimpaListaPagamentos()

        ' Iterates over a copied array, because removing items while enumerating the live
        ' collection would disturb the loop.
        For Each Item In lvListaPagamentos.Items.Cast(Of ListViewItem)().ToArray()
            Item.Remove()
        Next

    End Function

    ''' <summary>
    ''' Draws one page: the title and column headers at fixed heights, then grid rows starting at
    ''' intItemImpressao. Column x offsets are shared between the headers and the rows, so change
    ''' them together.
    ''' </summary>
    Private Sub PrintDocument1_PrintPage(sender As System.Object, e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage

        Dim objPen As New Pen(Color.Black, 1)
        Dim fonte As System.Drawing.Font = lvListaPagamentos.Font
        Dim intAltura As Single = 0.0!
        Dim z As Integer = 0
        Dim intQuebraCol As Single = 0.0!
        Dim sMargem As Single
        Dim sDireita As Single

        ' Widens the drawing band 60 units beyond each side margin. The header rule spans from
        ' sMargem to sDireita.
        sMargem = e.MarginBounds.Left - 60
        sDireita = e.MarginBounds.Right + (60)

        ' The wait window is opened and closed on each call, so it appears once per printed page.
        Dim frmEspera As New frmAguarde("Aguarde! Imprimindo...")
        frmEspera.Show(Me)

        e.Graphics.DrawString("Relatório Pagamentos", New System.Drawing.Font("arial", 10, FontStyle.Bold), Brushes.Blue, sMargem + 300, 50, New StringFormat)

        e.Graphics.DrawLine(objPen, sMargem, 70, sDireita, 70)
        e.Graphics.DrawString("Nº Pagto", New System.Drawing.Font("arial", 9, FontStyle.Bold), Brushes.Black, sMargem, 80, New StringFormat)
        e.Graphics.DrawString("Nº Documento", New System.Drawing.Font("arial", 9, FontStyle.Bold), Brushes.Black, sMargem + 60, 80, New StringFormat)
        e.Graphics.DrawString("Favorecido", New System.Drawing.Font("arial", 9, FontStyle.Bold), Brushes.Black, sMargem + 165, 80, New StringFormat)
        e.Graphics.DrawString("Data", New System.Drawing.Font("arial", 9, FontStyle.Bold), Brushes.Black, sMargem + 260, 80, New StringFormat)
        e.Graphics.DrawString("Valor NF", New System.Drawing.Font("arial", 9, FontStyle.Bold), Brushes.Black, sMargem + 325, 80, New StringFormat)
        e.Graphics.DrawString("Multa/Juro", New System.Drawing.Font("arial", 9, FontStyle.Bold), Brushes.Black, sMargem + 410, 80, New StringFormat)
        e.Graphics.DrawString("Valor Pago", New System.Drawing.Font("arial", 9, FontStyle.Bold), Brushes.Black, sMargem + 490, 80, New StringFormat)
        e.Graphics.DrawString("Observações", New System.Drawing.Font("arial", 9, FontStyle.Bold), Brushes.Black, sMargem + 580, 80, New StringFormat)

        intAltura = 110
        z = 0
        sMargem = e.MarginBounds.Left - 60
        ' Rows start at the top margin, while the headers sit at fixed heights of 50 to 80.
        intQuebraCol = e.MarginBounds.Top

        Dim strDescricao As String = ""
        Dim strFavorecido As String = ""
        Dim strNumDoc As String = ""

        Dim fonteLinha As New System.Drawing.Font("arial", 8, FontStyle.Regular)
        For Each Item As ListViewItem In lvListaPagamentos.Items

            ' Skips rows already printed on earlier pages.
            If Item.Index < intItemImpressao Then Continue For

            ' Rows start at the top margin and move down one line of the list font per item.
            ' Rows that do not fit continue on the next page.
            intAltura = intQuebraCol + (z * fonte.GetHeight(e.Graphics))

            ' The z > 0 check makes each page print at least one row, so a very tall font cannot
            ' make pages repeat forever. With top 100, bottom 1000 and line height 15, rows z=0 to
            ' 59 fit, and row 60 at 1000 moves to the next page.
            If z > 0 AndAlso intAltura + fonte.GetHeight(e.Graphics) > e.MarginBounds.Bottom Then
                intItemImpressao = Item.Index
                e.HasMorePages = True
                Exit For
            End If

            ' The length test uses the trimmed text but cuts the untrimmed text. The document
            ' number, supplier name and notes are cut to 17, 13 and 22 characters, with "..."
            ' appended.
            If Item.SubItems(2).Text.Trim.Length < 17 Then
                strNumDoc = Item.SubItems(2).Text
            Else
                strNumDoc = Item.SubItems(2).Text.Substring(0, 17) & "..."
            End If

            If Item.SubItems(3).Text.Trim.Length < 13 Then
                strFavorecido = Item.SubItems(3).Text
            Else
                strFavorecido = Item.SubItems(3).Text.Substring(0, 13) & "..."
            End If

            If Item.SubItems(8).Text.Trim.Length < 22 Then
                strDescricao = Item.SubItems(8).Text
            Else
                strDescricao = Item.SubItems(8).Text.Substring(0, 22) & "..."
            End If

            '*** Preenche dados ***'
            e.Graphics.DrawString(Item.SubItems(0).Text, fonteLinha, Brushes.Black, sMargem, intAltura, New StringFormat)
            ' Row height comes from the grid's font, but rows are drawn in 8-point Arial, so the
            ' spacing follows the grid font.
            e.Graphics.DrawString(strNumDoc, fonteLinha, Brushes.Black, sMargem + 60, intAltura, New StringFormat)
            e.Graphics.DrawString(strFavorecido, fonteLinha, Brushes.Black, sMargem + 165, intAltura, New StringFormat)
            e.Graphics.DrawString(Item.SubItems(4).Text, fonteLinha, Brushes.Black, sMargem + 260, intAltura, New StringFormat)
            e.Graphics.DrawString(Item.SubItems(5).Text, fonteLinha, Brushes.Black, sMargem + 325, intAltura, New StringFormat)
            e.Graphics.DrawString(Item.SubItems(6).Text, fonteLinha, Brushes.Black, sMargem + 410, intAltura, New StringFormat)
            e.Graphics.DrawString(Item.SubItems(7).Text, fonteLinha, Brushes.Black, sMargem + 490, intAltura, New StringFormat)
            '*** descrição ***'
            e.Graphics.DrawString(strDescricao, fonteLinha, Brushes.Black, sMargem + 580, intAltura, New StringFormat)
            z = z + 1
        Next
        ' When the loop finishes without breaking, HasMorePages stays false and printing ends
        ' after this page.
        fonteLinha.Dispose()
        frmEspera.Close()

    End Sub

    Private Sub btPesquisar_Click(sender As System.Object, e As System.EventArgs) Handles btPesquisar.Click

        PreencherListaPagamentos()

    End Sub

    ''' <summary>
    ''' Pressing Enter sends Tab, which moves focus to the next control.
    ''' </summary>
    Private Sub frmPesquisaPagamentos_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                SendKeys.Send("{Tab}")
        End Select

    End Sub

    Private Sub btLocalizarFornecedor_Click(sender As System.Object, e As System.EventArgs) Handles btLocalizarFornecedor.Click
        ' Passes the name of the public method LocalizarFavorecido along with a supplier filter.
        ' If that method is renamed, this string must change with it.
        PesquisarFornecedor(Me, "LocalizarFavorecido", "fornecedor=1 And ativo=1")
    End Sub

    ''' <summary>
    ''' Fills the supplier field with the name for the given id. The field is cleared first, so an
    ''' unknown id leaves it empty.
    ''' </summary>
    Public Sub LocalizarFavorecido(ByVal id As Double)
        Dim strSQL As String = "select nome, conta_ctb from " & strBD_Fornecedor & ".fornecedor where id=" & id
        Dim rsFornec As New Recordset

        txtFavorecido.Text = ""
        If Consultar(strSQL, rsFornec, True, True) Then
            If rsFornec.RecordCount > 0 Then
                txtFavorecido.Text = rsFornec.Fields("nome").Value.ToString
            End If
        End If
        ' The recordset is closed only if it is open, because a failed Consultar can leave it
        ' unopened.
        If rsFornec.State = ObjectStateEnum.adStateOpen Then
            rsFornec.Close()
        End If
    End Sub

    ''' <summary>
    ''' Opens the simple or the regular payable-entry form for the selected row. The form shows the
    ''' entry number parsed from column 1.
    ''' </summary>
    Private Sub lvListaPagamentos_DoubleClick(sender As Object, e As System.EventArgs) Handles lvListaPagamentos.DoubleClick

        Dim Item As ListViewItem
        For Each Item In lvListaPagamentos.SelectedItems
            ' In "00042 PS", characters 7 and 8 hold the kind marker and characters 1 to 5 hold
            ' the entry number. This depends on the five-digit padding applied in
            ' PreencherListaPagamentos.
            If Mid(lvListaPagamentos.SelectedItems(0).SubItems(1).Text, 7, 2) = "PS" Then
                Dim frm As New frmLanctoPagarSimples
                frm.Show(Me)
                ' The form is shown before LocalizarLancto is called, so the lookup runs on a form
                ' that is already visible.
                Call frm.LocalizarLancto(CDbl(Mid(Item.SubItems(1).Text, 1, 5)))
                frm.BringToFront()
            Else
                Dim frm As New frmLanctoPagar
                frm.Show(Me)
                Call frm.LocalizarLanctoPagar(CDbl(Mid(Item.SubItems(1).Text, 1, 5)))
                frm.BringToFront()
            End If
        Next

    End Sub

End Class
End Namespace
