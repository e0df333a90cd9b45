' Lists receivable installments that are still open (not paid, not finalized) and lets the user
' filter them by due-date range, amount range and document number. PreencherListaContasAReceber
' builds one SQL query from the filter boxes, runs it through Consultar, and refills the list view
' along with a running total. The list view's column order is shared by the double-click handler,
' which reopens an entry, and by the print handler. Printing spans pages through the
' linhaImpressao field, which btImprimir_Click resets before each print job and PrintPage
' advances.
Imports Modulos.classPrincipal
Imports Modulos.classMySQL

Namespace Financeiro.NET
Public Class frmContasReceber

    Private dadosListBox As IO.StringReader

    ''' <summary>
    ''' Index of the list row the next printed page starts at.
    ''' </summary>
    Private linhaImpressao As Integer

    ''' <summary>
    ''' Runs the query once on opening with whatever the filter boxes hold, so empty boxes list
    ''' every open installment.
    ''' </summary>
    Private Sub frmContasReceber_Load(sender As Object, e As EventArgs) Handles Me.Load
        PreencherListaContasAReceber()
    End Sub

    ''' <summary>
    ''' Opens a separate frmLanctoReceber for each selected row. The row's own text, the zero-padded
    ''' entry id such as "00042", becomes 42 for the lookup.
    ''' </summary>
    Private Sub lvListaContasReceber_DoubleClick(sender As Object, e As EventArgs) Handles lvListaContasReceber.DoubleClick
        For Each li As ListViewItem In lvListaContasReceber.SelectedItems
            Dim frm As New frmLanctoReceber
            frm.Show(Me)
            frm.LocalizarLanctoReceber(CDbl(li.SubItems(0).Text))
            frm.BringToFront()
        Next

    End Sub

    Private Sub btFechar_Click(sender As Object, e As EventArgs) Handles btFechar.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Rebuilds the list from scratch. Invalid dates stop the method before any query runs, and the
    ''' list is left as it was.
    ''' </summary>
    Private Sub PreencherListaContasAReceber()
        Dim strSql As String = ""
        Dim rs As ADODB.Recordset = New ADODB.Recordset
        Dim rs_Fornec As ADODB.Recordset = New ADODB.Recordset

        strSql = "SELECT Recebimentos.IdVencimentos, Recebimentos.IdLancamentos, Recebimentos.DataVencimento, Recebimentos.Documento, receber.Descricao, Recebimentos.ValorTotal, Recebimentos.ValorPagar, Recebimentos.Pago, Receber.Fornecedor, Recebimentos.Status, fornec.nome as NomeFornecedor "
        strSql += " FROM receber INNER JOIN Recebimentos ON receber.IdLancamento = Recebimentos.IdLancamentos"
        strSql += " LEFT JOIN " & strBD_Fornecedor & ".`fornecedor` fornec ON receber.Fornecedor = fornec.Id "
        ' Both date boxes must hold more than slashes and spaces before the range filter applies.
        ' An empty box like "  /  /    " trims to nothing once the slashes are removed.
        If Len(Trim(Replace(Me.txtDt_inicio.Text, "/", ""))) > 0 And Len(Trim(Replace(Me.txtDt_fim.Text, "/", ""))) > 0 Then
            If Not IsDate(Me.txtDt_inicio.Text) Or Not IsDate(Me.txtDt_fim.Text) Then
                MsgBox("Data inválida.", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            ' Convert.ToDateTime reads the masked dd/MM/yyyy text in the current culture. The
            ' yyyy-MM-dd output is what the database compares against. BETWEEN includes both end
            ' dates.
            strSql += " Where Recebimentos.DataVencimento BETWEEN """ & Format(Convert.ToDateTime(Me.txtDt_inicio.Text), "yyyy-MM-dd") & """ AND """ & Format(Convert.ToDateTime(Me.txtDt_fim.Text), "yyyy-MM-dd") & """ "
        Else
            ' With no date range, the WHERE still opens on the due-date column, so every later
            ' condition can be appended with a leading And.
            strSql += " Where Recebimentos.DataVencimento "
        End If
        ' This condition is added on every path, so paid and finalized installments never appear
        ' whatever the filters are.
        strSql += " And Recebimentos.Pago = 'N' And Recebimentos.Finalizado = 'N' "
        ' The amount filter applies only when both boxes are numeric. The invariant format writes
        ' a pt-BR "1.234,50" into the SQL as 1234.5.
        If IsNumeric(Me.txtValorDe.Text) And IsNumeric(Me.txtValorAte.Text) Then
            strSql += " And Recebimentos.ValorPagar BETWEEN " & CDbl(Me.txtValorDe.Text).ToString(Globalization.CultureInfo.InvariantCulture) & " And " & CDbl(Me.txtValorAte.Text).ToString(Globalization.CultureInfo.InvariantCulture)
        End If
        If Trim(Me.txtNumeroDocumento.Text) <> "" Then
            ' Backslashes are doubled and quotes doubled so the typed text stays inside the LIKE
            ' literal. The surrounding % signs match the text anywhere in the document number.
            strSql += " And Recebimentos.Documento Like '%" & Trim(Me.txtNumeroDocumento.Text).Replace("\", "\\").Replace("'", "''") & "%' "
        End If
        strSql += " ORDER BY Recebimentos.DataVencimento "
        ' The list and the total change only when Consultar returns True; otherwise the previous
        ' rows stay on screen.
        If Consultar(strSql, rs, True, True) = True Then
            If rs.RecordCount > 0 Then
                Dim Registro As Integer = 0
                Dim Saldo As Double
                Dim Credito As Double
                Dim Debito As Double
                Dim strNomeFornecedor As String
                Dim strTotal As Double
                Dim i As Integer
                Dim li As New ListViewItem
                LimpaListaContasAReceber()
                While rs.EOF = False
                    strNomeFornecedor = ""
                    Debito = 0
                    Credito = 0
                    ' Adds up ValorPagar over all returned rows, which becomes the total label
                    ' below.
                    strTotal = strTotal + rs.Fields("ValorPagar").Value

                    ' Column order is fixed and relied on elsewhere: 0 entry id, 1 installment id,
                    ' 2 due date, 3 document, 4 description, 5 amount due. Ids are padded to five
                    ' digits, for example 7 becomes "00007".
                    li = lvListaContasReceber.Items.Add(Format(rs.Fields("IdLancamentos").Value, "00000"), 0)
                    li.SubItems.Add(Format(rs.Fields("IdVencimentos").Value, "00000"))
                    li.SubItems.Add(Format(rs.Fields("DataVencimento").Value, "dd/MM/yyyy"))
                    li.SubItems.Add(rs.Fields("Documento").Value.ToString)
                    li.SubItems.Add(rs.Fields("Descricao").Value.ToString)
                    li.SubItems.Add(Format(rs.Fields("ValorPagar").Value, "Standard"))
                    Registro = Registro + 1
                    rs.MoveNext()
                    i = 0
                End While
                Me.lblTotalReceber.Text = Format(strTotal, "Standard")
            Else
                ' An empty result clears the list and shows a zero total rather than leaving stale
                ' rows.
                LimpaListaContasAReceber()
                Me.lblTotalReceber.Text = Format(0, "Standard")
            End If
        End If
        rs.Close()
    End Sub
    ''' <summary>
    ''' Copies the items into an array first, so removing them does not change the collection being
    ''' looped over.
    ''' </summary>
    Private Function LimpaListaContasAReceber()
        For Each li In lvListaContasReceber.Items.Cast(Of ListViewItem)().ToArray()
            li.Remove()
        Next
    End Function

    Private Sub btPesquisar_Click(sender As Object, e As EventArgs) Handles btPesquisar.Click
        PreencherListaContasAReceber()
    End Sub

    Private Sub txtValorDe_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtValorDe.KeyPress
        SomenteDouble(e.KeyChar, txtValorDe, False)
    End Sub
    ''' <summary>
    ''' When the box is left non-empty, its text is reformatted with the Standard numeric style.
    ''' </summary>
    Private Sub txtValorDe_LostFocus(sender As Object, e As EventArgs) Handles txtValorDe.LostFocus
        If txtValorDe.Text <> "" Then
            txtValorDe.Text = Format(txtValorDe.Text, "standard")

        End If
    End Sub

    Private Sub txtValorAte_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtValorAte.KeyPress
        SomenteDouble(e.KeyChar, txtValorAte, False)
    End Sub

    Private Sub txtValorAte_LostFocus(sender As Object, e As EventArgs) Handles txtValorAte.LostFocus
        If txtValorAte.Text <> "" Then
            txtValorAte.Text = Format(txtValorAte.Text, "standard")

        End If
    End Sub

    ''' <summary>
    ''' Resets the page cursor so every print job starts at the first row, even after a previous
    ''' multi-page job.
    ''' </summary>
    Private Sub btImprimir_Click(sender As Object, e As EventArgs) Handles btImprimir.Click
        If Me.PrintDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            linhaImpressao = 0
            PrintDocument1.Print()
        End If
    End Sub

    ''' <summary>
    ''' Called once per page. The title and headings are redrawn at fixed positions on each page,
    ''' and rows resume at linhaImpressao.
    ''' </summary>
    Private Sub PrintDocument1_PrintPage(sender As Object, e As Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage


        Dim printer As New Pen(Color.Black, 1)
        Dim leftMargin As Single = e.MarginBounds.Left - 20
        Dim rightMargin As Single = e.MarginBounds.Right + 20
        Dim frm As New frmAguarde("Aguarde! Imprimindo...")
        frm.Show(Me)

        e.Graphics.DrawString("Relatório Contas a Receber", New Font("arial", 10, FontStyle.Bold), Brushes.Blue, leftMargin + 250, 50, New StringFormat())
        e.Graphics.DrawLine(printer, leftMargin, 70, rightMargin, 70)
        e.Graphics.DrawString("Cód. Vencto", New Font("arial", 9, _
          FontStyle.Bold), Brushes.Black, leftMargin, 80, New StringFormat())
        e.Graphics.DrawString("Cód. Lancto", New Font("arial", 9, _
          FontStyle.Bold), Brushes.Black, leftMargin + 85, 80, New StringFormat())
        e.Graphics.DrawString("Data Vencto", New Font("arial", 9, _
          FontStyle.Bold), Brushes.Black, leftMargin + 170, 80, New StringFormat())
        e.Graphics.DrawString("Documento", New Font("arial", 9, _
          FontStyle.Bold), Brushes.Black, leftMargin + 255, 80, New StringFormat())
        e.Graphics.DrawString("Descrição", New Font("arial", 9, _
         FontStyle.Bold), Brushes.Black, leftMargin + 330, 80, New StringFormat())
        e.Graphics.DrawString("Valor R$", New Font("arial", 9, _
           FontStyle.Bold), Brushes.Black, leftMargin + 560, 80, New StringFormat())

        Dim topMargin As Single = 110
        Dim count As Integer = 0
        Dim MARGIN As Single = e.MarginBounds.Left - 20
        Dim YPosition As Single = e.MarginBounds.Top
        Dim pLines As Font
        Dim desc As String = ""
        pLines = Me.lvListaContasReceber.Font
        Dim fonteLinha As New Font("arial", 9, FontStyle.Regular)
        For Each item As ListViewItem In Me.lvListaContasReceber.Items
            ' Skips rows already printed on earlier pages.
            If item.Index < linhaImpressao Then Continue For
            ' Each row sits one list-font line height below the previous one, starting at the
            ' page's top margin; rows past the bottom margin go on to the next page.
            topMargin = YPosition + count * pLines.GetHeight(e.Graphics)
            ' count > 0 forces at least one row onto each page, so paging always moves forward.
            ' With a 15-unit line, top 100 and bottom 1000, row 60 would end at 1015, so rows 0–59
            ' fit and the next page starts at row 60.
            If count > 0 AndAlso topMargin + pLines.GetHeight(e.Graphics) > e.MarginBounds.Bottom Then
                ' Remembers where the next page starts. If the loop ends without reaching this
                ' point, HasMorePages stays false and the job ends.
                linhaImpressao = item.Index
                e.HasMorePages = True
                Exit For
            End If
            ' Descriptions are cut to 30 characters plus "...". A 45-character description prints
            ' as 33 characters.
            If item.SubItems.Item(4).Text.Trim.Length < 30 Then
                desc = item.SubItems.Item(4).Text
            Else
                desc = item.SubItems.Item(4).Text.Substring(0, 30) & "..."
            End If


            ' The column x-offsets (0, 85, 170, 255, 330, 560) match the heading offsets above, so
            ' values line up under their titles.
            e.Graphics.DrawString(item.SubItems.Item(0).Text, fonteLinha, Brushes.Black, MARGIN, topMargin, New StringFormat())
            e.Graphics.DrawString(item.SubItems.Item(1).Text, fonteLinha, Brushes.Black, MARGIN + 85, topMargin, New StringFormat())
            e.Graphics.DrawString(item.SubItems.Item(2).Text, fonteLinha, Brushes.Black, MARGIN + 170, topMargin, New StringFormat())
            e.Graphics.DrawString(item.SubItems.Item(3).Text, fonteLinha, Brushes.Black, MARGIN + 255, topMargin, New StringFormat())
            e.Graphics.DrawString(desc, fonteLinha, Brushes.Black, MARGIN + 330, topMargin, New StringFormat())
            e.Graphics.DrawString(item.SubItems.Item(5).Text, fonteLinha, Brushes.Black, MARGIN + 560, topMargin, New StringFormat())

            count = count + 1

        Next
        ' Releases the row font and closes the wait form that was shown for this page.
        fonteLinha.Dispose()
        frm.Close()
    End Sub

    ''' <summary>
    ''' Turns Enter into Tab, so Enter moves focus to the next field.
    ''' </summary>
    Private Sub frmContasReceber_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        Select Case (e.KeyCode)
            Case Keys.Enter
                SendKeys.Send("{Tab}")
        End Select
    End Sub

    Private Sub lvListaContasReceber_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lvListaContasReceber.SelectedIndexChanged

    End Sub
End Class
End Namespace
