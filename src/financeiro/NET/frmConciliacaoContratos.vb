' Builds a form for reassigning the contract or the cost center of accounts-payable entries. The
' filters build a MySQL query that fills lvListaConciliacaoContratos. btnAplicar_Click then writes
' one chosen contract or cost center to every checked row and reloads the list. The cost-center
' and contract searches are passed the names of the public Localizar* methods, which fill either
' the filter fields or txtOpcao. The strPesqOpcaoCC flag decides which of those two targets a
' cost-center pick fills. The list's column order is shared by the loader, the apply step and the
' printout.
Imports Financeiro.NET.modPesquisa
Imports Financeiro.NET.modLocal
Imports ADODB
Imports Modulos

Namespace Financeiro.NET
Public Class frmConciliacaoContratos

    ''' <summary>
    ''' Set True by btnPesqOpcoes_Click and False by btPesqCentroCusto_Click before each opens the
    ''' same cost-center search. LocalizarCentroCusto reads it to choose between txtOpcao and the
    ''' filter fields.
    ''' </summary>
    Dim strPesqOpcaoCC As Boolean

    ''' <summary>
    ''' Index of the list row the next printed page starts at.
    ''' </summary>
    Dim linhaImpressao As Integer

    Private Sub frmConciliacaoContratos_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' txtOpcao is filled only by the search callbacks, never typed into.
        txtOpcao.ReadOnly = True

        ' Users whose menu profile equals IdConsulta can list and print but never apply.
        ' PreencherListaConciliacaoContratos keeps the same rule when it re-enables the button.
        If classPrincipal.usuario.perfil_menus = modLocal.IdConsulta Then
            btnAplicar.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' Doubles each backslash and each single quote so the value stays inside a quoted SQL literal.
    ''' For example, O'Brien becomes O''Brien. Backslashes are doubled first so the quote doubling
    ''' is not affected.
    ''' </summary>
    Private Function EscapaSQL(ByVal valor As String) As String
        Return Replace(Replace(valor, "\", "\\"), "'", "''")
    End Function

    ''' <summary>
    ''' Rebuilds the query from the current filters and repopulates the list. The INNER JOIN on
    ''' pagarcentrocusto yields one row per entry and cost center, so an entry split across two cost
    ''' centers appears twice. Column order here is relied on by btnAplicar_Click and
    ''' PrintDocument1_PrintPage: 0 id, 1 date, 2 description, 3 supplier, 4 document, 5 value, 6
    ''' contract, 7 cost-center code, 8 cost-center description.
    ''' </summary>
    Private Sub PreencherListaConciliacaoContratos()

        Dim SQLString As String = ""
        Dim rst As New Recordset
        Dim Item As ListViewItem

        SQLString = "Select Pagar.IdLancamento, Pagar.DataLancamento, Pagar.Fornecedor, Pagar.Descricao, Pagar.NumeroDocumento, Pagar.ValorDocumento, pagar.Contrato, " & _
                " pagarcentrocusto.idPagarcentrocusto, pagarcentrocusto.IdLancamento, " & _
                "Centro_Custo.id_string, Centro_Custo.Descricao As ccdescricao,Pagar.Fornecedor, fornec.nome as NomeFornecedor"

        SQLString = SQLString & " From Pagar"
        SQLString = SQLString & " INNER Join pagarcentrocusto ON pagar.IdLancamento = pagarcentrocusto.IdLancamento"
        SQLString = SQLString & " INNER Join centro_custo ON pagarcentrocusto.IdCentroCusto = centro_custo.id"
        ' Suppliers live in the database named by classPrincipal.strBD_Fornecedor. LEFT JOIN keeps
        ' entries whose supplier has no match, leaving NomeFornecedor null.
        SQLString = SQLString & " LEFT JOIN " & classPrincipal.strBD_Fornecedor & ".`fornecedor` fornec ON Pagar.Fornecedor = fornec.Id "

        ' The date range is always applied and both ends are inclusive.
        SQLString = SQLString & "  Where DataLancamento BETWEEN '" & Format(dtpInicial.Value, "yyyy-MM-dd") & "' And '" & Format(dtpFinal.Value, "yyyy-MM-dd") & "'"

        ' The value range is used only when both bounds are numeric; one filled bound alone is
        ' ignored. CDbl parses in the current culture and the invariant ToString writes a dot
        ' decimal. So 1234,5 under a comma-decimal culture reaches SQL as 1234.5.
        If IsNumeric(txtValorDe.Text) And IsNumeric(txtValorAte.Text) Then
            SQLString = SQLString & " And Pagar.ValorDocumento BETWEEN " & CDbl(txtValorDe.Text).ToString(System.Globalization.CultureInfo.InvariantCulture) & " And " & CDbl(txtValorAte.Text).ToString(System.Globalization.CultureInfo.InvariantCulture)
        End If

        If Trim(txtNumeroDocumento.Text) <> "" Then
            SQLString = SQLString & " And Pagar.NumeroDocumento Like '%" & EscapaSQL(Trim(txtNumeroDocumento.Text)) & "%' "
        End If

        If Trim(txtHistorico.Text) <> "" Then
            SQLString = SQLString & " AND Pagar.Descricao  LIKE '%" & EscapaSQL(Trim(txtHistorico.Text)) & "%' "
        End If

        If Trim(txtCodigoCentroCusto.Text) <> "" And IsNumeric(Trim(txtCodigoCentroCusto.Text)) Then
            ' CDbl drops the zero padding that LocalizarCentroCusto adds, so 00012 is sent as 12.
            SQLString = SQLString & " And Centro_Custo.Id = " & Trim(CDbl(txtCodigoCentroCusto.Text))
        End If

        ' Only Pagar rows whose Simples column is 'N' are listed.
        SQLString = SQLString & " And Pagar.Simples = 'N'"

        SQLString = SQLString & " ORDER BY Pagar.DataLancamento "

        ' If the query fails, the list and buttons stay as they were. The recordset is still
        ' closed below.
        If classMySQL.Consultar(SQLString, rst, True, True) Then
            If rst.RecordCount > 0 Then

                btnPesqOpcoes.Enabled = True
                ' Search options and apply are enabled only when there are rows; apply also keeps
                ' the read-only profile rule from the Load handler.
                btnAplicar.Enabled = (classPrincipal.usuario.perfil_menus <> modLocal.IdConsulta)

                LimpaListaConciliacaoContratos()
                Item = New ListViewItem

                While Not rst.EOF()

                    ' The id is zero-padded to five digits, for example 42 becomes 00042.
                    ' btnAplicar_Click parses it back with CInt.
                    Item = lvListaConciliacaoContratos.Items.Add(Format(rst.Fields("IdLancamento").Value, "00000"), 0)

                    Item.SubItems.Add(Format(rst.Fields("DataLancamento").Value, "dd/MM/yyyy"))
                    Item.SubItems.Add(rst.Fields("Descricao").Value.ToString)

                    ' With no matching supplier, the supplier column stays blank instead of
                    ' showing the bare id.
                    If Not IsDBNull(rst.Fields("NomeFornecedor").Value) Then
                        Item.SubItems.Add(Format(rst.Fields("Fornecedor").Value, "00000") + " - " + rst.Fields("NomeFornecedor").Value.ToString)
                    Else
                        Item.SubItems.Add("")
                    End If


                    Item.SubItems.Add(rst.Fields("NumeroDocumento").Value.ToString)
                    ' The Standard format gives thousands separators and two decimals.
                    Item.SubItems.Add(Format(rst.Fields("ValorDocumento").Value, "Standard"))
                    Item.SubItems.Add(rst.Fields("Contrato").Value.ToString)
                    Item.SubItems.Add(rst.Fields("id_string").Value.ToString)
                    Item.SubItems.Add(rst.Fields("ccdescricao").Value.ToString)

                    rst.MoveNext()
                End While

            Else

                ' An empty result disables both action buttons so nothing can be applied to a
                ' blank list.
                btnPesqOpcoes.Enabled = False
                btnAplicar.Enabled = False

                LimpaListaConciliacaoContratos()

            End If
        End If

        rst.Close()

    End Sub
    Private Sub btFechar_Click_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles btFechar.Click
        Me.Close()
    End Sub

    Private Sub chkSeleciona_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkSeleciona.CheckedChanged

        ' Checking or unchecking every row; btnAplicar_Click also triggers this by clearing the
        ' box after saving.
        If chkSeleciona.Checked Then
            chkSeleciona.Text = "Desmarca Tudo"
            For Each x As ListViewItem In lvListaConciliacaoContratos.Items
                x.Checked = True
            Next
        Else
            chkSeleciona.Text = "Marca Tudo"
            For Each x As ListViewItem In lvListaConciliacaoContratos.Items
                x.Checked = False
            Next
        End If

    End Sub

    Private Sub btFechar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btFechar.Click
        Me.Close()
    End Sub

    Private Sub btnPesqOpcoes_Click(sender As Object, e As System.EventArgs) Handles btnPesqOpcoes.Click

        ' The radio button picks which search opens; only the cost-center search sets
        ' strPesqOpcaoCC so its result goes to txtOpcao.
        If rdoCentroCusto.Checked Then
            strPesqOpcaoCC = True
            PesquisarCentroCusto(Me, "LocalizarCentroCusto", "ativo=1")
        Else
            PesquisarContrato(Me, "LocalizarContrato", "")
        End If

        txtOpcao.ReadOnly = True

    End Sub

    ''' <summary>
    ''' Callback for the contract search. If no contract has this id, txtOpcao keeps its previous
    ''' text.
    ''' </summary>
    Public Sub LocalizarContrato(id As Double)
        Dim strSQLString As String = "select * from `contrato` where id=" & id
        Dim rst = New Recordset

        If classMySQL.Consultar(strSQLString, rst, True, True) Then
            If rst.RecordCount > 0 Then
                txtOpcao.Text = rst.Fields("contrato").Value.ToString
            End If
        End If
        rst.Close()

    End Sub

    ''' <summary>
    ''' Checks that the typed contract or cost center exists, then updates each checked row by its
    ''' entry id. Nothing is written if the lookup finds no record. When nothing is checked, a
    ''' message appears only if the list has rows.
    ''' </summary>
    Private Sub btnAplicar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAplicar.Click

        Dim strSQLString As String = ""
        Dim gravou_algum_contrato As Boolean = False
        Dim Iid As Integer
        Dim strIdString As String
        Dim strDescricao As String
        Dim strId As String

        Dim rst As New Recordset

        If Trim(txtOpcao.Text) = "" Then
            If rdoCentroCusto.Checked Then
                MsgBox("Digite o Centro de Custo!", MsgBoxStyle.Exclamation)
            Else
                MsgBox("Digite o Contrato!", MsgBoxStyle.Exclamation)
            End If
            txtOpcao.Focus()
            Exit Sub
        End If

        'Centro de Custo
        If rdoCentroCusto.Checked And Trim(txtOpcao.Text) <> "" Then
            ' The stored id_string is compared with its dots removed by REPLACE; a stored
            ' 1.02.003, for example, is compared as 102003.
            strId = LimpaConta(Trim(txtOpcao.Text))
            strSQLString = "SELECT *   "
            strSQLString = strSQLString & " FROM Centro_Custo "
            strSQLString = strSQLString & "  WHERE REPLACE(id_string,'.','') = '" & EscapaSQL(Trim(strId)) & "' "

            If classMySQL.Consultar(strSQLString, rst, False, True) Then
                If rst.RecordCount > 0 Then
                    Iid = rst.Fields("id").Value
                    strIdString = rst.Fields("id_string").Value
                    strDescricao = rst.Fields("descricao").Value

                    For Each x As ListViewItem In lvListaConciliacaoContratos.Items
                        If x.Checked Then
                            gravou_algum_contrato = True
                            ' Updates every pagarcentrocusto row of the entry, so an entry listed
                            ' once per cost center gets the same new cost center on all its rows.
                            strSQLString = "UPDATE pagarcentrocusto set "
                            strSQLString = strSQLString & " IdCentroCusto = " & Iid & ","
                            strSQLString = strSQLString & " codigo = '" & EscapaSQL(strIdString) & "',"
                            strSQLString = strSQLString & " descricao = '" & EscapaSQL(strDescricao) & "'"

                            ' Column 0 holds the zero-padded id; CInt turns 00042 back into 42.
                            strSQLString = strSQLString & " WHERE pagarcentrocusto.IdLancamento = " & CInt(x.SubItems(0).Text)
                            classMySQL.Executar(strSQLString, True, True, 0)
                        End If
                    Next
                Else
                    MsgBox("Centro de Custo informado não encontrado!", MsgBoxStyle.Information, "Atenção")
                    txtOpcao.Focus()
                    ' The recordset is closed before the early exit because the shared Close below
                    ' is skipped.
                    rst.Close()
                    Exit Sub
                End If
            End If
            rst.Close()

        ElseIf rdoContrato.Checked And Trim(txtOpcao.Text) <> "" Then
            'Contrato
            strSQLString = "SELECT * "
            strSQLString = strSQLString & " FROM Contrato "
            ' The contract must exist, but the update writes the typed text, not the value read
            ' from the table.
            strSQLString = strSQLString & "  WHERE Contrato = '" & EscapaSQL(Trim(txtOpcao.Text)) & "' "

            If classMySQL.Consultar(strSQLString, rst, False, True) Then
                If rst.RecordCount > 0 Then
                    For Each x As ListViewItem In lvListaConciliacaoContratos.Items
                        If x.Checked Then
                            gravou_algum_contrato = True
                            strSQLString = "UPDATE Pagar "
                            strSQLString = strSQLString & " SET Contrato = '" & EscapaSQL(Trim(txtOpcao.Text)) & "' "
                            strSQLString = strSQLString & " WHERE Pagar.IdLancamento = " & CInt(x.SubItems(0).Text)
                            classMySQL.Executar(strSQLString, True, True, 0)
                        End If
                    Next
                Else
                    MsgBox("Contrato informado não encontrado!", MsgBoxStyle.Information, "Atenção")
                    txtOpcao.Focus()
                    rst.Close()
                    Exit Sub
                End If
            End If
            rst.Close()

        End If

        If gravou_algum_contrato Then
            ' Both statements after Then are under the single-line If. Unchecking fires
            ' chkSeleciona_CheckedChanged, which clears every row's check before the list is
            ' reloaded.
            If chkSeleciona.Checked Then chkSeleciona.Text = "Marca Tudo" : chkSeleciona.Checked = False
            txtOpcao.Text = ""
            MsgBox("Registro(s) gravado(s) com sucesso.", MsgBoxStyle.Information, "Concluído")
            ' The list is reloaded so the changed contract and cost-center columns show the saved
            ' values.
            Call PreencherListaConciliacaoContratos()
        Else
            If lvListaConciliacaoContratos.Items.Count > 0 Then
                MsgBox("É preciso selecionar pelo menos um registro.", MsgBoxStyle.Information, "Atenção")
            End If
        End If

    End Sub

    Private Function LimpaListaConciliacaoContratos()
        ' Items are copied into an array first so removing them does not change the collection
        ' being enumerated.
        For Each x In lvListaConciliacaoContratos.Items.Cast(Of ListViewItem)().ToArray()
            x.Remove()
        Next
    End Function

    Private Sub btPesquisar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btPesquisar.Click
        PreencherListaConciliacaoContratos()
    End Sub

    Private Sub txtValorDe_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtValorDe.KeyPress
        ' SomenteDouble is given each typed character of the lower value bound.
        Call classPrincipal.SomenteDouble(e.KeyChar, txtValorDe, False)
    End Sub

    Private Sub txtValorDe_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtValorDe.LostFocus
        If txtValorDe.Text <> "" Then
            ' Re-displays the bound with the Standard named format once the field loses focus.
            txtValorDe.Text = Format(txtValorDe.Text, "standard")
        End If
    End Sub

    Private Sub txtValorAte_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtValorAte.KeyPress
        Call classPrincipal.SomenteDouble(e.KeyChar, txtValorAte, False)
    End Sub

    Private Sub txtValorAte_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtValorAte.LostFocus
        If txtValorAte.Text <> "" Then
            txtValorAte.Text = Format(txtValorAte.Text, "standard")
        End If
    End Sub


    Private Sub btImprimir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btImprimir.Click

        If PrintDialog1.ShowDialog = DialogResult.OK Then
            ' PrintPage resumes from linhaImpressao. It must go back to 0 before each print, or a
            ' new job would start where the last one stopped.
            linhaImpressao = 0
            PrintDocument1.Print()
        End If

    End Sub

    ''' <summary>
    ''' Rows that pass MarginBounds.Bottom go on to the next page. Each row sits one list-font height below the previous,
    ''' starting at MarginBounds.Top; with the default 100-unit margins the first row lands at
    ''' y=100, just under the headers at y=80. Row offsets must match the header offsets.
    ''' </summary>
    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage

        Dim pPen As Pen = New Pen(Color.Black, 1)

        Dim leftMargin, rightMargin, topMargin As Single

        Dim contador As Integer
        Dim tLeft As Single
        Dim tTop As Single
        Dim tFont As Font

        Dim strHistorico As String = ""
        Dim strFornecedor As String = ""
        Dim strDocumento As String = ""

        Dim Aguarde As New frmAguarde("Aguarde! Imprimindo...")
        Aguarde.Show(Me)

        ' Margins are pushed 60 units outward on each side to widen the printable row.
        leftMargin = e.MarginBounds.Left - 60 : rightMargin = e.MarginBounds.Right + 60
        topMargin = 110

        contador = 0
        tLeft = e.MarginBounds.Left - 60 : tTop = e.MarginBounds.Top
        tFont = lvListaConciliacaoContratos.Font

        e.Graphics.DrawString("Relatório Contas a Pagar", New Font("arial", 10, FontStyle.Bold), Brushes.Blue, leftMargin + 290, 50, New StringFormat)
        e.Graphics.DrawLine(pPen, leftMargin, 70, rightMargin, 70)
        e.Graphics.DrawString("Nº Lancto", New Font("arial", 9, FontStyle.Bold), Brushes.Black, leftMargin, 80, New StringFormat)
        e.Graphics.DrawString("Data", New Font("arial", 9, FontStyle.Bold), Brushes.Black, leftMargin + 75, 80, New StringFormat)
        e.Graphics.DrawString("Histórico", New Font("arial", 9, FontStyle.Bold), Brushes.Black, leftMargin + 150, 80, New StringFormat)
        e.Graphics.DrawString("Fornecedor", New Font("arial", 9, FontStyle.Bold), Brushes.Black, leftMargin + 275, 80, New StringFormat)
        e.Graphics.DrawString("Documento", New Font("arial", 9, FontStyle.Bold), Brushes.Black, leftMargin + 370, 80, New StringFormat)
        e.Graphics.DrawString("Valor R$", New Font("arial", 9, FontStyle.Bold), Brushes.Black, leftMargin + 460, 80, New StringFormat)
        e.Graphics.DrawString("Contrato", New Font("arial", 9, FontStyle.Bold), Brushes.Black, leftMargin + 540, 80, New StringFormat)
        e.Graphics.DrawString("Cód. Centro Custo", New Font("arial", 9, FontStyle.Bold), Brushes.Black, leftMargin + 640, 80, New StringFormat)

        Dim fonteLinha As New Font("arial", 8, FontStyle.Regular)
        For Each lvLinha As ListViewItem In lvListaConciliacaoContratos.Items

            ' Rows already printed on earlier pages are skipped; contador counts only the rows on
            ' this page.
            If lvLinha.Index < linhaImpressao Then Continue For

            ' Spacing uses the list control's font height even though rows are drawn in Arial 8.
            topMargin = tTop + (contador * tFont.GetHeight(e.Graphics))

            ' The contador > 0 test always prints at least one row per page. Otherwise a row
            ' taller than the page would request new pages forever.
            If contador > 0 AndAlso topMargin + tFont.GetHeight(e.Graphics) > e.MarginBounds.Bottom Then
                linhaImpressao = lvLinha.Index
                e.HasMorePages = True
                Exit For
            End If

            ' Columns are cut to 14 characters plus "...", so a 20-character description prints as
            ' 17 characters. A trimmed length of 14 or more means the raw text is at least 14
            ' long, so Substring cannot overrun.
            If lvLinha.SubItems(2).Text.Trim.Length < 14 Then
                strHistorico = lvLinha.SubItems(2).Text
            Else
                strHistorico = lvLinha.SubItems(2).Text.Substring(0, 14) + "..."
            End If

            If lvLinha.SubItems(3).Text.Trim.Length < 13 Then
                strFornecedor = lvLinha.SubItems(3).Text
            Else
                strFornecedor = lvLinha.SubItems(3).Text.Substring(0, 13) + "..."
            End If

            If lvLinha.SubItems(4).Text.Trim.Length < 14 Then
                strDocumento = lvLinha.SubItems(4).Text
            Else
                strDocumento = lvLinha.SubItems(4).Text.Substring(0, 14) + "..."
            End If

            ' Row x offsets equal the header offsets because tLeft equals leftMargin. Column 8,
            ' the cost-center description, is not printed.
            e.Graphics.DrawString(lvLinha.SubItems(0).Text, fonteLinha, Brushes.Black, tLeft, topMargin, New StringFormat)
            e.Graphics.DrawString(lvLinha.SubItems(1).Text, fonteLinha, Brushes.Black, tLeft + 75, topMargin, New StringFormat)
            e.Graphics.DrawString(strHistorico, fonteLinha, Brushes.Black, tLeft + 150, topMargin, New StringFormat)
            e.Graphics.DrawString(strFornecedor, fonteLinha, Brushes.Black, tLeft + 275, topMargin, New StringFormat)
            e.Graphics.DrawString(strDocumento, fonteLinha, Brushes.Black, tLeft + 370, topMargin, New StringFormat)
            e.Graphics.DrawString(lvLinha.SubItems(5).Text, fonteLinha, Brushes.Black, tLeft + 460, topMargin, New StringFormat)
            e.Graphics.DrawString(lvLinha.SubItems(6).Text, fonteLinha, Brushes.Black, tLeft + 540, topMargin, New StringFormat)
            e.Graphics.DrawString(lvLinha.SubItems(7).Text, fonteLinha, Brushes.Black, tLeft + 640, topMargin, New StringFormat)

            contador += 1

        Next
        fonteLinha.Dispose()

        ' The wait form is opened and closed once for each page printed.
        Aguarde.Close()

    End Sub

    Private Sub txtCodigoStringCentroCusto_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCodigoStringCentroCusto.KeyDown

        ' Enter looks the cost center up by its dotted code; F3 opens the search instead.
        If e.KeyCode = Keys.Enter And (txtCodigoStringCentroCusto.Text.Length > 0) Then
            LocalizarCentroCustoString(txtCodigoStringCentroCusto.Text)
        ElseIf e.KeyCode = Keys.F3 Then
            modPesquisa.PesquisarCentroCusto(Me, "LocalizarCentroCustoString", "")
        End If

    End Sub

    ''' <summary>
    ''' Callback for the cost-center search. The three filter fields are cleared even when the
    ''' result goes to txtOpcao. A filter chosen earlier is therefore lost when a cost center is
    ''' picked for applying.
    ''' </summary>
    Public Sub LocalizarCentroCusto(id As Double)
        Dim strSQLString As String = "Select * from centro_custo where id=" & id & " And ativo=1"
        Dim rst = New Recordset

        txtCodigoCentroCusto.Text = ""
        txtCodigoStringCentroCusto.Text = ""
        txtDescrCentroCusto.Text = ""

        If classMySQL.Consultar(strSQLString, rst, True, True) Then
            If rst.RecordCount > 0 Then
                If strPesqOpcaoCC And rdoCentroCusto.Checked Then
                    txtOpcao.Text = rst.Fields("id_string").Value.ToString
                Else
                    ' Padding the id to five digits is for display; the filter in
                    ' PreencherListaConciliacaoContratos converts it back to a number.
                    txtCodigoCentroCusto.Text = Format(id, "00000")
                    txtCodigoStringCentroCusto.Text = rst.Fields("id_string").Value.ToString
                    txtDescrCentroCusto.Text = rst.Fields("descricao").Value.ToString
                End If
            End If
        End If
        rst.Close()

    End Sub

    Public Sub LocalizarCentroCustoString(id_string As String)

        ' Only active, analytic cost centers match here, while the id lookup requires only
        ' ativo=1. If nothing matches, the three fields stay empty.
        Dim strSQLString As String = "Select * from centro_custo where id_string='" & EscapaSQL(id_string) & "' and ativo=1 And analitico=1"
        Dim rst = New Recordset

        txtCodigoCentroCusto.Text = ""
        txtCodigoStringCentroCusto.Text = ""
        txtDescrCentroCusto.Text = ""

        If classMySQL.Consultar(strSQLString, rst, True, True) Then
            If rst.RecordCount > 0 Then
                txtCodigoCentroCusto.Text = Format(rst.Fields("id").Value, "00000")
                txtCodigoStringCentroCusto.Text = id_string
                txtDescrCentroCusto.Text = rst.Fields("descricao").Value.ToString
            End If
        End If
        rst.Close()

    End Sub


    Private Sub btPesqCentroCusto_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btPesqCentroCusto.Click

        ' Clearing the flag sends the search result to the filter fields instead of txtOpcao.
        strPesqOpcaoCC = False
        PesquisarCentroCusto(Me, "LocalizarCentroCusto", "ativo=1")

    End Sub

    Private Sub btLimparCentroCusto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btLimparCentroCusto.Click
        txtCodigoStringCentroCusto.Text = ""
        txtCodigoCentroCusto.Text = ""
        txtDescrCentroCusto.Text = ""
        txtCodigoStringCentroCusto.Focus()
    End Sub


    Private Sub rdoContrato_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles rdoContrato.CheckedChanged
        ' Each handler relabels the group only for the button being checked, so the unchecked
        ' event from the other button changes nothing.
        If rdoContrato.Checked Then
            grpOpcoes.Text = "Contrato:"
        End If
    End Sub

    Private Sub rdoCentroCusto_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles rdoCentroCusto.CheckedChanged
        If rdoCentroCusto.Checked Then
            grpOpcoes.Text = "Centro de Custo:"
        End If
    End Sub

    Private Sub frmConciliacaoContratos_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                ' Enter is turned into Tab so pressing it moves focus to the next control.
                SendKeys.Send("{Tab}")
        End Select
    End Sub

End Class
End Namespace
