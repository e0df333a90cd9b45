' Lists payable entries (Pagar) that have no matching idtabela row in Contabilidade, and lets the
' user narrow them by period, value range, document number and supplier name. It can print the
' list across pages and open a chosen entry in one of two entry forms.
' PreencherListaContasContabil builds one SQL string from the filter boxes, runs it through
' classMySQL.Consultar and refills the ListView. The print handler and both selection handlers
' then read the ListView columns by position (0 code, 1 document, 2 date, 3 description, 4 value,
' 5 supplier, 6 Sim/Não), so all of them depend on that column order. Print progress lives in
' intLinhaImpressao, which btImprimir_Click resets before each print run.
Imports System.Windows.Forms
Imports ADODB
Imports Modulos

Namespace Financeiro.NET
Public Class frmContasContabil

    ''' <summary>
    ''' Index of the list row the next printed page starts at.
    ''' </summary>
    Private intLinhaImpressao As Integer

    ''' <summary>
    ''' Rebuilds the query from the filter boxes on every call, so the list always reflects their
    ''' current text; the form load runs it once with the boxes as they start.
    ''' </summary>
    Private Sub PreencherListaContasContabil()
        Dim strSQL As String = ""
        Dim objRsContasContabil As New ADODB.Recordset
        Dim objRsPopularTipoVariosFavorecidos As New ADODB.Recordset
        Dim lngContadorLinhas As Long

        strSQL = "SELECT Pagar.Simples, Pagar.IdLancamento, Pagar.NumeroDocumento, Pagar.DataLancamento, Pagar.Descricao, "
        strSQL &= " Pagar.ValorDocumento, fornec.nome as NomeFornecedor "

        strSQL &= " FROM Pagar "

        strSQL &= " LEFT JOIN " & strBD_Fornecedor & ".`fornecedor` fornec ON Pagar.Fornecedor = fornec.Id "

        ' An untouched or partly typed mask is not a valid date. The period filter applies only
        ' when both dates are filled.
        If IsDate(txtDt_inicio.Text) And IsDate(txtDt_fim.Text) Then
            ' Typed dates are converted and written back as year-month-day so the SQL comparison
            ' does not depend on the culture they were typed in.
            strSQL &= " Where Pagar.DataLancamento BETWEEN """ & Format(Convert.ToDateTime(txtDt_inicio.Text), "yyyy-MM-dd") & """ AND """ & Format(Convert.ToDateTime(txtDt_fim.Text), "yyyy-MM-dd") & """ "
        Else
            ' Without a period the WHERE clause holds only the column, so the unconditional AND
            ' clause that follows still has a clause to join.
            strSQL &= " Where Pagar.DataLancamento "
        End If

        ' Leaves out entries whose IdLancamento already appears as idtabela in Contabilidade.
        strSQL &= " And Pagar.IdLancamento NOT IN (SELECT idtabela FROM Contabilidade) "

        ' Both bounds must be numeric or the range is skipped. CDbl reads the box in the current
        ' culture and the invariant ToString writes a dot decimal for SQL, so "1.234,50" under a
        ' comma-decimal culture becomes 1234.5.
        If IsNumeric(txtValorDe.Text) And IsNumeric(txtValorAte.Text) Then strSQL &= " AND Pagar.ValorDocumento BETWEEN " & CDbl(txtValorDe.Text).ToString(System.Globalization.CultureInfo.InvariantCulture) & " AND " & CDbl(txtValorAte.Text).ToString(System.Globalization.CultureInfo.InvariantCulture)
        ' Backslashes are doubled before quotes are doubled, so the escaping is not undone inside
        ' the MySQL string literal; for example, O'Neil becomes O''Neil. The % on both sides makes
        ' this a substring match.
        If Trim(txtNumeroDocumento.Text) <> "" Then strSQL &= " AND  Pagar.NumeroDocumento Like '%" & Replace(Replace(Trim(txtNumeroDocumento.Text), "\", "\\"), "'", "''") & "%' "

        ' Uses the same escaping as the document number, but the text is not trimmed, so leading
        ' or trailing spaces take part in the match.
        If Trim(txtFornecedor.Text) <> "" Then strSQL &= " And fornec.nome Like '%" & Replace(Replace(txtFornecedor.Text, "\", "\\"), "'", "''") & "%' "

        strSQL &= " ORDER BY Pagar.DataLancamento Desc "

        ' An empty result or a failed query leaves the list cleared rather than showing rows from
        ' an earlier search.
        If classMySQL.Consultar(strSQL, objRsContasContabil, True, True) Then
            If objRsContasContabil.RecordCount > 0 Then
                Dim item As New ListViewItem
                Dim intQtdeItens As Integer = 0
                ' Essa limpeza dos dados anteriores é feita para que se possa fazer novas pesquisas sem que os dados anteriores permaneçam na tela
                LimpaListaContasContabil()

                While Not objRsContasContabil.EOF
                    ' The code is zero-padded to five digits, so 42 becomes "00042"; this text is
                    ' what the entry forms later receive as the code.
                    item = lvListaContasContabil.Items.Add(Format((objRsContasContabil.Fields("IdLancamento").Value), "00000"), 0)
                    item.SubItems.Add(objRsContasContabil.Fields("NumeroDocumento").Value.ToString())
                    item.SubItems.Add(Format((objRsContasContabil.Fields("DataLancamento").Value), "dd/MM/yyyy"))
                    item.SubItems.Add(objRsContasContabil.Fields("Descricao").Value.ToString())
                    item.SubItems.Add(Format(objRsContasContabil.Fields("ValorDocumento").Value.ToString(), "Standard"))
                    If Not IsDBNull(objRsContasContabil.Fields("NomeFornecedor").Value.ToString()) Then
                        item.SubItems.Add(objRsContasContabil.Fields("NomeFornecedor").Value.ToString())
                    Else
                        item.SubItems.Add("")
                    End If
                    ' Column 6 holds "Sim" only when Simples is exactly "S", and every other value
                    ' shows "Não"; the selection handlers choose the form from this text.
                    If objRsContasContabil.Fields("Simples").Value = "S" Then
                        item.SubItems.Add("Sim")
                    Else
                        item.SubItems.Add("Não")
                    End If

                    intQtdeItens += 1
                    objRsContasContabil.MoveNext()
                End While
            Else
                LimpaListaContasContabil()
            End If
        Else
            LimpaListaContasContabil()
        End If

        objRsContasContabil.Close()
    End Sub

    ''' <summary>
    ''' Copies the items to an array first, because removing items while enumerating the live
    ''' collection would break the loop.
    ''' </summary>
    Private Function LimpaListaContasContabil()
        For Each item In lvListaContasContabil.Items.Cast(Of ListViewItem)().ToArray()
            item.Remove()
        Next
    End Function
    Private Sub btFechar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btFechar.Click
        Me.Close()
    End Sub

    Private Sub btPesquisar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btPesquisar.Click

        PreencherListaContasContabil()
    End Sub

    Private Sub btImprimir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btImprimir.Click
        If PrintDialog1.ShowDialog = System.Windows.Forms.DialogResult.OK Then
            ' Resets the start row so each print run begins with the first list row; PrintPage
            ' advances it between pages.
            intLinhaImpressao = 0
            PrintDocument1.Print()
        End If
    End Sub

    Private Sub txtValorDe_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtValorDe.KeyPress
        SomenteDouble(e.KeyChar, txtValorDe)
    End Sub

    ''' <summary>
    ''' Reformats only non-empty text; an empty box stays empty, and because the search needs both
    ''' bounds numeric, that turns the value filter off.
    ''' </summary>
    Private Sub txtValorDe_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtValorDe.LostFocus
        If txtValorDe.Text <> "" Then
            txtValorDe.Text = Format(txtValorDe.Text, "standard")
        End If
    End Sub
    Private Sub txtValorAte_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtValorAte.KeyPress
        SomenteDouble(e.KeyChar, txtValorAte)
    End Sub

    Private Sub txtValorAte_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtValorAte.LostFocus
        If txtValorAte.Text <> "" Then
            txtValorAte.Text = Format(txtValorAte.Text, "standard")
        End If
    End Sub

    ''' <summary>
    ''' Rows that pass MarginBounds.Bottom go on to the next page. Header x offsets match
    ''' the row offsets at 538 to 542.
    ''' </summary>
    Private Sub PrintDocument1_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        Dim objPen As New Pen(Color.Black, 1)
        Dim PLMargem_Left, PLMargem_Right As Single

        ' The rule line under the title runs 40 units past each margin.
        PLMargem_Left = e.MarginBounds.Left - 40
        PLMargem_Right = e.MarginBounds.Right + 40

        ' The wait form opens and closes once per page, because PrintPage runs once for each page.
        Dim f As New frmAguarde("Aguarde! Imprimindo...")
        f.Show(Me)

        ' The title and column headers are drawn at fixed y positions on every page, whatever the
        ' margins are.
        e.Graphics.DrawString("Relatório A Contábil", New Font("arial", 10, FontStyle.Bold), Brushes.Blue, PLMargem_Left + 300, 50, New StringFormat)

        e.Graphics.DrawLine(objPen, PLMargem_Left, 70, PLMargem_Right, 70)
        e.Graphics.DrawString("Cód. Lancto", New Font("arial", 9, FontStyle.Bold), Brushes.Black, PLMargem_Left, 80, New StringFormat)
        e.Graphics.DrawString("Documento", New Font("arial", 9, FontStyle.Bold), Brushes.Black, PLMargem_Left + 85, 80, New StringFormat)
        e.Graphics.DrawString("Data Lancto", New Font("arial", 9, FontStyle.Bold), Brushes.Black, PLMargem_Left + 205, 80, New StringFormat)
        e.Graphics.DrawString("Histórico", New Font("arial", 9, FontStyle.Bold), Brushes.Black, PLMargem_Left + 285, 80, New StringFormat)
        e.Graphics.DrawString("Valor R$", New Font("arial", 9, FontStyle.Bold), Brushes.Black, PLMargem_Left + 425, 80, New StringFormat)
        e.Graphics.DrawString("Fornecedor", New Font("arial", 9, FontStyle.Bold), Brushes.Black, PLMargem_Left + 515, 80, New StringFormat)

        Dim lngCtd As Single = 110
        Dim intAvolume As Integer = 0
        Dim PLMargem_Left_avo, PLMargem_Top_avo As Single

        PLMargem_Left_avo = e.MarginBounds.Left - 40
        PLMargem_Top_avo = e.MarginBounds.Top

        Dim objFont As Font = lvListaContasContabil.Font
        Dim strHistorico As String = ""
        Dim strFornecedor As String = ""
        Dim strNumeroDocumento As String = ""
        Dim objFonteLinha As New Font("arial", 9, FontStyle.Regular)
        Dim objFormatoLinha As New StringFormat
        ' Walks the whole list on every page and skips rows before intLinhaImpressao, so later
        ' pages re-walk all the rows already printed.
        For Each itmCurItem As ListViewItem In Me.lvListaContasContabil.Items
            If itmCurItem.Index < intLinhaImpressao Then Continue For
            ' Row y is MarginBounds.Top plus the rows already on this page times the ListView font
            ' height, even though rows are drawn in Arial 9; with a top of 100 and a height of 15,
            ' rows land at 100, 115 and 130.
            lngCtd = PLMargem_Top_avo + (intAvolume * objFont.GetHeight(e.Graphics))
            ' The intAvolume > 0 check forces at least one row per page, so no page can end empty
            ' and repeat forever. On overflow the current row index is stored so the next
            ' PrintPage starts with it; otherwise HasMorePages stays false and printing ends after
            ' this page.
            If intAvolume > 0 AndAlso lngCtd + objFont.GetHeight(e.Graphics) > e.MarginBounds.Bottom Then
                intLinhaImpressao = itmCurItem.Index
                e.HasMorePages = True
                Exit For
            End If

            ' Texts at or over the limit are cut and given "...", so a 20-character document
            ' number prints as its first 17 characters plus "...". The limits are 17 for the
            ' document, 16 for the history and 25 for the supplier.
            If itmCurItem.SubItems(1).Text.Trim.Length < 17 Then
                strNumeroDocumento = itmCurItem.SubItems(1).Text.Trim
            Else
                strNumeroDocumento = itmCurItem.SubItems(1).Text.Substring(0, 17) & "..."
            End If

            If itmCurItem.SubItems(3).Text.Trim.Length < 16 Then
                strHistorico = itmCurItem.SubItems(3).Text?.Trim
            Else
                strHistorico = itmCurItem.SubItems(3).Text.Substring(0, 16) & "..."
            End If

            If itmCurItem.SubItems(5).Text.Trim.Length < 25 Then
                strFornecedor = itmCurItem.SubItems(5).Text?.Trim
            Else
                strFornecedor = itmCurItem.SubItems(5).Text.Trim.Substring(0, 25) & "..."
            End If

            e.Graphics.DrawString(itmCurItem.SubItems(0).Text, objFonteLinha, Brushes.Black, PLMargem_Left_avo, lngCtd, objFormatoLinha)
            e.Graphics.DrawString(strNumeroDocumento, objFonteLinha, Brushes.Black, PLMargem_Left_avo + 85, lngCtd, objFormatoLinha)
            e.Graphics.DrawString(itmCurItem.SubItems(2).Text, objFonteLinha, Brushes.Black, PLMargem_Left_avo + 205, lngCtd, objFormatoLinha)
            e.Graphics.DrawString(strHistorico, objFonteLinha, Brushes.Black, PLMargem_Left_avo + 285, lngCtd, objFormatoLinha)
            e.Graphics.DrawString(itmCurItem.SubItems(4).Text, objFonteLinha, Brushes.Black, PLMargem_Left_avo + 425, lngCtd, objFormatoLinha)
            e.Graphics.DrawString(strFornecedor, objFonteLinha, Brushes.Black, PLMargem_Left_avo + 515, lngCtd, objFormatoLinha)
            intAvolume += 1
        Next
        ' Only the font and format created in this method are disposed; objFont belongs to the
        ' ListView.
        objFonteLinha.Dispose()
        objFormatoLinha.Dispose()

        f.Close()

    End Sub

    Private Sub frmContasContabil_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                ' Turns Enter into Tab so that pressing Enter moves focus to the next control.
                SendKeys.Send("{Tab}")
        End Select
    End Sub

    Private Sub frmContasContabil_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        PreencherListaContasContabil()
    End Sub

    ''' <summary>
    ''' Public because PesquisarFornecedor calls it back by name, so renaming it breaks the supplier
    ''' lookup. It clears the box first, so an id with no match leaves the supplier filter empty.
    ''' </summary>
    Public Sub LocalizarFavorecido(id As Double)
        Dim strSQL As String
        Dim rs As New ADODB.Recordset

        strSQL = "select nome, conta_ctb from " & classPrincipal.strBD_Fornecedor & ".fornecedor where id=" & id

        txtFornecedor.Text = ""
        If classMySQL.Consultar(strSQL, rs, True, True) Then
            If rs.RecordCount > 0 Then
                txtFornecedor.Text = rs.Fields("nome").Value.ToString
            End If
            rs.Close()
        End If
    End Sub

    Private Sub btLocalizarFornecedor_Click(sender As Object, e As System.EventArgs) Handles btLocalizarFornecedor.Click
        ' The second argument names the method to call with the chosen id; the third limits the
        ' lookup to rows flagged as supplier and active.
        PesquisarFornecedor(Me, "LocalizarFavorecido", "fornecedor=1 And ativo=1")
    End Sub

    Private Sub lvListaContasContabil_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles lvListaContasContabil.SelectedIndexChanged
        ' Choosing a row opens the default instance of an entry form with the row's padded code in
        ' txtCodigo; rows marked "Não" go to frmLanctoPagar and all others go to
        ' frmLanctoPagarSimples.
        If lvListaContasContabil.SelectedItems.Count > 0 Then
            'Se for um lançamento simples, abre o lançamento conforme segue:
            If lvListaContasContabil.SelectedItems(0).SubItems(6).Text = "Não" Then
                frmLanctoPagar.txtCodigo.Text = lvListaContasContabil.SelectedItems(0).SubItems(0).Text
                frmLanctoPagar.Show(Me)
            Else
                frmLanctoPagarSimples.txtCodigo.Text = lvListaContasContabil.SelectedItems(0).SubItems(0).Text
                frmLanctoPagarSimples.Show(Me)
            End If
        End If
    End Sub

    Private Sub lvListaContasContabil_DoubleClick(sender As Object, e As System.EventArgs) Handles lvListaContasContabil.DoubleClick
        ' Opens a new form instance for each selected row, asks it to load the entry by that row's
        ' code, then brings it in front of this form.
        For Each item As ListViewItem In lvListaContasContabil.SelectedItems
            'Se for um lançamento simples, abre o lançamento conforme segue:
            If lvListaContasContabil.SelectedItems(0).SubItems(6).Text = "Não" Then
                Dim frm As New frmLanctoPagar
                frm.Show(Me)
                frm.LocalizarLanctoPagar(item.SubItems(0).Text)
                frm.BringToFront()
            Else
                Dim frm As New frmLanctoPagarSimples
                frm.Show(Me)
                frm.LocalizarLancto(item.SubItems(0).Text)
                frm.BringToFront()
            End If
        Next
    End Sub
End Class
End Namespace
