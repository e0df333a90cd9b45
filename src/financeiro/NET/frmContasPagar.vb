' Windows Forms screen for reviewing open payables. It queries unpaid, unfinished, non-advance
' installments joined to their launch and supplier, fills lvListaContasPagar, and acts on the rows
' the user checks. The column order written by PreencherListaContasAPagar is shared state that the
' other handlers read by index: 0 launch id, 1 installment id, 5 amount, 7 status, 8 to 10
' interest, discount and fee, 11 base amount, 12 supplier id. The approve, reject, reschedule,
' recompute and delete actions write to the database and then call PreencherListaContasAPagar to
' rebuild the list. Printing walks the same list page by page, and paying hands approved rows of a
' single supplier to frmPagamento.
Imports ADODB
Imports Apoio.UI
Imports Modulos
Namespace Financeiro.NET
Public Class frmContasPagar
    ''' <summary>
    ''' Sort state for lvListaContasPagar, created and attached in frmContasPagar_Load and changed
    ''' in lvListaContasPagar_ColumnClick.
    ''' </summary>
    Private Lvw_Column_Sorter As ListViewColumnSorter
    ''' <summary>
    ''' Index of the first list item still to print. PrintPage advances it when a page fills, and
    ''' btImprimir_Click resets it to 0 so each job starts from the top.
    ''' </summary>
    Private indiceImpressao As Integer = 0

    ''' <summary>
    ''' Doubles backslashes and single quotes so a backslash or apostrophe typed by the user stays
    ''' literal inside a quoted SQL literal; for example d'água becomes d''água.
    ''' </summary>
    Private Function EscaparSql(ByVal texto As String) As String
        Return Replace(Replace(texto, "\", "\\"), "'", "''")
    End Function

    ''' <summary>
    ''' Builds the query from the filter controls, runs it through Consultar, and rebuilds the list
    ''' and the total label. Every write handler calls it afterwards so the grid matches the
    ''' database.
    ''' </summary>
    Public Sub PreencherListaContasAPagar()
        Dim strSQL As String = ""
        Dim rsLista As New ADODB.Recordset
        Dim rsNumDocto As New ADODB.Recordset
        Dim ultimo_Id As Integer
        Dim valorPagar As Double
        Dim value1 As Double
        Dim value2 As Double
        Dim stringNumDoc As String
        Dim numDocInt As Integer
        Dim lvwLista As New ListViewItem

        ' Both IdVencimentos and IdLancamentos are selected because the update handlers identify
        ' an installment by that pair. ValorSemAcres is the base amount that btnSalvar_Click
        ' recomputes from.
        strSQL = "SELECT Vencimentos.IdVencimentos, Vencimentos.IdLancamentos, Vencimentos.DataVencimento, " & _
                        "Vencimentos.Documento, Pagar.NumeroDocumento, Pagar.Descricao, Pagar.adiantamento, Vencimentos.ValorTotal, Vencimentos.ValorPagar, " & _
                        "Vencimentos.Pago, Pagar.Fornecedor, Vencimentos.Status, " & _
                        "Vencimentos.Juro, Vencimentos.Desconto, Vencimentos.Taxa, " & _
                        "Vencimentos.ValorSemAcres, " & _
                        "fornec.nome as NomeFornecedor, fornec.Id as CodFornecedor "

        strSQL = strSQL & " FROM Pagar INNER JOIN Vencimentos ON Pagar.IdLancamento = Vencimentos.IdLancamentos "

        ' The supplier table lives in the database named by strBD_Fornecedor, so it is reached
        ' through a database-qualified name.
        strSQL = strSQL & " INNER JOIN " & strBD_Fornecedor & ".`fornecedor` fornec " & _
                  "ON Pagar.Fornecedor = fornec.Id "

        ' With chkTudo checked no date range is applied; otherwise the pickers bound the due date.
        If chkTudo.Checked = False Then
            If chkMesAtual.Checked = False Then
                strSQL = strSQL & " Where Vencimentos.DataVencimento BETWEEN '" & Format(dtpInicial.Value, "yyyy-MM-dd") & "' AND '" & Format(dtpFinal.Value, "yyyy-MM-dd") & "'"
            Else
                ' Month mode keeps only the year and month of each picker. The literal digits in
                ' the format strings are copied as-is, so the range runs from day 01 of
                ' dtpInicial's month to day 31 of dtpFinal's month.
                strSQL = strSQL & " Where Vencimentos.DataVencimento BETWEEN '" & Format(dtpInicial.Value, "yyyy-MM-01") & "' AND '" & Format(dtpFinal.Value, "yyyy-MM-31") & "'"
            End If
        End If

        ' Always appended with And. When chkTudo left out the WHERE, these conditions attach to
        ' the preceding INNER JOIN's ON clause, which filters an inner join the same way.
        strSQL = strSQL & " And Vencimentos.Pago = 'N' And Vencimentos.Finalizado = 'N' And Pagar.adiantamento = 'N' "

        ' The amount range applies only when both bounds parse as numbers, so filling just one
        ' bound applies no amount range.
        If IsNumeric(txtValorDe.Text) And IsNumeric(txtValorAte.Text) Then
            ' CDbl reads the text in the current culture and InvariantCulture writes it back with
            ' a dot. Under a comma-decimal culture a typed 1.234,56 reaches SQL as 1234.56.
            strSQL = strSQL & " And Vencimentos.ValorPagar BETWEEN " & CDbl(txtValorDe.Text).ToString(System.Globalization.CultureInfo.InvariantCulture) & " And " & CDbl(txtValorAte.Text).ToString(System.Globalization.CultureInfo.InvariantCulture)
        End If

        If Trim(txtValorPag.Text) <> "" Then
            ' Matches the amount as text. Commas become dots, so a typed 150,5 finds a stored
            ' 150.50, and the surrounding % signs make it a substring match.
            strSQL = strSQL & " And Vencimentos.ValorPagar like '%" & Replace(EscaparSql(txtValorPag.Text), ",", ".") & "%' "
        End If

        If Trim(txtNumeroDocumento.Text) <> "" Then
            ' Document number and supplier name are substring matches. The supplier box is filled
            ' either by typing or by LocalizarFavorecido.
            strSQL = strSQL & " And Pagar.NumeroDocumento Like '%" & EscaparSql(Trim(txtNumeroDocumento.Text)) & "%' "
        End If


        If Trim(txtFornecedor.Text) <> "" Then
            strSQL = strSQL & " And fornec.nome Like '%" & EscaparSql(txtFornecedor.Text) & "%' "
        End If

        ' The default order is by due date, then amount. A column click later re-sorts only the
        ' displayed items.
        strSQL = strSQL & " ORDER BY Vencimentos.DataVencimento, ValorPagar "


        ' When Consultar returns False, the list and the total keep their previous contents.
        If Consultar(strSQL, rsLista, True, True) Then
            If rsLista.RecordCount > 0 Then
                'acessos
                If Not usuario.perfil_menus = 3 Then
                    btnNaoAprovado.Enabled = False
                    btnAprovado.Enabled = False
                End If
                ' Clears before refilling so that a reload replaces the rows instead of appending
                ' to them.
                Call LimpaListaContasAPagar()
                ultimo_Id = 0
                valorPagar = 0
                Do While Not rsLista.EOF
                    numDocInt = 0
                    stringNumDoc = ""
                    value2 = 0
                    value1 = 0

                    ' Running sum of the amount due across all returned rows, shown in
                    ' lblTotalPagar after the loop.
                    valorPagar = valorPagar + rsLista.Fields("ValorPagar").Value


                    lvwLista = New ListViewItem

                    ' Other handlers read these columns by index: 0 launch id, 1 installment id, 2
                    ' due date, 3 document, 4 description, 5 amount due, 6 supplier name, 7
                    ' status, 8 interest, 9 discount, 10 fee, 11 base amount, 12 supplier id. Ids
                    ' are zero-padded, so 42 shows as 00042, and CInt turns the text back into 42
                    ' for the WHERE clauses.
                    lvwLista.Text = Format(rsLista.Fields("IdLancamentos").Value, "00000")
                    lvwLista.SubItems.Add(Format(rsLista.Fields("IdVencimentos").Value, "00000"))
                    lvwLista.SubItems.Add(Format(rsLista.Fields("DataVencimento").Value, "dd/MM/yyyy"))
                    lvwLista.SubItems.Add(rsLista.Fields("Documento").Value.ToString)
                    lvwLista.SubItems.Add(rsLista.Fields("Descricao").Value.ToString)
                    lvwLista.SubItems.Add(Format(rsLista.Fields("ValorPagar").Value, "Standard"))

                    If IsDBNull(rsLista.Fields("NomeFornecedor").Value.ToString) = False Then
                        lvwLista.SubItems.Add(rsLista.Fields("NomeFornecedor").Value.ToString)
                    Else
                        lvwLista.SubItems.Add("")
                    End If



                    ' A blank status shows as a dash, so btPagar_Click, which needs the exact text
                    ' Aprovado, treats that row as not approved.
                    lvwLista.SubItems.Add(IIf(String.IsNullOrEmpty(rsLista.Fields("Status").Value.ToString) = True, "-", rsLista.Fields("Status").Value.ToString))

                    ' The colour test compares the exact status strings written by
                    ' btnAprovado_Click and btnNaoAprovado_Click.
                    If rsLista.Fields("Status").Value.ToString = "Aprovado" Then
                        lvwLista.ForeColor = Color.Blue
                    ElseIf rsLista.Fields("Status").Value.ToString = "Não Aprovado" Then
                        lvwLista.ForeColor = Color.Red
                    End If

                    lvwLista.SubItems.Add(Format(rsLista.Fields("Juro").Value, "Standard"))
                    lvwLista.SubItems.Add(Format(rsLista.Fields("Desconto").Value, "Standard"))
                    lvwLista.SubItems.Add(Format(rsLista.Fields("Taxa").Value, "Standard"))

                    ' Column 11 holds the amount before interest, fee and discount. When
                    ' ValorSemAcres is not positive, the current amount due is used instead, so
                    ' btnSalvar_Click always has a base to add charges to.
                    If rsLista.Fields("ValorSemAcres").Value > 0 Then
                        lvwLista.SubItems.Add(Format(rsLista.Fields("ValorSemAcres").Value, "Standard"))
                    Else
                        lvwLista.SubItems.Add(Format(rsLista.Fields("ValorPagar").Value, "Standard"))
                    End If

                    ' The supplier id is kept as the last column so btPagar_Click can group
                    ' payments by supplier.
                    lvwLista.SubItems.Add(rsLista.Fields("CodFornecedor").Value)

                    'VENCIDOS
                    If CDate(Format(rsLista.Fields("DataVencimento").Value, "dd/MM/yyyy")) < Now Then
                        ' Overdue rows turn red whatever their status, overriding blue. The due
                        ' date is compared at midnight against Now, so an installment due today
                        ' counts as overdue once the day has started.
                        lvwLista.ForeColor = Color.Red
                    End If


                    ultimo_Id = ultimo_Id + 1

                    Me.lvListaContasPagar.Items.Add(lvwLista)

                    rsLista.MoveNext()
                Loop
                ' The Standard style shows the total with two decimals and group separators.
                lblTotalPagar.Text = Format(valorPagar, "Standard")
            Else
                ' An empty result clears the list and shows a zero total.
                Call LimpaListaContasAPagar()
                lblTotalPagar.Text = Format(0, "Standard")
            End If
        End If
        rsLista.Close()

    End Sub

    Private Sub btFechar_Click_1(sender As System.Object, e As System.EventArgs) Handles btFechar.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Checks or unchecks every row and swaps its own caption. The action handlers reset it by
    ''' setting Checked to False, which runs the else branch and unchecks all rows.
    ''' </summary>
    Private Sub chkSeleciona_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkSeleciona.CheckedChanged
        If chkSeleciona.Checked = True Then
            chkSeleciona.Text = "Desmarca Tudo"

            For Each item As ListViewItem In lvListaContasPagar.Items

                item.Checked = True
            Next
        Else
            chkSeleciona.Text = "Marca Tudo"
            For Each item As ListViewItem In lvListaContasPagar.Items

                item.Checked = False
            Next
        End If


    End Sub


    ''' <summary>
    ''' Marks each checked installment as Aprovado, stamps the user and the time, and logs one trace
    ''' entry per row.
    ''' </summary>
    Private Sub btnAprovado_Click(sender As System.Object, e As System.EventArgs) Handles btnAprovado.Click
        Dim strSQL As String = ""
        Dim sInserir As Boolean

        For Each item As ListViewItem In lvListaContasPagar.Items

            If item.Checked = True Then
                sInserir = True

                strSQL = "UPDATE Vencimentos "
                strSQL = strSQL & " SET Status = 'Aprovado' "
                strSQL = strSQL & "    ,IdUsuario = " & usuario.id
                strSQL = strSQL & "    ,DataAlteracao = NOW() "
                ' The pair of ids read back from columns 1 and 0 picks out one installment, so a
                ' launch with several installments has only the checked one changed.
                strSQL = strSQL & " WHERE IdVencimentos = " & CInt(item.SubItems.Item(1).Text)
                strSQL = strSQL & " AND IdLancamentos  = " & CInt(item.SubItems.Item(0).Text)

                Executar(strSQL, True, True, 0)
                ' The trace entry names the launch id from column 0, not the installment.
                GravaRastreamento("LP " & item.SubItems.Item(0).Text & " Foi Aprovado")
            End If

        Next

        ' sInserir records whether any row was checked. With none checked, a warning appears only
        ' when the list has rows; an empty list does nothing.
        If sInserir Then
            If chkSeleciona.Checked = True Then
                chkSeleciona.Text = "Marca Tudo"
                chkSeleciona.Checked = False
            End If

            MsgBox("Registro(s) alterado(s) como APROVADO com sucesso.", MsgBoxStyle.Information, "Concluído")
            ' Reloads so the new status and colour show.
            Me.PreencherListaContasAPagar()
        ElseIf Me.lvListaContasPagar.Items.Count > 0 Then
            MsgBox("É preciso selecionar pelo menos um registro.", MsgBoxStyle.Information, "Atenção")
        End If

    End Sub

    ''' <summary>
    ''' Same flow as btnAprovado_Click with the status Não Aprovado, the exact text that
    ''' PreencherListaContasAPagar paints red.
    ''' </summary>
    Private Sub btnNaoAprovado_Click(sender As System.Object, e As System.EventArgs) Handles btnNaoAprovado.Click
        Dim strSQL As String = ""
        Dim sInserir As Boolean

        For Each item As ListViewItem In lvListaContasPagar.Items

            If item.Checked = True Then
                sInserir = True

                strSQL = "UPDATE Vencimentos "
                strSQL = strSQL & " SET Status = 'Não Aprovado' "
                strSQL = strSQL & "    ,IdUsuario = " & usuario.id
                strSQL = strSQL & "    ,DataAlteracao = NOW() "
                strSQL = strSQL & " WHERE IdVencimentos = " & CInt(item.SubItems.Item(1).Text)
                strSQL = strSQL & " AND IdLancamentos  = " & CInt(item.SubItems.Item(0).Text)

                Executar(strSQL, True, True, 0)
                GravaRastreamento("LP " & item.SubItems.Item(0).Text & " Foi Nao Aprovado")
            End If

        Next

        If sInserir Then
            If chkSeleciona.Checked = True Then
                chkSeleciona.Text = "Marca Tudo"
                chkSeleciona.Checked = False
            End If

            MsgBox("Registro(s) alterado(s) como NÃO APROVADO com sucesso.", MsgBoxStyle.Information, "Concluído")
            Me.PreencherListaContasAPagar()
        ElseIf Me.lvListaContasPagar.Items.Count > 0 Then
            MsgBox("É preciso selecionar pelo menos um registro.", MsgBoxStyle.Information, "Atenção")
        End If

    End Sub

    Private Function LimpaListaContasAPagar()
        ' Copies the items into an array first, because removing items from Items while
        ' enumerating it directly would break the enumeration.
        For Each itemRemove In Me.lvListaContasPagar.Items.Cast(Of ListViewItem)().ToArray()
            itemRemove.Remove()
        Next
    End Function


    Private Sub btPesquisar_Click(sender As System.Object, e As System.EventArgs) Handles btPesquisar.Click
        Me.PreencherListaContasAPagar()
    End Sub

    ''' <summary>
    ''' Works in two passes. The first only learns whether anything is checked, so a single
    ''' confirmation can be asked; the second writes the new due date to each checked installment.
    ''' </summary>
    Private Sub btSalvar_Click(sender As System.Object, e As System.EventArgs) Handles btSalvar.Click
        Dim strSQL As String = ""
        Dim sInserir As Boolean

        For Each item As ListViewItem In lvListaContasPagar.Items

            If item.Checked = True Then

                sInserir = True
            End If
        Next

        If sInserir Then
            If MsgBox("Tem certeza que deseja alterar a Data de Vencimento para " & _
                      Format(dtpDataVencimento.Value, "dd/MM/yyyy") & ", dos registros selecionados? ", _
                       vbQuestion + vbYesNo) = vbYes Then

                For Each item As ListViewItem In lvListaContasPagar.Items

                    If item.Checked = True Then

                        sInserir = True

                        strSQL = "UPDATE Vencimentos "
                        ' The time of day from dtpDataVencimento is written too, because the
                        ' format includes HH:mm:ss.
                        strSQL = strSQL & " SET DataVencimento = '" & _
                                             Format(dtpDataVencimento.Value, "yyyy-MM-dd HH:mm:ss") & "'"

                        strSQL = strSQL & "    ,IdUsuario = " & usuario.id
                        strSQL = strSQL & "    ,DataAlteracao = NOW() "
                        strSQL = strSQL & " WHERE IdVencimentos = " & CInt(item.SubItems.Item(1).Text)
                        strSQL = strSQL & " AND IdLancamentos  = " & CInt(item.SubItems.Item(0).Text)


                        Executar(strSQL, True, True, 0)

                    End If

                Next


                ' Setting Checked to False also unchecks all rows through
                ' chkSeleciona_CheckedChanged before the reload.
                If chkSeleciona.Checked = True Then
                    chkSeleciona.Text = "Marca Tudo"
                    chkSeleciona.Checked = False
                End If

                MsgBox("Data de Vencimento para os registros selecionados alterada com sucesso.", MsgBoxStyle.Information, "Concluído")
                Me.PreencherListaContasAPagar()
            End If
        ElseIf Me.lvListaContasPagar.Items.Count > 0 Then
            MsgBox("É preciso selecionar pelo menos um registro.", MsgBoxStyle.Information, "Atenção")
        End If

    End Sub

    ''' <summary>
    ''' Key filtering for the amount boxes is handled by SomenteDouble.
    ''' </summary>
    Private Sub txtValorDe_KeyPress(sender As System.Object, e As KeyPressEventArgs) Handles txtValorDe.KeyPress
        SomenteDouble(e.KeyChar, txtValorDe, False)
    End Sub

    Private Sub txtValorDe_LostFocus(sender As System.Object, e As System.EventArgs) Handles txtValorDe.LostFocus
        ' Skips reformatting when the box is empty, so an unused bound stays blank and the numeric
        ' check in PreencherListaContasAPagar leaves the range out.
        If txtValorDe.Text <> "" Then
            txtValorDe.Text = Format(txtValorDe.Text, "standard")
        End If
    End Sub

    Private Sub txtValorAte_KeyPress(sender As System.Object, e As KeyPressEventArgs) Handles txtValorAte.KeyPress
        SomenteDouble(e.KeyChar, txtValorAte, False)
    End Sub

    Private Sub txtValorAte_LostFocus(sender As System.Object, e As System.EventArgs) Handles txtValorAte.LostFocus
        If txtValorAte.Text <> "" Then
            txtValorAte.Text = Format(txtValorAte.Text, "standard")
        End If
    End Sub


    Private Sub btImprimir_Click(sender As System.Object, e As System.EventArgs) Handles btImprimir.Click
        ' Printing starts only if the user confirms the print dialog.
        If PrintDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' impressão
            indiceImpressao = 0
            ' Landscape: the four last columns are printed after Status.
            PrintDocument1.DefaultPageSettings.Landscape = True
            PrintDocument1.Print()
        End If
    End Sub

    ''' <summary>
    ''' Rows that do not fit on a page continue on further pages through HasMorePages.
    ''' </summary>
    Private Sub PrintDocument1_PrintPage(sender As System.Object, e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        ' formata a pagina
        Dim linha As New Pen(Color.Black, 1)
        ' Drawing extends 60 units past each side of the printable margin so that twelve columns
        ' fit across the landscape page.
        Dim margemEsq As Single = e.MarginBounds.Left - 60
        Dim margemDir As Single = e.MarginBounds.Right + 60
        ' The wait window is opened and closed on every page, because PrintPage is raised once per
        ' page.
        Dim frm As New frmAguarde("Aguarde! Imprimindo...")
        frm.Show(Me)

        ' The title, the rule and the column headers are redrawn at fixed positions on every page.
        ' Their x offsets match the offsets used for the row values below.
        e.Graphics.DrawString("Relatório Contas a Pagar", _
                                 New Font("arial", 10, FontStyle.Bold), _
                                 Brushes.Blue, _
                                 margemEsq + 260, 50, New StringFormat())


        ' linha horizontal de cima
        e.Graphics.DrawLine(linha, margemEsq, 70, margemDir, 70)

        ' desenha as colunas
        e.Graphics.DrawString("Cód. Vencto", _
                              New Font("arial", 9, FontStyle.Bold), _
                              Brushes.Black, _
                              margemEsq, 80, New StringFormat())

        e.Graphics.DrawString("Cód. Lancto", _
                      New Font("arial", 9, FontStyle.Bold), _
                      Brushes.Black, _
                      margemEsq + 85, 80, New StringFormat())


        e.Graphics.DrawString("Data Vencto", _
                      New Font("arial", 9, FontStyle.Bold), _
                      Brushes.Black, _
                      margemEsq + 170, 80, New StringFormat())

        e.Graphics.DrawString("Documento", _
                      New Font("arial", 9, FontStyle.Bold), _
                      Brushes.Black, _
                      margemEsq + 255, 80, New StringFormat())

        e.Graphics.DrawString("Histórico", _
                      New Font("arial", 9, FontStyle.Bold), _
                      Brushes.Black, _
                      margemEsq + 360, 80, New StringFormat())

        e.Graphics.DrawString("Valor R$", _
                      New Font("arial", 9, FontStyle.Bold), _
                      Brushes.Black, _
                      margemEsq + 480, 80, New StringFormat())

        e.Graphics.DrawString("Fornecedor", _
                      New Font("arial", 9, FontStyle.Bold), _
                      Brushes.Black, _
                      margemEsq + 560, 80, New StringFormat())

        e.Graphics.DrawString("Status", _
                      New Font("arial", 9, FontStyle.Bold), _
                      Brushes.Black, _
                      margemEsq + 663, 80, New StringFormat())

        e.Graphics.DrawString("Juro", _
                      New Font("arial", 9, FontStyle.Bold), _
                      Brushes.Black, _
                      margemEsq + 733, 80, New StringFormat())

        e.Graphics.DrawString("Desconto", _
                      New Font("arial", 9, FontStyle.Bold), _
                      Brushes.Black, _
                      margemEsq + 793, 80, New StringFormat())

        e.Graphics.DrawString("Taxa", _
                      New Font("arial", 9, FontStyle.Bold), _
                      Brushes.Black, _
                      margemEsq + 863, 80, New StringFormat())

        e.Graphics.DrawString("Valor Venc. R$", _
                      New Font("arial", 9, FontStyle.Bold), _
                      Brushes.Black, _
                      margemEsq + 923, 80, New StringFormat())


        ' variáveis auxiliares
        Dim saltoLinha As Single = 110
        ' cont counts the rows drawn on the current page and sets each row's y position, measured
        ' from MarginBounds.Top.
        Dim cont As Integer = 0
        Dim x As Single = e.MarginBounds.Left - 60
        Dim y As Single = e.MarginBounds.Top
        ' Row spacing uses the ListView font's height, while the text itself is drawn in the
        ' 8-point fonteItem.
        Dim fonte As Font = lvListaContasPagar.Font
        Dim descricao As String = ""
        Dim fornecedor As String = ""
        Dim NumDocumento As String = ""
        Dim fonteItem As New Font("arial", 8, FontStyle.Regular)
        ' percorre o ListView, "escrevendo" os valores de cada linha
        For Each item As ListViewItem In lvListaContasPagar.Items
            ' Rows already printed on earlier pages are skipped by their position in Items.
            If item.Index < indiceImpressao Then Continue For
            ' calcula a posição vertical da linha
            saltoLinha = y + (cont * fonte.GetHeight(e.Graphics))
            ' Stops when the next row would cross the bottom margin, saves where to resume and
            ' asks for another page. cont > 0 ensures at least one row per page, so printing
            ' always advances. With Top 100, Bottom 750 and a 15-unit line height, rows at cont 0
            ' to 42 fit, and the row at cont 43 (745 + 15 > 750) starts the next page.
            If cont > 0 AndAlso saltoLinha + fonte.GetHeight(e.Graphics) > e.MarginBounds.Bottom Then
                indiceImpressao = item.Index
                e.HasMorePages = True
                Exit For
            End If

            ' Long text is cut so columns do not overlap. A document of 17 or more trimmed
            ' characters prints as its first 17 characters plus "...", so a 20-character number
            ' prints 17 characters and the ellipsis. Description and supplier are cut the same way
            ' at 14 and 13 characters.
            If item.SubItems(3).Text.Trim.Length < 17 Then
                NumDocumento = item.SubItems(3).Text
            Else
                NumDocumento = item.SubItems(3).Text.Substring(0, 17) & "..."
            End If

            'descrição
            If item.SubItems(4).Text.Trim.Length < 14 Then
                descricao = item.SubItems(4).Text
            Else
                descricao = item.SubItems(4).Text.Substring(0, 14) & "..."
            End If

            'fornecedor
            If item.SubItems(6).Text.Trim.Length < 13 Then
                fornecedor = item.SubItems(6).Text
            Else
                fornecedor = item.SubItems(6).Text.Substring(0, 13) & "..."
            End If

            e.Graphics.DrawString(item.SubItems(0).Text, _
                                  fonteItem, _
                                  Brushes.Black, _
                                  x, saltoLinha, New StringFormat())

            e.Graphics.DrawString(item.SubItems(1).Text, _
                                  fonteItem, _
                                  Brushes.Black, _
                                  x + 85, saltoLinha, New StringFormat())

            e.Graphics.DrawString(item.SubItems(2).Text, _
                                  fonteItem, _
                                  Brushes.Black, _
                                  x + 170, saltoLinha, New StringFormat())

            e.Graphics.DrawString(NumDocumento, _
                                  fonteItem, _
                                  Brushes.Black, _
                                  x + 255, saltoLinha, New StringFormat())

            e.Graphics.DrawString(descricao, _
                                  fonteItem, _
                                  Brushes.Black, _
                                  x + 360, saltoLinha, New StringFormat())

            e.Graphics.DrawString(item.SubItems(5).Text, _
                                  fonteItem, _
                                  Brushes.Black, _
                                  x + 480, saltoLinha, New StringFormat())

            e.Graphics.DrawString(fornecedor, _
                                  fonteItem, _
                                  Brushes.Black, _
                                  x + 560, saltoLinha, New StringFormat())

            e.Graphics.DrawString(item.SubItems(7).Text, _
                                  fonteItem, _
                                  Brushes.Black, _
                                  x + 668, saltoLinha, New StringFormat())

            e.Graphics.DrawString(item.SubItems(8).Text, _
                               fonteItem, _
                               Brushes.Black, _
                               x + 733, saltoLinha, New StringFormat())

            e.Graphics.DrawString(item.SubItems(9).Text, _
                           fonteItem, _
                           Brushes.Black, _
                           x + 793, saltoLinha, New StringFormat())

            e.Graphics.DrawString(item.SubItems(10).Text, _
                           fonteItem, _
                           Brushes.Black, _
                           x + 863, saltoLinha, New StringFormat())


            ' Column 11 is the base amount before interest, discount and fee.
            e.Graphics.DrawString(item.SubItems(11).Text, _
                           fonteItem, _
                           Brushes.Black, _
                           x + 923, saltoLinha, New StringFormat())
            cont = cont + 1

        Next
        ' When the loop runs past the last item, HasMorePages stays False, which ends the print
        ' job.
        fonteItem.Dispose()
        frm.Close()
    End Sub

    ''' <summary>
    ''' Enter is turned into Tab so the user can move between fields with Enter.
    ''' </summary>
    Private Sub frmContasPagar_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                SendKeys.Send("{Tab}")
        End Select
    End Sub

    ''' <summary>
    ''' The list is filled before the sorter is attached. Rescheduling through btSalvar is limited
    ''' to profile 3, the same as approve and reject.
    ''' </summary>
    Private Sub frmContasPagar_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        PreencherListaContasAPagar()
        Lvw_Column_Sorter = New ListViewColumnSorter()
        Me.lvListaContasPagar.ListViewItemSorter = Lvw_Column_Sorter

        If Not usuario.perfil_menus = 3 Then
            btSalvar.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' Receives a supplier id, shows that supplier's name in txtFornecedor, and leaves the box
    ''' blank when no supplier matches. The name then drives the LIKE filter in
    ''' PreencherListaContasAPagar. The box is cleared before querying, so a failed lookup leaves it
    ''' empty.
    ''' </summary>
    Public Sub LocalizarFavorecido(ByVal id As Double)
        Dim rsDados As Recordset
        Dim strSQL As String

        strSQL = "select nome, conta_ctb from " & strBD_Fornecedor & ".fornecedor where id=" & id
        rsDados = New Recordset

        Me.txtFornecedor.Text = ""
        If Consultar(strSQL, rsDados, True, True) Then
            If rsDados.RecordCount > 0 Then
                Me.txtFornecedor.Text = rsDados.Fields("nome").Value.ToString
            End If
        End If
        ' Closed only when open, since a failed Consultar can leave the recordset closed.
        If rsDados.State = ObjectStateEnum.adStateOpen Then
            rsDados.Close()
        End If
    End Sub

    Private Sub btLocalizarFornecedor_Click(sender As System.Object, e As System.EventArgs) Handles btLocalizarFornecedor.Click
        ' The text LocalizarFavorecido matches the name of this form's public method that takes a
        ' supplier id; keep the two in step when renaming either.
        PesquisarFornecedor(Me, "LocalizarFavorecido", "fornecedor=1 And ativo=1")
    End Sub

    Private Sub lvListaContasPagar_DoubleClick(sender As Object, e As System.EventArgs) Handles lvListaContasPagar.DoubleClick

        ' Opens a separate frmLanctoPagar for each selected row and loads it with the launch id
        ' from column 0.
        For Each item As ListViewItem In Me.lvListaContasPagar.SelectedItems
            Dim frmNew As New frmLanctoPagar()
            frmNew.Show(Me)
            frmNew.LocalizarLanctoPagar(CDbl(item.SubItems.Item(0).Text))
            frmNew.BringToFront()
        Next
    End Sub

    ''' <summary>
    ''' Reapplies interest, discount and fee to each checked installment. A blank box keeps the
    ''' row's current value, and the new amount due is the column 11 base plus interest and fee
    ''' minus discount. When ValorSemAcres is set, that base excludes earlier charges, so saving
    ''' again replaces them instead of stacking them. For example, base 1000 with 20 typed as
    ''' interest, the fee left blank at 5, and a discount of 10 gives 1015.
    ''' </summary>
    Private Sub btnSalvar_Click(sender As System.Object, e As System.EventArgs) Handles btnSalvar.Click
        Dim strSQL As String = ""

        Dim value1 As Double = 0
        Dim juros As Double = 0
        Dim desconto As Double = 0
        Dim taxa As Double = 0

        For Each item As ListViewItem In lvListaContasPagar.Items

            If item.Checked = True Then

                value1 = item.SubItems.Item(11).Text

                If txtJuros.Text = "" Then
                    juros = item.SubItems.Item(8).Text
                Else
                    juros = CDbl(txtJuros.Text)
                End If

                If txtDesconto.Text = "" Then
                    desconto = item.SubItems.Item(9).Text
                Else
                    desconto = CDbl(txtDesconto.Text)
                End If

                If txtTaxa.Text = "" Then
                    taxa = item.SubItems.Item(10).Text
                Else
                    taxa = CDbl(txtTaxa.Text)
                End If

                value1 = value1 + juros + taxa - desconto

                strSQL = "UPDATE Vencimentos "
                strSQL = strSQL & " SET Juro = '" & SetDoubleMySql(juros) & "', "
                strSQL = strSQL & "     Desconto = '" & SetDoubleMySql(desconto) & "', "
                strSQL = strSQL & "     Taxa = '" & SetDoubleMySql(taxa) & "',"
                strSQL = strSQL & "     ValorPagar = '" & SetDoubleMySql(Trim(value1)) & "',"
                strSQL = strSQL & "     IdUsuario = " & usuario.id & ","
                strSQL = strSQL & "     DataAlteracao = NOW() "
                strSQL = strSQL & " WHERE IdVencimentos = " & CInt(item.SubItems.Item(1).Text)
                strSQL = strSQL & " AND IdLancamentos  = " & CInt(item.SubItems.Item(0).Text)

                Executar(strSQL, True, True, 0)
                GravaRastreamento("LP " & item.SubItems.Item(0).Text & " Adicionado Juros/Desconto/Taxa")
            End If
        Next

        ' The boxes are cleared so the next save falls back to each row's own values.
        txtJuros.Text = ""
        txtDesconto.Text = ""
        txtTaxa.Text = ""

        ' The reload runs even when nothing was checked.
        Me.PreencherListaContasAPagar()
    End Sub

    Private Sub txtJuros_LostFocus(sender As Object, e As System.EventArgs) Handles txtJuros.LostFocus
        txtJuros.Text = Format(txtJuros.Text, "standard")
    End Sub

    Private Sub txtTaxa_LostFocus(sender As Object, e As System.EventArgs) Handles txtTaxa.LostFocus
        txtTaxa.Text = Format(txtTaxa.Text, "standard")
    End Sub


    Private Sub txtDesconto_LostFocus(sender As Object, e As System.EventArgs) Handles txtDesconto.LostFocus
        txtDesconto.Text = Format(txtDesconto.Text, "standard")
    End Sub

    ''' <summary>
    ''' Sends checked rows to frmPagamento only if they are approved and belong to the same supplier
    ''' as the first row sent. Rows of another supplier are passed over silently, and each checked
    ''' row that is not approved shows its own message. For example, checked approved rows of
    ''' suppliers 7, 7 and 9 send only the first two.
    ''' </summary>
    Private Sub btPagar_Click(sender As System.Object, e As System.EventArgs) Handles btPagar.Click
        Dim simPagar As String = ""
        Dim idPessoa As String = ""

        For Each item As ListViewItem In Me.lvListaContasPagar.Items
            If item.Checked = True Then

                If item.SubItems.Item(7).Text = "Aprovado" Then

                    If idPessoa = item.SubItems.Item(12).Text Or idPessoa = "" Then

                        ' Amounts are parsed back with CDbl from the Standard-formatted text of
                        ' columns 5 and 8 to 10.
                        frmPagamento.AdicionarVariosPagto(
                           CInt(item.SubItems.Item(0).Text), CInt(item.SubItems.Item(1).Text),
                           item.SubItems.Item(2).Text, item.SubItems.Item(3).Text,
                           item.SubItems.Item(4).Text, CDbl(item.SubItems.Item(5).Text),
                           CInt(item.SubItems.Item(12).Text), "frmContasPagar",
                           CDbl(item.SubItems.Item(8).Text), CDbl(item.SubItems.Item(9).Text),
                           CDbl(item.SubItems.Item(10).Text))

                        simPagar = "S"
                        idPessoa = item.SubItems.Item(12).Text

                    End If

                Else

                    MsgBox("Existe lançamento não Aprovado.", MsgBoxStyle.Information, "Atenção")

                End If

            End If
        Next

        ' The payment form opens and this form closes only when at least one row was sent.
        If simPagar = "S" Then
            frmPagamento.Show()
            Close()
        End If


    End Sub

    Private Sub btLimparFornecedor_Click(sender As System.Object, e As System.EventArgs) Handles btLimparFornecedor.Click
        txtFornecedor.Text = ""
    End Sub

    ''' <summary>
    ''' chkTudo and chkMesAtual are kept mutually exclusive. With both unchecked, the pickers give
    ''' an explicit date range.
    ''' </summary>
    Private Sub chkTudo_Click(sender As System.Object, e As System.EventArgs) Handles chkTudo.Click
        chkMesAtual.Checked = False
    End Sub

    Private Sub chkMesAtual_Click(sender As System.Object, e As System.EventArgs) Handles chkMesAtual.Click
        chkTudo.Checked = False
    End Sub

    Private Sub lvListaContasPagar_ColumnClick(sender As Object, e As System.Windows.Forms.ColumnClickEventArgs) Handles lvListaContasPagar.ColumnClick
        ' Determine whether the column is the same as the last column clicked.
        If e.Column = Lvw_Column_Sorter.SortColumn Then
            ' Reverse the current sort direction for this column.
            If Lvw_Column_Sorter.Order = SortOrder.Ascending Then
                Lvw_Column_Sorter.Order = SortOrder.Descending
            Else
                Lvw_Column_Sorter.Order = SortOrder.Ascending
            End If
        Else
            ' Set the column number that is to be sorted; default to ascending.
            Lvw_Column_Sorter.SortColumn = e.Column
            Lvw_Column_Sorter.Order = SortOrder.Ascending
        End If

        ' Perform the sort with these new sort options.
        Me.lvListaContasPagar.Sort()
    End Sub

    Private Sub txtValorPag_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtValorPag.KeyPress
        SomenteDouble(e.KeyChar, txtValorPag, False)
    End Sub

    ''' <summary>
    ''' After a confirmation and a login check, deletes each checked launch and its dependent rows
    ''' inside one transaction per row.
    ''' </summary>
    Private Sub BttExcluir_Click_1(sender As System.Object, e As System.EventArgs) Handles BttExcluir.Click
        Dim strSQL As String = ""
        Dim strSQL2 As String = ""
        Dim rsExcluir As New Recordset
        Dim rsExcluir2 As New Recordset
        Dim frmAux As New frmContasPagar

        If MsgBox("Tem certeza que deseja excluir o(s) Lacto(s) selecionado(s) ?", vbQuestion + vbYesNo, vbNullString) = vbNo Then
            Exit Sub
        End If


        ' ShowDialog blocks until the login window closes, and bAcessoRestrito is read afterwards
        ' to decide whether to continue.
        frmLoginAcesso.ShowDialog()

        If bAcessoRestrito = False Then

            MsgBox("Acesso negado !", vbQuestion, vbNullString)

            Exit Sub
        End If

        Dim lExcluir As Boolean

        For Each item_excluir As ListViewItem In lvListaContasPagar.Items

            If item_excluir.Checked = True Then
                lExcluir = True
                'Inicia a transaction

                Executar("START TRANSACTION", True, True, 0)

                ' Only launches with adiantamento = 'N' and simples = 'N' go on to be deleted.
                strSQL2 = "SELECT * FROM `Pagar`"
                strSQL2 = strSQL2 & " Where IdLancamento = " & item_excluir.SubItems.Item(0).Text
                strSQL2 = strSQL2 & " And adiantamento = 'N'"
                strSQL2 = strSQL2 & " And simples = 'N'"
                If Consultar(strSQL2, rsExcluir2, True, True) Then
                    If rsExcluir2.RecordCount > 0 Then

                        strSQL2 = "SELECT * FROM `Pagar`"
                        strSQL2 = strSQL2 & " Where IdLancamento = " & item_excluir.SubItems.Item(0).Text
                        ' Launches with tipodocumento 52 also lose their rows in lacto_tributos,
                        ' matched by IdLanc_trib.
                        strSQL2 = strSQL2 & " And tipodocumento = 52"
                        strSQL2 = strSQL2 & " And simples = 'N'"
                        If Consultar(strSQL2, rsExcluir2, True, True) Then
                            If rsExcluir2.RecordCount > 0 Then

                                Executar("Delete from `lacto_tributos` where IdLanc_trib = " & item_excluir.SubItems.Item(0).Text, True, True, 0)
                            End If
                        End If
                        rsExcluir2.Close()

                        ' Pagar is deleted first, and the result of that Executar call decides the
                        ' rest. On success the dependent tables are cleared and the transaction is
                        ' committed; on failure it is rolled back.
                        If Executar("Delete from `Pagar` where Idlancamento = " & item_excluir.SubItems.Item(0).Text & " AND simples = 'N'", True, True, 0) = True Then

                            ' Removes every installment of the launch, not only the checked one.
                            ' If two checked rows share a launch, the second one finds no Pagar
                            ' row and is skipped.
                            Executar("Delete from `Vencimentos` where Idlancamentos = " & item_excluir.SubItems.Item(0).Text, True, True, 0)
                            Executar("Delete from `PagarValor` where Idlancamento = " & item_excluir.SubItems.Item(0).Text, True, True, 0)
                            Executar("Delete from `PagarCentroCusto` where Idlancamento = " & item_excluir.SubItems.Item(0).Text, True, True, 0)

                            ' Accounting entries are matched by IdTabela together with tabela = 1.
                            Executar("Delete from `Contabilidade` where IdTabela = " & item_excluir.SubItems.Item(0).Text & " And tabela = 1", True, True, 0)
                            Executar("COMMIT", True, True, 0) 'Encerra a transaction

                            GravaRastreamento("LP " & item_excluir.SubItems.Item(0).Text & " Foi Excluido")

                        Else
                            Executar("ROLLBACK", True, True, 0)
                        End If

                    End If
                End If
                ' Closes the recordset that stays open when the first check found no rows.
                If rsExcluir2.State = ObjectStateEnum.adStateOpen Then
                    rsExcluir2.Close()
                End If

            End If

        Next

        ' The success message and the reload follow whenever any row was checked.
        If lExcluir Then
            MsgBox("Registros Excluidos com sucesso.", MsgBoxStyle.Information, vbNullString)
            Me.PreencherListaContasAPagar()
        End If


    End Sub

End Class
End Namespace
