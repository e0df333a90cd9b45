Imports ADODB
Imports Modulos.classPrincipal
Imports Modulos.classMySQL
Imports Modulos

Namespace Financeiro.NET
Partial Public Class frmLanctoPagar
    Inherits Form

#Region " Carga e limpeza "

    Private Sub frmLanctoPagar_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Read once per load from the centrocustoliquido_nf setting and kept in a form-level
        ' field.
        mascara_cc_liquido = GetConfig("centrocustoliquido_nf", Nothing, "", "")
        CarregarTipoDocto(cbTipoDocumento, "1", "100")
        ' Automatic accounting starts switched on; Salvar then writes the accounting entries
        ' inside its own transaction.
        chkContabilAuto.Checked = True
        ' Users whose menu profile equals IdConsulta can look postings up but cannot save or
        ' delete them.
        If usuario.perfil_menus = IdConsulta Then
            BttSalvar.Enabled = False
            BttExcluir.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Resets the form to a new posting. Every amount box gets '0,00' because the totals and checks
    ''' apply CDbl to them, which fails on empty text. The cost list, the add button and the
    ''' auto-accounting box are switched back on.
    ''' </summary>
    Private Sub LimparCampos()
        LimparForm(Me)
        txtValorCusto.Text = "0,00"
        txtValorTotCusto.Text = "0,00"
        txtValorVenc.Text = "0,00"
        txtValorTotVenc.Text = "0,00"
        txtValorCentroCusto.Text = "0,00"
        txtValorTotCentroCusto.Text = "0,00"
        LblStatus.Text = ""
        LblOrigem.Text = ""
        btnAdicionar.Enabled = True
        lvItem.Enabled = True
        chkContabilAuto.Enabled = True
        txtCodigo.Focus()
    End Sub

#End Region

#Region " Salvar "

    ''' <summary>
    ''' Grava o lançamento (pagar), seus custos (pagarvalor), centros de custo (pagarcentrocusto) e
    ''' vencimentos em aberto numa transação; os vencimentos já pagos ficam como estão.
    ''' </summary>
    Private Sub Salvar()
        ' The checks run in a fixed order, and each failure stops the save: required fields,
        ' closed month, costs, instalments, instalment total, cost centres, cost-centre total. The
        ' list checks also open the tab that holds the list concerned.
        Dim campos() As Control = {txtCodigoFornecedor, txtDescricaoHistorico, txtNumeroDocumento, cbTipoDocumento}
        Dim sm As String = TestarCampos(campos)
        If sm.Length > 0 Then
            MsgBox(sm, MsgBoxStyle.Exclamation, "Informação requerida")
            Exit Sub
        End If
        ' intAnoMesAberto is the open accounting month as a yyyyMM number; a posting date with a
        ' smaller yyyyMM falls in a closed batch.
        If intAnoMesAberto > CDbl(Format(dtpDataLancamento.Value, "yyyyMM")) Then
            MsgBox("O lote está fechado, verifique na contabilidade!", MsgBoxStyle.Exclamation)
            dtpDataLancamento.Focus()
            Exit Sub
        End If
        If lvItem.Items.Count = 0 Then
            MsgBox("Informe os custos do lançamento!", MsgBoxStyle.Exclamation)
            TabControl1.SelectedIndex = 0
            Exit Sub
        End If
        If lvItemVenc.Items.Count = 0 Then
            MsgBox("Informe os vencimentos do lançamento!", MsgBoxStyle.Exclamation)
            TabControl1.SelectedIndex = 1
            Exit Sub
        End If
        ' Totals must match to the cent, so costs of 1.000,00 against instalments of 999,99 are
        ' refused; AdicionarVenc's rounding remainder has to be in the list.
        If CDbl(txtValorTotVenc.Text) <> CDbl(txtValorTotCusto.Text) Then
            MsgBox("O total dos vencimentos difere do total dos custos, verifique!", MsgBoxStyle.Exclamation)
            TabControl1.SelectedIndex = 1
            Exit Sub
        End If
        If lvItemCentroCusto.Items.Count = 0 Then
            MsgBox("Informe o centro de custo!", MsgBoxStyle.Exclamation)
            TabControl1.SelectedIndex = 2
            Exit Sub
        End If
        ' The cost-centre split must also add up to exactly the cost total.
        If CDbl(txtValorTotCentroCusto.Text) <> CDbl(txtValorTotCusto.Text) Then
            MsgBox("O total dos centros de custo difere do total dos custos, verifique!", MsgBoxStyle.Exclamation)
            TabControl1.SelectedIndex = 2
            Exit Sub
        End If

        ' The document type is the number in the first three characters of the combo text.
        Dim tipoDoc As Integer = CInt(Val(Mid(cbTipoDocumento.Text, 1, 3)))
        ' One server timestamp is used for every row this save writes.
        Dim agora As Date = GetDataHoraMySQL()
        ' An empty txtCodigoPrincipal means insert; otherwise the shown code is updated.
        Dim novo As Boolean = (Trim(txtCodigoPrincipal.Text) = "")
        Dim id As Double
        Dim ok As Boolean

        ' All writes share one transaction. Each ExecutarParametros below still runs after a
        ' failure, because And evaluates both operands, and ok alone decides between COMMIT and
        ' ROLLBACK.
        Executar("START TRANSACTION", True, True, 0)
        If novo Then
            ' Tipo 1 and Simples 'N' mark an ordinary payable, where frmLanctoAdiantamento writes
            ' Tipo 2. ValorDocumento is the cost total, and empty tax fields go in as 0 through
            ' ValorCampo.
            ok = ExecutarParametros("INSERT INTO pagar (NumeroDocumento, DataLancamento, DataEmissao, Fornecedor, Descricao, Complemento, Contrato, Tipo, TipoDocumento, " &
                                    "ValorDocumento, Finalizado, Simples, serie, chave, cfop, icms, descicms, difaliquota, valordif, IdUsuario, DataInclusao) " &
                                    "VALUES (?, ?, ?, ?, ?, ?, ?, 1, ?, ?, 'N', 'N', ?, ?, ?, ?, ?, ?, ?, ?, ?)",
                                    txtNumeroDocumento.Text, dtpDataLancamento.Value.Date, dtpDataEmissao.Value.Date, CLng(txtCodigoFornecedor.Text),
                                    txtDescricaoHistorico.Text, txtComplementoHistorico.Text, txtNumeroContrato.Text, tipoDoc, CDbl(txtValorTotCusto.Text),
                                    txtserie.Text, txtchave.Text, txtcfop.Text, ValorCampo(txticms), ValorCampo(txtdescicms), ValorCampo(txtDifAliq), ValorCampo(txtValorDif),
                                    usuario.id, agora)
            ' The new key ties every pagarvalor, pagarcentrocusto and vencimentos row inserted
            ' below to this posting.
            id = GetLastInsertID("pagar")
        Else
            id = CDbl(txtCodigoPrincipal.Text)
            ' Only a row with Simples 'N' is updated, the same value the insert writes.
            ok = ExecutarParametros("UPDATE pagar SET NumeroDocumento = ?, DataLancamento = ?, DataEmissao = ?, Fornecedor = ?, Descricao = ?, Complemento = ?, Contrato = ?, " &
                                    "TipoDocumento = ?, ValorDocumento = ?, serie = ?, chave = ?, cfop = ?, icms = ?, descicms = ?, difaliquota = ?, valordif = ? " &
                                    "WHERE IdLancamento = ? AND Simples = 'N'",
                                    txtNumeroDocumento.Text, dtpDataLancamento.Value.Date, dtpDataEmissao.Value.Date, CLng(txtCodigoFornecedor.Text),
                                    txtDescricaoHistorico.Text, txtComplementoHistorico.Text, txtNumeroContrato.Text, tipoDoc, CDbl(txtValorTotCusto.Text),
                                    txtserie.Text, txtchave.Text, txtcfop.Text, ValorCampo(txticms), ValorCampo(txtdescicms), ValorCampo(txtDifAliq), ValorCampo(txtValorDif), id)
            ' Costs and cost centres are replaced wholesale: the old rows are deleted and the
            ' current list contents are inserted again below.
            ok = ok And ExecutarParametros("DELETE FROM pagarvalor WHERE IdLancamento = ?", id)
            ok = ok And ExecutarParametros("DELETE FROM pagarcentrocusto WHERE IdLancamento = ?", id)
            ' Only open instalments are deleted, so paid ones stay with their payment. The
            ' instalment loop below skips list rows marked PAGO so they are not written a second
            ' time.
            ok = ok And ExecutarParametros("DELETE FROM vencimentos WHERE IdLancamentos = ? AND Pago = 'N'", id)
        End If

        ' Cost list columns are 0 IdChave, 1 cost name, 2 value and 3 sign; only the first
        ' character of the sign column is stored.
        For i As Integer = 0 To lvItem.Items.Count - 1
            ok = ok And ExecutarParametros("INSERT INTO pagarvalor (IdLancamento, IdChave, Custo, Valor, Sinal, IdUsuario, DataInclusao) VALUES (?, ?, ?, ?, ?, ?, ?)",
                                           id, CLng(lvItem.Items(i).SubItems(0).Text), lvItem.Items(i).SubItems(1).Text, CDbl(lvItem.Items(i).SubItems(2).Text),
                                           Mid(lvItem.Items(i).SubItems(3).Text, 1, 1), usuario.id, agora)
        Next
        ' Cost-centre columns are 0 id, 1 code string, 2 description and 3 value, in the order
        ' AdicionarCentroCusto builds them.
        For i As Integer = 0 To lvItemCentroCusto.Items.Count - 1
            ok = ok And ExecutarParametros("INSERT INTO pagarcentrocusto (IdLancamento, IdCentroCusto, Codigo, Descricao, ValorCentroCusto, IdUsuario, DataInclusao) VALUES (?, ?, ?, ?, ?, ?, ?)",
                                           id, CLng(lvItemCentroCusto.Items(i).SubItems(0).Text), lvItemCentroCusto.Items(i).SubItems(1).Text,
                                           lvItemCentroCusto.Items(i).SubItems(2).Text, CDbl(lvItemCentroCusto.Items(i).SubItems(3).Text), usuario.id, agora)
        Next
        For i As Integer = 0 To lvItemVenc.Items.Count - 1
            ' A row with fewer than four columns counts as open; only a fourth column reading PAGO
            ' makes the loop skip it.
            If lvItemVenc.Items(i).SubItems.Count > 3 AndAlso lvItemVenc.Items(i).SubItems(3).Text = "PAGO" Then Continue For
            Dim valor As Double = CDbl(lvItemVenc.Items(i).SubItems(2).Text)
            ' New instalments start unpaid with Status 'Não Aprovado', and all four amount columns
            ' get the same value.
            ok = ok And ExecutarParametros("INSERT INTO vencimentos (IdLancamentos, DataVencimento, Documento, ValorDocumento, ValorTotal, ValorPagar, ValorSemAcres, Tipo, Pago, Finalizado, Status, IdUsuario, DataInclusao) " &
                                           "VALUES (?, ?, ?, ?, ?, ?, ?, ?, 'N', 'N', 'Não Aprovado', ?, ?)",
                                           id, CDate(lvItemVenc.Items(i).SubItems(0).Text), lvItemVenc.Items(i).SubItems(1).Text, valor, valor, valor, valor, tipoDoc, usuario.id, agora)
        Next
        ' Accounting is written in the same transaction and only if every earlier write succeeded.
        ' A failed accounting entry therefore also undoes the posting.
        If ok And chkContabilAuto.Checked Then
            ok = frmContabilizacao.GravarContabilAutomatica(1, id, dtpDataLancamento.Value, txtDescricaoHistorico.Text)
        End If

        If Not ok Then
            Executar("ROLLBACK", True, True, 0)
            MsgBox("Não foi possível salvar o lançamento.", MsgBoxStyle.Critical, "Erro")
            Exit Sub
        End If
        ' For id 42 this logs 'LP 00042 Foi Salvo' or 'LP 00042 Foi Alterado';
        ' PesquisarRastreamento finds entries by that text.
        Executar("COMMIT", True, True, 0)
        If novo Then
            GravaRastreamento("LP " & Format(id, "00000") & " Foi Salvo")
        Else
            GravaRastreamento("LP " & Format(id, "00000") & " Foi Alterado")
        End If
        MsgBox("Dados salvos com sucesso.", MsgBoxStyle.Information, "Salvo.")
        ' Reloads the posting from the database, which also shows the new code after an insert.
        LocalizarLanctoPagar(id)
    End Sub

    ''' <summary>The value of a numeric field, 0 when it is empty.</summary>
    Private Function ValorCampo(txt As TextBox) As Double
        ' Empty or non-numeric text gives 0, so the optional tax fields never make CDbl fail.
        If Trim(txt.Text) = "" OrElse Not IsNumeric(txt.Text) Then Return 0
        Return CDbl(txt.Text)
    End Function

    Private Sub PesquisarRastreamento()
        lvRastreamento.Items.Clear()
        Dim itmX As ListViewItem
        Dim rs As New Recordset
        ' The description column is decoded with the key named in the query, both for the filter
        ' and for display. GetStringFromByteArray then turns the decoded value into text.
        Dim strSQL As String = "select data,decode(descricao,'CHAVE_RASTREAMENTO') as descr,login_usuario from rastreamento where decode(descricao,'CHAVE_RASTREAMENTO') LIKE ? order by data"
        ' Matches any log text containing 'LP ' followed by the code as shown, e.g. '%LP 00042%'.
        ' Entries are found only when the code box holds the same five-digit form that Salvar
        ' logs.
        If ConsultarParametros(strSQL, rs, "%LP " & Trim(txtCodigoPrincipal.Text) & "%") Then
            While Not rs.EOF
                ' Each entry becomes one row with date and time, user login and decoded
                ' description, in date order.
                itmX = lvRastreamento.Items.Add(Format(rs.Fields("data").Value, "dd/MM/yyyy HH:mm:ss"))
                itmX.SubItems.Add(rs.Fields("login_usuario").Value.ToString)
                itmX.SubItems.Add(GetStringFromByteArray(rs.Fields("descr").Value))
                rs.MoveNext()
            End While
        End If
    End Sub

#End Region

#Region " Vencimentos "

    ''' <summary>
    ''' Adds the value as txtParcela instalments (one when empty), txtInterDias days apart (30 when
    ''' empty), starting on dtpDataVencimento; the cents left over go to the last instalment.
    ''' </summary>
    Private Sub AdicionarVenc()
        Dim oControl() As Control = {txtValorVenc}
        Dim sRet As String = TestarCampos(oControl)
        If sRet.Length > 0 Then
            MsgBox(sRet, MsgBoxStyle.Exclamation, "Informação requerida")
            Exit Sub
        End If
        If txtValorVenc.Text = "0,00" OrElse Not IsNumeric(txtValorVenc.Text) Then
            MsgBox("Digite o valor Do vencimento!", MsgBoxStyle.Exclamation)
            txtValorVenc.Focus()
            Exit Sub
        End If
        ' An empty or zero instalment count becomes 1, since Val of empty text is 0. An empty
        ' interval becomes 30 days, while a typed 0 puts every instalment on the same date.
        Dim parcelas As Integer = Math.Max(1, CInt(Val(txtParcela.Text)))
        Dim intervalo As Integer = If(Trim(txtInterDias.Text) = "", 30, CInt(Val(txtInterDias.Text)))
        Dim total As Double = CDbl(txtValorVenc.Text)
        ' Each instalment is the total divided by the count, truncated to cents: 100,00 in 3 gives
        ' floor(3333,33)/100 = 33,33.
        Dim parcela As Double = Math.Floor(total / parcelas * 100) / 100
        For k As Integer = 0 To parcelas - 1
            ' Instalment k falls k × intervalo days after dtpDataVencimento, written as dd/MM/yyyy
            ' text that also serves as the duplicate key.
            Dim data As String = Format(dtpDataVencimento.Value.AddDays(k * intervalo), "dd/MM/yyyy")
            Dim existe As Boolean = False
            For i As Integer = 0 To lvItemVenc.Items.Count - 1
                If lvItemVenc.Items(i).SubItems(0).Text = data Then existe = True
            Next
            ' A date already in the list is skipped without adding its amount anywhere, so the
            ' list total then falls short of the typed value.
            If existe Then Continue For
            ' The last instalment takes what remains after the others, rounded to cents: 100,00 in
            ' 3 gives 33,33, 33,33 and 100 − 66,66 = 33,34.
            Dim valor As Double = If(k = parcelas - 1, Math.Round(total - parcela * (parcelas - 1), 2), parcela)
            Dim item As ListViewItem = lvItemVenc.Items.Add(data, 0)
            item.SubItems.Add(txtNumeroDocumento.Text)
            item.SubItems.Add(Format(valor, "Standard"))
            ' Column 3 is the paid marker, empty here and PAGO when paid, which Salvar, the
            ' double-click and BttReplicar check. Column 4 starts as NÃO.
            item.SubItems.Add("")
            item.SubItems.Add("NÃO")
        Next
        ' Retotals so that Salvar's equality check sees the new instalments.
        TotalizarVenc()
        txtValorVenc.Text = "0,00"
        txtParcela.Text = ""
        dtpDataVencimento.Select()
    End Sub

    Private Sub TotalizarVenc()
        ' Sums column 2 from scratch on each call.
        txtValorTotVenc.Text = "0,00"
        For i As Integer = 0 To lvItemVenc.Items.Count - 1
            txtValorTotVenc.Text = Format(CDbl(txtValorTotVenc.Text) + CDbl(lvItemVenc.Items(i).SubItems(2).Text), "standard")
        Next
        ' Only warns, and only once costs exist; the save itself is blocked by Salvar's
        ' exact-equality check.
        If CDbl(txtValorTotCusto.Text) > 0 AndAlso CDbl(txtValorTotCusto.Text) < CDbl(txtValorTotVenc.Text) Then
            MsgBox("Valor do vencimento maior que o valor do Custo, Verifique!", MsgBoxStyle.Exclamation)
        End If
    End Sub

    Private Sub lvItemVenc_DoubleClick(sender As Object, e As EventArgs) Handles lvItemVenc.DoubleClick
        If lvItemVenc.SelectedItems.Count > 0 Then
            ' Paid instalments cannot be removed from the list, because Salvar keeps them in the
            ' database anyway.
            If lvItemVenc.SelectedItems(0).SubItems(3).Text = "PAGO" Then
                MsgBox("Vencimento já pago, verifique!", MsgBoxStyle.Information)
                Exit Sub
            End If
            lvItemVenc.Items.Remove(lvItemVenc.SelectedItems(0))
            TotalizarVenc()
        End If
        dtpDataVencimento.Select()
    End Sub

    Private Sub lvItem_DoubleClick(sender As Object, e As EventArgs) Handles lvItem.DoubleClick
        If lvItem.SelectedItems.Count > 0 Then
            ' Removing a cost line is followed by TotalizarLanctos, which refreshes the cost total
            ' that Salvar compares.
            lvItem.Items.Remove(lvItem.SelectedItems(0))
            TotalizarLanctos()
        End If
        txtCodCusto.Select()
    End Sub

#End Region

#Region " Centro de Custo "

    Public Sub LocalizarCentroCusto(id As Double)
        Dim rs As New Recordset
        txtCodigoCentroCusto.Text = ""
        txtCodigoStringCentroCusto.Text = ""
        txtDescrCentroCusto.Text = ""
        ' Accepts only active analytic centres. The boxes were cleared first, so a miss leaves
        ' them empty.
        If ConsultarParametros("Select * from centro_custo where id = ? And ativo=1 And analitico=1", rs, id) Then
            If rs.RecordCount > 0 Then
                txtCodigoCentroCusto.Text = Format(id, "00000")
                txtCodigoStringCentroCusto.Text = rs.Fields("id_string").Value.ToString()
                txtDescrCentroCusto.Text = rs.Fields("descricao").Value.ToString()
            End If
        End If
    End Sub

    Public Sub LocalizarCentroCustoString(id_string As String)
        Dim rs As New Recordset
        txtCodigoCentroCusto.Text = ""
        txtCodigoStringCentroCusto.Text = ""
        txtDescrCentroCusto.Text = ""
        If ConsultarParametros("Select * from centro_custo where id_string = ? And ativo=1 And analitico=1", rs, id_string) Then
            If rs.RecordCount > 0 Then
                ' Fills the numeric id from the row; AdicionarCentroCusto uses that id as its
                ' duplicate key.
                txtCodigoCentroCusto.Text = Format(rs.Fields("id").Value, "00000")
                txtCodigoStringCentroCusto.Text = id_string
                txtDescrCentroCusto.Text = rs.Fields("descricao").Value.ToString()
            End If
        End If
    End Sub

    Private Sub txtCodigoStringCentroCusto_KeyDown(sender As Object, e As KeyEventArgs) Handles txtCodigoStringCentroCusto.KeyDown
        ' Enter formats the typed code with the conta.Mascaracentro mask before the lookup by code
        ' string, so matches depend on id_string being stored in that mask form. F3 opens the
        ' search with saida=1, which answers through LocalizarCentroCusto.
        If e.KeyCode = Keys.Enter And txtCodigoStringCentroCusto.Text.Length > 0 Then
            Dim mascara As String = GetConfig("conta.Mascaracentro", Nothing, "", "")
            txtCodigoStringCentroCusto.Text = FormatConta(txtCodigoStringCentroCusto.Text, mascara)
            LocalizarCentroCustoString(txtCodigoStringCentroCusto.Text)
        ElseIf e.KeyCode = Keys.F3 Then
            PesquisarCentroCusto(Me, "LocalizarCentroCusto", "saida=1")
        End If
    End Sub

    Private Sub btPesqCentroCusto_Click(sender As Object, e As EventArgs) Handles btPesqCentroCusto.Click
        PesquisarCentroCusto(Me, "LocalizarCentroCusto", "saida=1")
    End Sub

    Private Sub btLimparCentroCusto_Click(sender As Object, e As EventArgs) Handles btLimparCentroCusto.Click
        txtCodigoStringCentroCusto.Text = ""
        txtCodigoCentroCusto.Text = ""
        txtDescrCentroCusto.Text = ""
        txtCodigoStringCentroCusto.Focus()
    End Sub

    Private Sub txtValorCentroCusto_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtValorCentroCusto.KeyPress
        SomenteDouble(e.KeyChar, txtValorCentroCusto, False)
    End Sub

    Private Sub txtValorCentroCusto_LostFocus(sender As Object, e As EventArgs) Handles txtValorCentroCusto.LostFocus
        If txtValorCentroCusto.Text <> "" Then txtValorCentroCusto.Text = Format(txtValorCentroCusto.Text, "standard")
    End Sub

    Private Sub btnAdicionarCentroCusto_Click(sender As Object, e As EventArgs) Handles btnAdicionarCentroCusto.Click
        AdicionarCentroCusto()
    End Sub

    Private Sub AdicionarCentroCusto()
        Dim oControl() As Control = {txtCodigoStringCentroCusto, txtValorCentroCusto}
        Dim sRet As String = TestarCampos(oControl)
        If sRet.Length > 0 Then
            MsgBox(sRet, MsgBoxStyle.Exclamation, "Informação requerida")
            Exit Sub
        End If
        ' Refuses a zero value by comparing text, so it relies on the box holding the formatted
        ' '0,00'.
        If txtValorCentroCusto.Text = "0,00" Then
            MsgBox("Digite o valor do centro de custo!", MsgBoxStyle.Exclamation)
            txtValorCentroCusto.Focus()
            Exit Sub
        End If
        ' A centre already in the list is ignored without a message: the value box resets and
        ' nothing is added.
        For i As Integer = 0 To lvItemCentroCusto.Items.Count - 1
            If lvItemCentroCusto.Items(i).SubItems(0).Text = txtCodigoCentroCusto.Text Then
                txtValorCentroCusto.Text = "0,00"
                txtCodigoStringCentroCusto.Select()
                Exit Sub
            End If
        Next
        Dim item As ListViewItem = lvItemCentroCusto.Items.Add(txtCodigoCentroCusto.Text, 0)
        item.SubItems.Add(txtCodigoStringCentroCusto.Text)
        item.SubItems.Add(txtDescrCentroCusto.Text)
        ' The value is kept as text and converted with CDbl later, in TotalizarCentroCusto and in
        ' Salvar.
        item.SubItems.Add(txtValorCentroCusto.Text)
        TotalizarCentroCusto()
        txtValorCentroCusto.Text = "0,00"
        txtCodigoStringCentroCusto.Select()
    End Sub

    Private Sub TotalizarCentroCusto()
        txtValorTotCentroCusto.Text = "0,00"
        For i As Integer = 0 To lvItemCentroCusto.Items.Count - 1
            ' Recomputed from scratch over column 3 after every addition and removal.
            txtValorTotCentroCusto.Text = Format(CDbl(txtValorTotCentroCusto.Text) + CDbl(lvItemCentroCusto.Items(i).SubItems(3).Text), "standard")
        Next
    End Sub

    Private Sub lvItemCentroCusto_DoubleClick(sender As Object, e As EventArgs) Handles lvItemCentroCusto.DoubleClick
        If lvItemCentroCusto.SelectedItems.Count > 0 Then
            lvItemCentroCusto.Items.Remove(lvItemCentroCusto.SelectedItems(0))
            TotalizarCentroCusto()
        End If
        txtCodigoStringCentroCusto.Select()
    End Sub

#End Region

#Region " Fornecedor, histórico e contrato "

    Public Sub LocalizarFavorecido(id As Double)
        Dim rs As New Recordset
        txtCodigoFornecedor.Text = ""
        txtDescricaoFornecedor.Text = ""
        txtContaContabil.Text = ""
        ' Only active suppliers are found, and their accounting account is shown with them.
        If ConsultarParametros("select nome, conta_ctb from " & strBD_Fornecedor & ".fornecedor where id = ? and ativo = 1", rs, id) Then
            If rs.RecordCount > 0 Then
                txtCodigoFornecedor.Text = Format(id, "00000")
                txtDescricaoFornecedor.Text = rs.Fields("nome").Value.ToString
                txtContaContabil.Text = rs.Fields("conta_ctb").Value.ToString
            End If
        End If
    End Sub

    Private Sub txtCodigoFornecedor_KeyDown(sender As Object, e As KeyEventArgs) Handles txtCodigoFornecedor.KeyDown
        If e.KeyCode = Keys.Enter And txtCodigoFornecedor.Text.Length > 0 Then
            LocalizarFavorecido(CDbl(txtCodigoFornecedor.Text))
        ElseIf e.KeyCode = Keys.F3 Then
            PesquisarFornecedor(Me, "LocalizarFavorecido", "fornecedor=1 And ativo=1")
        End If
    End Sub

    Private Sub txtCodigoFornecedor_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtCodigoFornecedor.KeyPress
        SomenteInteger(e.KeyChar, txtCodigoFornecedor, False)
    End Sub

    Private Sub btLocalizarFornecedor_Click(sender As Object, e As EventArgs) Handles btLocalizarFornecedor.Click
        PesquisarFornecedor(Me, "LocalizarFavorecido", "fornecedor=1 And ativo=1")
    End Sub

    Private Sub btLimparFornecedor_Click(sender As Object, e As EventArgs) Handles btLimparFornecedor.Click
        txtCodigoFornecedor.Text = ""
        txtDescricaoFornecedor.Text = ""
        txtContaContabil.Text = ""
        txtCodigoFornecedor.Focus()
    End Sub

    Public Sub LocalizarHistorico(id As Double)
        Dim rs As New Recordset
        txtCodigoHistorico.Text = ""
        txtDescricaoHistorico.Text = ""
        If ConsultarParametros("Select descricao from " & strBD_Contab & ".historico_padrao where id = ? And ativo=1", rs, id) Then
            If rs.RecordCount > 0 Then
                txtCodigoHistorico.Text = Format(id, "00000")
                ' Builds the description as the historic text, the document number and the
                ' supplier name, uppercased. The number and supplier should therefore be filled in
                ' before the historic code.
                txtDescricaoHistorico.Text = UCase(rs.Fields("descricao").Value.ToString() & " " & txtNumeroDocumento.Text & " - " & txtDescricaoFornecedor.Text)
            End If
        End If
    End Sub

    Private Sub txtCodigoHistorico_KeyDown(sender As Object, e As KeyEventArgs) Handles txtCodigoHistorico.KeyDown
        If e.KeyCode = Keys.F3 Then
            PesquisarHistorico(Me, "LocalizarHistorico", "ativo=1")
        ElseIf e.KeyCode = Keys.Enter And txtCodigoHistorico.Text.Length > 0 Then
            LocalizarHistorico(CDbl(txtCodigoHistorico.Text))
        End If
    End Sub

    Private Sub btLocalizarHistorico_Click(sender As Object, e As EventArgs) Handles btLocalizarHistorico.Click
        PesquisarHistorico(Me, "LocalizarHistorico", "ativo=1")
    End Sub

    Private Sub btLimparHistorico_Click(sender As Object, e As EventArgs) Handles btLimparHistorico.Click
        txtCodigoHistorico.Text = ""
        txtDescricaoHistorico.Text = ""
    End Sub

    Private Sub txtDescricaoHistorico_GotFocus(sender As Object, e As EventArgs) Handles txtDescricaoHistorico.GotFocus
        txtDescricaoHistorico.SelectAll()
    End Sub

    Private Sub txtDescricaoHistorico_KeyDown(sender As Object, e As KeyEventArgs) Handles txtDescricaoHistorico.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter jumps to the complement field instead of inserting a line break.
            e.SuppressKeyPress = True
            txtComplementoHistorico.Select()
        End If
    End Sub

    Private Sub txtDescricaoHistorico_LostFocus(sender As Object, e As EventArgs) Handles txtDescricaoHistorico.LostFocus
        ' Strips line breaks and uppercases the text, keeping the description on one line.
        txtDescricaoHistorico.Text = UCase(txtDescricaoHistorico.Text.Replace(vbCr, "").Replace(vbLf, ""))
    End Sub

    Private Sub btLocalizarContrato_Click(sender As Object, e As EventArgs) Handles btLocalizarContrato.Click
        PesquisarContrato(Me, "LocalizarContrato", "")
    End Sub

    Public Sub LocalizarContrato(id As Double)
        Dim rs As New Recordset
        txtNumeroContrato.Text = ""
        If ConsultarParametros("select contrato from contrato where id = ?", rs, id) Then
            If rs.RecordCount > 0 Then txtNumeroContrato.Text = rs.Fields("contrato").Value.ToString()
        End If
    End Sub

#End Region

#Region " Código, navegação e botões "

    Private Sub txtCodigo_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtCodigo.KeyPress
        SomenteInteger(e.KeyChar, txtCodigo, False)
    End Sub

    Private Sub txtCodigo_KeyDown(sender As Object, e As KeyEventArgs) Handles txtCodigo.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter moves focus onward, which fires LostFocus and loads the typed code; F3 opens
            ' the posting search.
            SelectNextControl(ActiveControl, True, True, True, True)
        ElseIf e.KeyCode = Keys.F3 Then
            PesquisarLanctoPagar(Me, "LocalizarLanctoPagar")
        End If
    End Sub

    Private Sub txtCodigo_LostFocus(sender As Object, e As EventArgs) Handles txtCodigo.LostFocus
        ' Any non-empty code is loaded as soon as the box loses focus.
        If Trim(txtCodigo.Text) <> "" Then
            LocalizarLanctoPagar(CDbl(Trim(txtCodigo.Text)))
        End If
    End Sub

    Private Sub BttLocalizar_Click(sender As Object, e As EventArgs) Handles BttLocalizar.Click
        PesquisarLanctoPagar(Me, "LocalizarLanctoPagar", "")
    End Sub

    Private Sub BttContabilizacao_Click(sender As Object, e As EventArgs) Handles BttContabilizacao.Click
        If txtCodigoPrincipal.Text <> "" Then
            frmContabilizacao.txtCodigoPrincipal.Text = txtCodigoPrincipal.Text
            frmContabilizacao.txtValorCusto.Text = txtValorTotCusto.Text
            frmContabilizacao.dtDataLancamento.Value = dtpDataLancamento.Value
            frmContabilizacao.txtDescricaoHistorico.Text = txtDescricaoHistorico.Text
            frmContabilizacao.LblStatus.Text = LblStatus.Text
            ' Fills the accounting form's default instance with this posting and opens it modally.
            ' Tag 1 is the same value Salvar passes to GravarContabilAutomatica.
            frmContabilizacao.Tag = 1
            frmContabilizacao.ShowDialog()
        End If
    End Sub

    Private Sub BttPagamento_Click(sender As Object, e As EventArgs) Handles BttPagamento.Click
        If txtCodigoPrincipal.Text <> "" Then
            Dim frm As New frmPagamento()
            ' The payment form is shown before LocalizarLancamentoPagar loads this posting into
            ' it.
            frm.Show()
            frm.LocalizarLancamentoPagar(CDbl(txtCodigoPrincipal.Text))
        End If
    End Sub

    Private Sub BttReplicar_Click(sender As Object, e As EventArgs) Handles BttReplicar.Click
        ' Turns the loaded posting into a new one. With the codes cleared, the next Salvar inserts
        ' a copy with the same costs, cost centres and open instalments.
        txtCodigoPrincipal.Text = ""
        txtCodigo.Text = ""
        LblStatus.Text = ""
        ' Walks backwards so that RemoveAt does not shift indexes still to be visited; paid
        ' instalments stay only with the original posting.
        For i As Integer = lvItemVenc.Items.Count - 1 To 0 Step -1
            If lvItemVenc.Items(i).SubItems(3).Text = "PAGO" Then lvItemVenc.Items.RemoveAt(i)
        Next
    End Sub

    Private Sub frmLanctoPagar_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' Enter acts as Tab, except in a multiline TextBox, where it still enters a line break.
        If e.KeyCode = Keys.Enter AndAlso Not (TypeOf ActiveControl Is TextBox AndAlso CType(ActiveControl, TextBox).Multiline) Then
            SendKeys.Send("{Tab}")
        End If
    End Sub

    Private Sub txtCodigoPesquisa_KeyDown(sender As Object, e As KeyEventArgs) Handles txtCodigoPesquisa.KeyDown
        ' Non-numeric text is ignored, and SuppressKeyPress keeps the Enter character out of the
        ' box.
        If txtCodigoPesquisa.Text.Length > 0 And e.KeyCode = Keys.Enter Then
            e.SuppressKeyPress = True
            If IsNumeric(txtCodigoPesquisa.Text) Then LocalizarLanctoPagar(CDbl(txtCodigoPesquisa.Text))
        End If
    End Sub

    Private Sub btAnterior_Click(sender As Object, e As EventArgs) Handles btAnterior.Click
        Navegar("<")
    End Sub

    Private Sub btProximo_Click(sender As Object, e As EventArgs) Handles btProximo.Click
        Navegar(">")
    End Sub

    Private Sub Navegar(sentido As String)
        ' LancamentoVizinho returns the neighbouring posting in the chosen direction; an id of 0
        ' or less leaves the form unchanged.
        Dim id As Double = LancamentoVizinho("pagar", "N", txtCodigoPrincipal.Text, sentido)
        If id > 0 Then LocalizarLanctoPagar(id)
    End Sub

#End Region

#Region " Arquivos "

    Private Function PastaArquivos() As String
        ' Attachments live in one folder per posting, named after the code text exactly as typed.
        ' Code 42 gives C:\NF\IdLanc42, while '00042' would name a different folder.
        Return "C:\NF\IdLanc" & Trim(txtCodigo.Text)
    End Function

    Private Sub ProcuraArquivos()
        lvArquivos.Items.Clear()
        If Trim(txtCodigo.Text) = "" Then Exit Sub
        If System.IO.Directory.Exists(PastaArquivos()) Then
            For Each arq As String In System.IO.Directory.GetFiles(PastaArquivos())
                lvArquivos.Items.Add(arq)
            Next
        End If
    End Sub

    Private Sub btPesquisaArq_Click(sender As Object, e As EventArgs) Handles btPesquisaArq.Click
        If Trim(txtCodigo.Text) = "" Then
            MsgBox("Selecione um Lançamento.", MsgBoxStyle.Exclamation, "Atenção")
            Exit Sub
        End If
        If Not System.IO.Directory.Exists(PastaArquivos()) Then
            MsgBox("Não existe pasta\arquivo para esse Lançamento.", MsgBoxStyle.Exclamation, "Atenção")
            Exit Sub
        End If
        ProcuraArquivos()
    End Sub

    Private Sub btSalvarArq_Click(sender As Object, e As EventArgs) Handles btSalvarArq.Click
        Try
            If Trim(txtCodigo.Text) = "" Then
                MsgBox("Selecione um Lançamento.", MsgBoxStyle.Exclamation, "Atenção")
                Exit Sub
            End If
            Dim pasta As String = PastaArquivos()
            ' The folder is created on the first attachment.
            If Not System.IO.Directory.Exists(pasta) Then System.IO.Directory.CreateDirectory(pasta)
            openFile.Multiselect = False
            openFile.Title = "Selecionar Arquivo"
            openFile.Filter = "Todos (*.*)|*.*"
            If openFile.ShowDialog() <> DialogResult.OK Then Exit Sub
            Dim destino As String = pasta & "\" & openFile.SafeFileName
            ' A file picked from the posting folder itself is already attached.
            If String.Compare(System.IO.Path.GetFullPath(openFile.FileName), System.IO.Path.GetFullPath(destino), True) = 0 Then Exit Sub
            ' An existing file of the same name is replaced only after confirmation. File.Copy
            ' does not overwrite, so the old file must be deleted first.
            If System.IO.File.Exists(destino) Then
                If MsgBox("Já existe um arquivo (" & openFile.SafeFileName & ") na pasta! Deseja exclui-lo?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Confirmação de exclusão") = MsgBoxResult.Yes Then
                    System.IO.File.Delete(destino)
                Else
                    Exit Sub
                End If
            End If
            System.IO.File.Copy(openFile.FileName, destino)
            ProcuraArquivos()
            MsgBox("Arquivo anexado com sucesso.", MsgBoxStyle.Information, "Concluído")
        Catch ex As Exception
            ' Any file-system error from the steps above ends here as a message.
            MsgBox("Ocorreu um Erro: " & ex.Message, MsgBoxStyle.Critical, "Erro")
        End Try
    End Sub

    Private Sub lvArquivos_DoubleClick(sender As Object, e As EventArgs) Handles lvArquivos.DoubleClick
        If lvArquivos.SelectedItems.Count > 0 Then
            Try
                ' Opens the file with the application registered for its type.
                Process.Start(lvArquivos.SelectedItems(0).Text)
            Catch ex As Exception
                MsgBox("Ocorreu um Erro: " & ex.Message, MsgBoxStyle.Critical, "Erro")
            End Try
        End If
    End Sub

#End Region

End Class
End Namespace
