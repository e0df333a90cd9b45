Imports ADODB
Imports Modulos
Imports Modulos.classPrincipal
Imports Modulos.classMySQL

Namespace Financeiro.NET
Partial Public Class frmPagamento
    Inherits System.Windows.Forms.Form

    ' The handlers and lookups below mirror frmRecebimento (Localizar, Parcelas); the payment side reads
    ' Outros/VencimentosBaixa/Vencimentos/Pagar where the receipt reads Outras/RecebimentosBaixa/
    ' Recebimentos/Receber.

    Private Sub frmPagamento_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        'carregar tipo de pagamento no combo
        CarregarTipoPagamento(cmbTipoPagamento, CStr(1), CStr(100))

        ' A query-only profile can view records but cannot save or delete them.
        If usuario.perfil_menus = IdConsulta Then
            ' Only these two buttons are switched off for that profile. Novo, Contabilização and
            ' the lookups stay enabled.
            Me.BttSalvar.Enabled = False
            Me.BttExcluir.Enabled = False
        End If
    End Sub

    Private Sub frmPagamento_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            ' Enter moves focus to the next control, like Tab.
            Case Keys.Enter
                ' SendKeys acts on whichever control has focus, so Enter moves on from any field
                ' just as Tab would.
                SendKeys.Send("{Tab}")
        End Select
    End Sub

    ''' <summary>
    ''' Runs from txtCodFavorecido_KeyDown on Enter and, by name, from the supplier search that
    ''' btnPesqFavorecido or F3 opens. Only code and name are cleared first, so if the id is unknown
    ''' or inactive both end up empty while txtContaContabilFor keeps its previous value.
    ''' </summary>
    Public Sub LocalizarFavorecido(id As Double)

        Dim strSQL As String
        Dim rdFornecedor As New Recordset

        ' Only active suppliers are found. A found code is shown zero-padded to five digits.
        strSQL = "select nome, conta_ctb from " & classPrincipal.strBD_Fornecedor & ".fornecedor where id=? and ativo = 1"

        txtCodFavorecido.Text = ""
        txtDescricaoFavorecido.Text = ""

        ' The id is bound to the ? placeholder. The recordset is closed only when the query ran.
        If classMySQL.ConsultarParametros(strSQL, rdFornecedor, id) Then
            If rdFornecedor.RecordCount > 0 Then
                txtCodFavorecido.Text = Format(id, "00000")
                txtDescricaoFavorecido.Text = rdFornecedor.Fields("nome").Value.ToString
                ' SalvarContabil debits this account, so a payee picked here brings its account.
                txtContaContabilFor.Text = rdFornecedor.Fields("conta_ctb").Value.ToString
            End If
            rdFornecedor.Close()
        End If

    End Sub

    ''' <summary>
    ''' Runs by name from the account search that btPesqContaCorrente opens. That search passes
    ''' ativo=1, but this query itself does not filter on ativo. All four bank fields are cleared
    ''' first, so a miss leaves every one of them empty.
    ''' </summary>
    Public Sub LocalizarContaCorrente(id As Double)

        Dim strSQL As String
        Dim rdConta As New Recordset

        strSQL = "select * from conta_corrente where id=?"

        txtCodigoBanco.Text = ""
        txtContaCorrente.Text = ""
        txtAgencia.Text = ""
        txtContaContabilBanco.Text = ""

        If classMySQL.ConsultarParametros(strSQL, rdConta, id) Then
            If rdConta.RecordCount > 0 Then
                txtCodigoBanco.Text = rdConta.Fields("numero_banco").Value.ToString
                txtAgencia.Text = rdConta.Fields("agencia").Value.ToString
                txtContaCorrente.Text = rdConta.Fields("conta_corrente").Value.ToString
                txtContaContabilBanco.Text = rdConta.Fields("conta_contabil").Value.ToString
            End If
            rdConta.Close()
        End If

    End Sub

    ''' <summary>
    ''' Unlike LocalizarFavorecido, this also clears the supplier's accounting account.
    ''' </summary>
    Private Sub btLimparFavorecido_Click(sender As System.Object, e As System.EventArgs) Handles btLimparFavorecido.Click
        txtCodFavorecido.Text = ""
        txtDescricaoFavorecido.Text = ""
        txtContaContabilFor.Text = ""
        txtCodFavorecido.Focus()
    End Sub

    Private Sub btnPesqFavorecido_Click(sender As Object, e As EventArgs) Handles btnPesqFavorecido.Click
        PesquisarFornecedor(Me, "LocalizarFavorecido", "fornecedor=1 and ativo=1")
    End Sub

    ''' <summary>
    ''' The payment id, total, date and status are copied into frmContabilizacao before Show, so
    ''' they are already set when it appears. Show is not modal, so this method returns at once.
    ''' </summary>
    Private Sub BttContabilizacao_Click(sender As System.Object, e As System.EventArgs) Handles BttContabilizacao.Click

        ' With no saved payment there is nothing to post, so the accounting form is not opened.
        If txtCodigoPrincipal.Text = "" Then
            Exit Sub
        End If

        frmContabilizacao.txtCodigoPrincipal.Text = txtCodigoPrincipal.Text
        frmContabilizacao.txtValorCusto.Text = txtValorTotPagto.Text
        frmContabilizacao.dtDataLancamento.Value = dtpData.Value
        frmContabilizacao.LblStatus.Text = LblStatus.Text
        frmContabilizacao.Tag = 5
        frmContabilizacao.Show()

    End Sub

    Private Sub BttFecha_Click(sender As System.Object, e As System.EventArgs) Handles BttFecha.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' The total is rebuilt from every grid row on each call, so it stays right after adds.
    ''' </summary>
    Private Sub TotalizarPagto()

        Dim wValor As Double

        txtValorTotPagto.Text = "0,00"
        For i = 0 To lvItem.Items.Count - 1
            ' Column 5 holds the amount paid (AdicionarPagto and AdicionarVariosPagto).
            wValor = lvItem.Items(i).SubItems(5).Text
            ' The text and the Double are added as numbers. Rows of 100,00 and 50,50 give 0 + 100
            ' = "100,00", then 100 + 50,5 = "150,50".
            txtValorTotPagto.Text = Format(txtValorTotPagto.Text + wValor, "standard")
        Next

    End Sub

    ''' <summary>
    ''' The codes of the lançamentos already in the grid are passed as the search's last argument.
    ''' For rows 00012 and 00015 this gives "'00012', '00015', ''".
    ''' </summary>
    Private Sub btPesqLanc_Click(sender As System.Object, e As System.EventArgs) Handles btPesqLanc.Click

        Dim wcriterios As String = ""

        For Each LV As ListViewItem In lvItem.Items
            wcriterios = wcriterios & "'" & LV.Text & "', "
        Next
        ' The closing '' keeps the quoted list valid when the grid is empty.
        wcriterios = wcriterios & "''"

        ' The edit fields are cleared before the search, so the instalment the user picks fills an
        ' empty form through LocalizarVencPagar.
        txtIdLan.Text = ""
        txtIdVenc.Text = ""
        txtVenc.Text = ""
        txtDoc.Text = ""
        txtValorLanc.Text = ""
        txtValorPagto.Text = ""
        txtHistorico.Text = ""

        PesquisarVencPagar(Me, "LocalizarVencPagar", "", wcriterios)

    End Sub

    ''' <summary>
    ''' Fills the instalment fields from one due date of a payable (the id PesquisarVencPagar
    ''' returns is IdVencimentos), then the payee and the history as LocalizarLancamentoPagar does.
    ''' </summary>
    Public Sub LocalizarVencPagar(ByVal id As Double)
        Dim rs As New Recordset
        If ConsultarParametros("SELECT IdLancamentos FROM `Vencimentos` WHERE IdVencimentos = ?", rs, id) Then
            If rs.RecordCount > 0 Then
                Dim idLancamento As Double = rs.Fields("IdLancamentos").Value
                rs.Close()
                ' LocalizarLancamentoPagar fills the payee and the first open instalment of the
                ' payable, which may differ from the one chosen. If that payable has no open
                ' instalment, it fills nothing.
                LocalizarLancamentoPagar(idLancamento)
                Dim rsVenc As New Recordset
                ' The chosen instalment is read again, without the finalizado filter, and
                ' overwrites the instalment fields that were just filled.
                If ConsultarParametros("SELECT * FROM `Vencimentos` WHERE IdVencimentos = ?", rsVenc, id) Then
                    If rsVenc.RecordCount > 0 Then
                        txtIdVenc.Text = Format(rsVenc.Fields("IdVencimentos").Value, "00000")
                        txtVenc.Text = Format(rsVenc.Fields("DataVencimento").Value, "dd/MM/yyyy")
                        txtDoc.Text = rsVenc.Fields("Documento").Value.ToString
                        txtValorLanc.Text = Format(rsVenc.Fields("ValorPagar").Value, "Standard")
                        txtValorPagto.Text = Format(rsVenc.Fields("ValorPagar").Value, "Standard")
                        ' The history is rebuilt because txtDoc now holds the chosen instalment's
                        ' document. It uses whatever payee name the form holds at this point.
                        txtHistorico.Text = GetConfig("historico.pagto", Nothing, "", "") & txtDoc.Text & " - " & UCase(txtDescricaoFavorecido.Text)
                    End If
                    rsVenc.Close()
                End If
                ' rs was already closed above, so leaving here skips the second Close further
                ' down.
                Exit Sub
            End If
            rs.Close()
        End If
    End Sub

    Private Sub btPesqContaCorrente_Click(sender As System.Object, e As System.EventArgs) Handles btPesqContaCorrente.Click
        ' LocalizarContaCorrente is called by name with the id of the account picked in the
        ' search.
        PesquisarContaCorrente(Me, "LocalizarContaCorrente", "ativo=1")
    End Sub

    Private Sub btLimparCC_Click(sender As System.Object, e As System.EventArgs) Handles btLimparCC.Click
        txtCodigoBanco.Text = ""
        txtAgencia.Text = ""
        txtContaCorrente.Text = ""
        txtContaContabilBanco.Text = ""
        txtCodigoBanco.Focus()
    End Sub

    Private Sub txtCodigoBanco_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtCodigoBanco.KeyPress
        classPrincipal.SomenteInteger(e.KeyChar, txtCodigoBanco, False)
    End Sub

    Private Sub txtCodFavorecido_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtCodFavorecido.KeyDown
        ' Checking the length stops CDbl from running on an empty field. F3 opens the same search
        ' as btnPesqFavorecido.
        If e.KeyCode = Keys.Enter And CInt(txtCodFavorecido.Text.Length) > 0 Then
            LocalizarFavorecido(CDbl(txtCodFavorecido.Text))
        ElseIf e.KeyCode = Keys.F3 Then
            PesquisarFornecedor(Me, "LocalizarFavorecido", "fornecedor=1 And ativo=1")
        End If
    End Sub

    Private Sub txtCodFavorecido_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtCodFavorecido.KeyPress
        classPrincipal.SomenteInteger(e.KeyChar, txtCodFavorecido, False)
    End Sub

    Private Sub BttNovo_Click(sender As System.Object, e As System.EventArgs) Handles BttNovo.Click

        txtCodigo.Text = ""
        ' Clearing txtCodigoPrincipal makes Previous and Next start again from the lowest or
        ' highest payment, and makes BttContabilizacao do nothing. The date and the two
        ' accounting-account fields are not reset here.
        txtCodigoPrincipal.Text = ""
        cmbTipoPagamento.Text = ""
        txtNChequeDoc.Text = ""
        txtCodFavorecido.Text = ""
        txtDescricaoFavorecido.Text = ""
        txtCodigoBanco.Text = ""
        txtAgencia.Text = ""
        txtContaCorrente.Text = ""
        txtIdLan.Text = ""
        txtIdVenc.Text = ""
        txtVenc.Text = ""
        txtDoc.Text = ""
        txtHistorico.Text = ""
        txtValorLanc.Text = ""
        txtValorPagto.Text = ""
        txtValorTotPagto.Text = ""

        cmbTipoPagamento.Focus()
        lvItem.Items.Clear()
        lvRastreamento.Items.Clear()
        LblStatus.Text = ""

        lblNDocTipoPgto.Text = "Nº Cheque:"

        ' cmbTipoPagamento.Text was just set to "", so this test is false and the cheque field
        ' ends empty and disabled.
        If (cmbTipoPagamento.Text.ToLower.Contains("cheque") = False) Then
            txtNDocTipoPgto.Text = ""
            txtNDocTipoPgto.Enabled = False
        Else
            txtNDocTipoPgto.Text = ""
            txtNDocTipoPgto.Enabled = True
        End If

    End Sub

    Private Sub txtCodigo_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtCodigo.KeyPress
        classPrincipal.SomenteInteger(e.KeyChar, txtCodigo, False)
    End Sub

    Private Sub txtIdLan_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtIdLan.KeyPress
        classPrincipal.SomenteInteger(e.KeyChar, txtIdLan, False)
    End Sub

    Private Sub txtValorPagto_LostFocus(sender As Object, e As System.EventArgs) Handles txtValorPagto.LostFocus
        ' Empty text is left as it is, so the field can stay blank until an amount is typed.
        If txtValorPagto.Text <> "" Then
            txtValorPagto.Text = Format(txtValorPagto.Text, "standard")
        End If
    End Sub

    Private Sub txtValorPagto_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtValorPagto.KeyPress
        classPrincipal.SomenteDouble(e.KeyChar, txtValorPagto, False)
    End Sub

    Private Sub btnAdicionar_Click(sender As System.Object, e As System.EventArgs) Handles btnAdicionar.Click
        AdicionarPagto()
    End Sub

    ''' <summary>
    ''' Adds the instalment in the edit fields to lvItem in AdicionarVariosPagto's ten columns:
    ''' lançamento, vencimento, due date, document, history, amount paid, instalment amount, then
    ''' juro, desconto and taxa of the instalment (Vencimentos).
    ''' </summary>
    Private Sub AdicionarPagto()

        Dim lvI As New ListViewItem()
        ' Declared with upper bound 5, the array has the six slots filled below.
        Dim objetos(5) As System.Windows.Forms.Control
        objetos.SetValue(txtIdLan, 0)
        objetos.SetValue(txtIdVenc, 1)
        objetos.SetValue(txtVenc, 2)
        objetos.SetValue(txtValorLanc, 3)
        objetos.SetValue(txtValorPagto, 4)
        objetos.SetValue(txtHistorico, 5)
        ' A non-empty result is shown as the message and nothing is added.
        Dim results As String = classPrincipal.TestarCampos(objetos)
        If results.Length > 0 Then
            MsgBox(results, MsgBoxStyle.Exclamation, "Informação requerida")
        Else
            ' The comparison is with the exact text "0,00", which the form writes into this field
            ' after each add.
            If txtValorPagto.Text = "0,00" Then
                MsgBox("Digite o valor do pagamento!", MsgBoxStyle.Exclamation)
                txtValorPagto.Focus()
            Else
                ' A lançamento already in the grid is not added twice.
                For i = 0 To lvItem.Items.Count - 1
                    ' Both sides are zero-padded to five digits by the lookups, so a lançamento is
                    ' matched as "00012" = "00012". On a match the fields are reset and nothing is
                    ' added, with no message.
                    If lvItem.Items(i).SubItems(0).Text = txtIdLan.Text Then
                        txtIdLan.Text = ""
                        txtIdVenc.Text = ""
                        txtVenc.Text = ""
                        txtDoc.Text = ""
                        txtValorLanc.Text = "0,00"
                        txtValorPagto.Text = "0,00"
                        txtHistorico.Text = ""
                        btPesqLanc.Focus()
                        Exit Sub
                    End If
                Next

                ' If the instalment is not found, juro, desconto and taxa stay 0 in the new row.
                Dim juro As Double = 0, desconto As Double = 0, taxa As Double = 0
                Dim rs As New Recordset
                If ConsultarParametros("SELECT Juro, Desconto, Taxa FROM `Vencimentos` WHERE IdVencimentos = ?", rs, CDbl(txtIdVenc.Text)) Then
                    If rs.RecordCount > 0 Then
                        juro = rs.Fields("Juro").Value
                        desconto = rs.Fields("Desconto").Value
                        taxa = rs.Fields("Taxa").Value
                    End If
                    rs.Close()
                End If

                lvI = lvItem.Items.Add(txtIdLan.Text)
                lvI.SubItems.Add(txtIdVenc.Text)
                lvI.SubItems.Add(txtVenc.Text)
                lvI.SubItems.Add(txtDoc.Text)
                lvI.SubItems.Add(txtHistorico.Text)
                ' CDbl followed by Format stores the amounts in the same two-decimal form that
                ' TotalizarPagto reads back from column 5.
                lvI.SubItems.Add(Format(CDbl(txtValorPagto.Text), "Standard"))
                lvI.SubItems.Add(Format(CDbl(txtValorLanc.Text), "Standard"))
                lvI.SubItems.Add(Format(juro, "Standard"))
                lvI.SubItems.Add(Format(desconto, "Standard"))
                lvI.SubItems.Add(Format(taxa, "Standard"))
                TotalizarPagto()
                txtIdLan.Text = ""
                txtIdVenc.Text = ""
                txtVenc.Text = ""
                txtDoc.Text = ""
                txtValorLanc.Text = "0,00"
                txtValorPagto.Text = "0,00"
                txtHistorico.Text = ""
                btPesqLanc.Focus()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Loads a recorded payment by IdOutros, as frmRecebimento.LocalizarReceb loads a receipt:
    ''' header from the first VencimentosBaixa row, one list item per settled instalment, the
    ''' total, the reconciliation status and the tracking list.
    ''' </summary>
    Public Sub LocalizarPagto(ByVal id As Double)
        Dim query As String
        Dim rst As New ADODB.Recordset, rst2 As New ADODB.Recordset, rst4 As New ADODB.Recordset
        Dim item1 As New ListViewItem, valor_total As Double = 0

        ' The form is cleared first, so if the query returns no rows the form is left empty.
        LimparForm(Me)

        ' The INNER join with Simples = 'N' keeps out simple entries, matching the navigation
        ' buttons. The LEFT join keeps a settlement row even when it has no matching Vencimentos
        ' row, so those columns can be null. Sorting by IdBaixa makes the header come from the
        ' earliest settlement.
        query = "Select VencimentosBaixa.IdOutros, VencimentosBaixa.IdVencimentos, VencimentosBaixa.IdLancamentos, VencimentosBaixa.DataBaixa, VencimentosBaixa.ValorBaixa, VencimentosBaixa.TipoPagamento, VencimentosBaixa.Descricao, outros.Observacoes, outros.favorecido, outros.documento, outros.NumCheque, outros.IdBanco, outros.IdAgencia, outros.IdConta, Outros.Simples, Outros.CBConcilia,"
        query += " Vencimentos.ValorPagar, Vencimentos.Juro, Vencimentos.Desconto, Vencimentos.Taxa"
        query += " From VencimentosBaixa"
        query += " INNER Join outros ON VencimentosBaixa.IdOutros = outros.IdOutro"
        query += " LEFT Join Vencimentos ON Vencimentos.IdVencimentos = VencimentosBaixa.IdVencimentos"
        query += " Where VencimentosBaixa.IdOutros = ?"
        query += " and Outros.Simples = 'N'"
        query += " Order by VencimentosBaixa.IdBaixa"

        If ConsultarParametros(query, rst, id) Then
            If rst.RecordCount > 0 Then
                If Not String.IsNullOrEmpty(rst.Fields("TipoPagamento").Value.ToString) Then
                    query = "Select * from Tipo_Pagamento where id = ?"
                    If ConsultarParametros(query, rst4, rst.Fields("TipoPagamento").Value) Then
                        If rst4.RecordCount > 0 Then
                            For i = 0 To cmbTipoPagamento.Items.Count - 1
                                ' The combo item is matched on its whole text, for example id 3
                                ' with descricao Cheque must read "003 - Cheque".
                                If cmbTipoPagamento.Items.Item(i).ToString.Trim = Format(rst4.Fields("id").Value, "000") & " - " & rst4.Fields("descricao").Value.ToString Then
                                    ' Setting SelectedIndex fires
                                    ' cmbTipoPagamento_SelectedIndexChanged, which clears the
                                    ' cheque number. That is why NumCheque is loaded only further
                                    ' down.
                                    cmbTipoPagamento.SelectedIndex = i
                                    Exit For
                                End If
                            Next
                        End If
                        rst4.Close()
                    End If
                End If

                query = "SELECT * FROM `Conta_Corrente` WHERE Id_Banco = ? And Id_Agencia = ? And Id = ?"
                ' rst4 was closed after the payment-type lookup, so it can be reused here. The
                ' account is matched on bank, agency and id together.
                If ConsultarParametros(query, rst4, rst.Fields("IdBanco").Value, rst.Fields("IdAgencia").Value, rst.Fields("IdConta").Value) Then
                    If rst4.RecordCount > 0 Then
                        Me.txtCodigoBanco.Text = rst4.Fields("Numero_Banco").Value
                        Me.txtAgencia.Text = rst4.Fields("Agencia").Value
                        Me.txtContaCorrente.Text = rst4.Fields("Conta_Corrente").Value
                        Me.txtContaContabilBanco.Text = rst4.Fields("Conta_Contabil").Value
                    End If
                    rst4.Close()
                End If

                Me.txtCodigo.Text = Format(rst.Fields("IdOutros").Value, "00000")
                ' txtCodigoPrincipal is the value that the navigation buttons, Contabilização and
                ' SalvarLancamento_tributos read.
                Me.txtCodigoPrincipal.Text = Format(rst.Fields("IdOutros").Value, "00000")

                ' Each field is set only when the column is not empty. Otherwise it keeps the
                ' value left by LimparForm.
                If Not String.IsNullOrEmpty(rst.Fields("Documento").Value.ToString) Then Me.txtNChequeDoc.Text = rst.Fields("Documento").Value.ToString
                If Not String.IsNullOrEmpty(rst.Fields("NumCheque").Value.ToString) Then Me.txtNDocTipoPgto.Text = rst.Fields("NumCheque").Value.ToString
                If Not String.IsNullOrEmpty(rst.Fields("Databaixa").Value.ToString) Then Me.dtpData.Value = rst.Fields("Databaixa").Value

                If Not String.IsNullOrEmpty(rst.Fields("favorecido").Value.ToString) Then
                    ' There is no ativo filter here, unlike in LocalizarFavorecido, so a payment
                    ' shows its supplier even if that supplier is now inactive.
                    query = "select id, nome, conta_ctb from " & strBD_Fornecedor & ".fornecedor where id=?"
                    If ConsultarParametros(query, rst2, rst.Fields("favorecido").Value) Then
                        If rst2.RecordCount > 0 Then
                            Me.txtCodFavorecido.Text = Format(rst2.Fields("id").Value, "00000")
                            Me.txtDescricaoFavorecido.Text = rst2.Fields("nome").Value.ToString
                            Me.txtContaContabilFor.Text = rst2.Fields("conta_ctb").Value.ToString
                        End If
                        rst2.Close()
                    End If
                End If

                ' The header reads did not move the cursor, so the loop starts at the first
                ' settlement row.
                While rst.EOF <> True
                    item1 = Me.lvItem.Items.Add(Format(rst.Fields("IdLancamentos").Value, "00000"), 0)
                    item1.SubItems.Add(Format(rst.Fields("IdVencimentos").Value, "00000"))
                    ' For a recorded payment, column 2 holds the settlement date, not the due
                    ' date.
                    item1.SubItems.Add(Format(rst.Fields("DataBaixa").Value, "dd/MM/yyyy"))
                    item1.SubItems.Add(rst.Fields("Documento").Value.ToString)
                    item1.SubItems.Add(rst.Fields("Descricao").Value.ToString)
                    item1.SubItems.Add(Format(rst.Fields("ValorBaixa").Value, "Standard"))
                    ' The paid instalment keeps the amount settled, so a second save of this
                    ' payment finds paid = instalment and splits nothing.
                    item1.SubItems.Add(Format(If(IsDBNull(rst.Fields("ValorPagar").Value), rst.Fields("ValorBaixa").Value, rst.Fields("ValorPagar").Value), "Standard"))
                    item1.SubItems.Add(Format(If(IsDBNull(rst.Fields("Juro").Value), 0, rst.Fields("Juro").Value), "Standard"))
                    item1.SubItems.Add(Format(If(IsDBNull(rst.Fields("Desconto").Value), 0, rst.Fields("Desconto").Value), "Standard"))
                    item1.SubItems.Add(Format(If(IsDBNull(rst.Fields("Taxa").Value), 0, rst.Fields("Taxa").Value), "Standard"))

                    ' Each amount is rounded to two decimals through Format before it is added to
                    ' the total.
                    valor_total += CDbl(Format(rst.Fields("ValorBaixa").Value, "Standard"))
                    Me.txtValorTotPagto.Text = Format(valor_total, "Standard")

                    ' Every row comes from the same outros record, so each pass sets the same
                    ' status.
                    If rst.Fields("CBConcilia").Value.ToString = "S" Then
                        Me.LblStatus.Text = "Conciliado"
                    Else
                        Me.LblStatus.Text = ""
                    End If

                    rst.MoveNext()
                End While
            End If
            rst.Close()
            ' The tracking list is searched even when no rows were returned. The error message
            ' appears only when the query itself fails.
            PesquisarRastreamento()
        Else
            MsgBox("Não foi possível conectar ao Servidor.", vbCritical, "Erro")
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Records a retained tax (PIS, COFINS, CSLL or the three together) of the payable
    ''' idLancamento as paid by this payment, in lacto_tributos: IdLanc_nf is the invoice payable,
    ''' Idpgto_nf the payment (BttExcluir refuses to delete a payment that has such rows). A second
    ''' save of the same payment replaces the row instead of adding another.
    ''' </summary>
    Private Sub SalvarLancamento_tributos(custo As String, valor As Double, idLancamento As String, documento As String)
        ' A saved payment must already be loaded, because CDbl raises an error on an empty code.
        Dim idPagamento As Double = CDbl(txtCodigoPrincipal.Text)
        ' Deleting before inserting keeps one row for each payment, payable and custo, so saving
        ' the same payment twice leaves a single row.
        ExecutarParametros("DELETE FROM lacto_tributos WHERE Idpgto_nf = ? AND IdLanc_nf = ? AND Custo = ?",
                           idPagamento, CDbl(idLancamento), custo)
        ' The row is inserted with IdLanc_trib 0 and Pago 'N'. Only the date part of dtpData is
        ' stored.
        ExecutarParametros("INSERT INTO lacto_tributos (IdLanc_nf, IdLanc_trib, Idpgto_nf, Custo, Valor, Documento, datapagamento, Pago, Observacoes, IdUsuario, DataInclusao) VALUES (?, 0, ?, ?, ?, ?, ?, 'N', '', ?, NOW())",
                           CDbl(idLancamento), idPagamento, custo, valor, documento, dtpData.Value.Date, usuario.id)
    End Sub

End Class
End Namespace
