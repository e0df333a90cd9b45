Imports ADODB
Imports Modulos.classPrincipal
Imports Modulos.classMySQL
Imports Modulos

Namespace Financeiro.NET
Partial Public Class frmLanctoReceber
    Inherits System.Windows.Forms.Form

    Private Sub frmLanctoReceber_Load(sender As Object, e As EventArgs) Handles Me.Load
        CarregarTipoDocto(cbTipoDocumento, "1", "100")
        ' The checkbox is read in Salvar: when it stays checked, GravarContabilAutomatica runs
        ' with code 3 after all rows are written, and a False result from it rolls the whole save
        ' back.
        chkContabilAuto.Checked = True
        If usuario.perfil_menus = IdConsulta Then
            BttSalvar.Enabled = False
            BttExcluir.Enabled = False
        End If
    End Sub

    ''' <summary>As frmPagamento does for its caller, the window that opened this one comes back to the front.</summary>
    Private Sub frmLanctoReceber_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ' Owner is tested for Nothing and for disposal before Activate, because the form can be
        ' shown without an owner and the owner may already have been closed.
        If Owner IsNot Nothing AndAlso Not Owner.IsDisposed Then Owner.Activate()
    End Sub

    ''' <summary>
    ''' After LimparForm, the six value boxes are set back to "0,00" so the CDbl comparisons in
    ''' Salvar always have a number to convert. Fornecedor_Associado is reset so the next customer
    ''' lookup sets it again.
    ''' </summary>
    Private Sub LimparCampos()
        LimparForm(Me)
        Fornecedor_Associado = ""
        txtValorCusto.Text = "0,00"
        txtValorTotCusto.Text = "0,00"
        txtValorVenc.Text = "0,00"
        txtValorTotVenc.Text = "0,00"
        txtValorCentroCusto.Text = "0,00"
        txtValorTotCentroCusto.Text = "0,00"
        LblStatus.Text = ""
        txtCodigo.Focus()
    End Sub

    ''' <summary>
    ''' Grava o lançamento (receber), seus custos (recebervalor), centros de custo (recebercentrocusto)
    ''' e recebimentos em aberto numa transação; os recebimentos já pagos ficam como estão.
    ''' </summary>
    Private Sub Salvar()
        ' TestarCampos returns a message naming the missing required controls. Any message stops
        ' the save before a transaction is opened.
        Dim campos() As Control = {txtCodigoFornecedor, txtDescricaoHistorico, txtNumeroDocumento, cbTipoDocumento}
        Dim sm As String = TestarCampos(campos)
        If sm.Length > 0 Then
            MsgBox(sm, MsgBoxStyle.Exclamation, "Informação requerida")
            Exit Sub
        End If
        ' The lançamento date becomes a number of the form yyyyMM. If intAnoMesAberto is greater,
        ' the period is closed and nothing is written.
        If intAnoMesAberto > CDbl(Format(dtpDataLancamento.Value, "yyyyMM")) Then
            MsgBox("O lote está fechado, verifique na contabilidade!", MsgBoxStyle.Exclamation)
            dtpDataLancamento.Focus()
            Exit Sub
        End If
        ' The three lists are checked in tab order: costs, then due dates, then cost centres. Each
        ' failure moves TabControl1 to the tab that holds the problem.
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
        ' The totals are compared as Doubles converted from the formatted text, so they must match
        ' exactly. For example, due dates of 100,00 against costs of 100,01 block the save.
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
        ' The cost centres must add up to the same total as the costs. That total is what gets
        ' stored as ValorDocumento.
        If CDbl(txtValorTotCentroCusto.Text) <> CDbl(txtValorTotCusto.Text) Then
            MsgBox("O total dos centros de custo difere do total dos custos, verifique!", MsgBoxStyle.Exclamation)
            TabControl1.SelectedIndex = 2
            Exit Sub
        End If

        ' The document type id is the number in the first three characters of the combo text. Val
        ' stops at the first non-digit, so an entry starting with "001" gives 1.
        Dim tipoDoc As Integer = CInt(Val(Mid(cbTipoDocumento.Text, 1, 3)))
        ' A single server timestamp is taken and reused as DataInclusao for every row written by
        ' this save.
        Dim agora As Date = GetDataHoraMySQL()
        ' An empty txtCodigoPrincipal selects INSERT. Otherwise its value is the IdLancamento to
        ' update.
        Dim novo As Boolean = (Trim(txtCodigoPrincipal.Text) = "")
        Dim id As Double
        Dim ok As Boolean
        ' The PIS and COFINS amounts go through ValorCampo, so blank or non-numeric boxes are
        ' stored as 0. The two situation codes are stored exactly as typed.
        Dim tributos() As Object = {txtsituacaotribPIS.Text, ValorCampo(txtbasecalcPIS), ValorCampo(txtAliqPIS), ValorCampo(txtValorPIS),
                                    txtsituacaotribCOF.Text, ValorCampo(txtbasecalcCOF), ValorCampo(txtAliqCOF), ValorCampo(txtValorCOF)}

        ' Each statement's result is ANDed into ok. VB's And does not short-circuit, so statements
        ' after a failure still run, but ok stays False and the rollback below undoes them all.
        Executar("START TRANSACTION")
        If novo Then
            ' New rows get Tipo 1, Finalizado 'N' and Simples 'N'. This keeps them apart from the
            ' receber rows that the simple form reads and writes with Simples = 'S'.
            ok = ExecutarParametros("INSERT INTO receber (NumeroDocumento, DataLancamento, DataEmissao, Fornecedor, Descricao, Complemento, Contrato, Tipo, TipoDocumento, " &
                                    "ValorDocumento, Finalizado, Simples, situacaotribpis, basecalcpis, aliqpis, valorpis, situacaotribcof, basecalccof, aliqcof, valorcof, IdUsuario, DataInclusao) " &
                                    "VALUES (?, ?, ?, ?, ?, ?, ?, 1, ?, ?, 'N', 'N', ?, ?, ?, ?, ?, ?, ?, ?, ?, ?)",
                                    txtNumeroDocumento.Text, dtpDataLancamento.Value.Date, dtpDataEmissao.Value.Date, CLng(txtCodigoFornecedor.Text),
                                    txtDescricaoHistorico.Text, txtComplementoHistorico.Text, txtNumeroContrato.Text, tipoDoc, CDbl(txtValorTotCusto.Text),
                                    tributos(0), tributos(1), tributos(2), tributos(3), tributos(4), tributos(5), tributos(6), tributos(7), usuario.id, agora)
            ' The new IdLancamento is read right after the insert and becomes the key for every
            ' child row below.
            id = GetLastInsertID("receber")
        Else
            id = CDbl(txtCodigoPrincipal.Text)
            ' The Simples = 'N' condition stops this form from updating a simple receivable that
            ' has the same id.
            ok = ExecutarParametros("UPDATE receber SET NumeroDocumento = ?, DataLancamento = ?, DataEmissao = ?, Fornecedor = ?, Descricao = ?, Complemento = ?, Contrato = ?, " &
                                    "TipoDocumento = ?, ValorDocumento = ?, situacaotribpis = ?, basecalcpis = ?, aliqpis = ?, valorpis = ?, situacaotribcof = ?, basecalccof = ?, aliqcof = ?, valorcof = ? " &
                                    "WHERE IdLancamento = ? AND Simples = 'N'",
                                    txtNumeroDocumento.Text, dtpDataLancamento.Value.Date, dtpDataEmissao.Value.Date, CLng(txtCodigoFornecedor.Text),
                                    txtDescricaoHistorico.Text, txtComplementoHistorico.Text, txtNumeroContrato.Text, tipoDoc, CDbl(txtValorTotCusto.Text),
                                    tributos(0), tributos(1), tributos(2), tributos(3), tributos(4), tributos(5), tributos(6), tributos(7), id)
            ' Costs and cost centres are deleted and rewritten from the lists. Only unpaid
            ' recebimentos (Pago = 'N') are deleted; paid ones remain, which is why the due-date
            ' loop below skips them.
            ok = ok And ExecutarParametros("DELETE FROM recebervalor WHERE IdLancamento = ?", id)
            ok = ok And ExecutarParametros("DELETE FROM recebercentrocusto WHERE IdLancamento = ?", id)
            ok = ok And ExecutarParametros("DELETE FROM recebimentos WHERE IdLancamentos = ? AND Pago = 'N'", id)
        End If

        ' Each cost row is written from the list columns key, description, value and sign. Only
        ' the first character of the sign column is kept, so a sign text beginning with "+" is
        ' stored as "+".
        For i As Integer = 0 To lvItem.Items.Count - 1
            ok = ok And ExecutarParametros("INSERT INTO recebervalor (IdLancamento, IdChave, Custo, Valor, Sinal, IdUsuario, DataInclusao) VALUES (?, ?, ?, ?, ?, ?, ?)",
                                           id, CLng(lvItem.Items(i).SubItems(0).Text), lvItem.Items(i).SubItems(1).Text, CDbl(lvItem.Items(i).SubItems(2).Text),
                                           Mid(lvItem.Items(i).SubItems(3).Text, 1, 1), usuario.id, agora)
        Next
        For i As Integer = 0 To lvItemCentroCusto.Items.Count - 1
            ok = ok And ExecutarParametros("INSERT INTO recebercentrocusto (IdLancamento, IdCentroCusto, Codigo, Descricao, ValorCentroCusto, IdUsuario, DataInclusao) VALUES (?, ?, ?, ?, ?, ?, ?)",
                                           id, CLng(lvItemCentroCusto.Items(i).SubItems(0).Text), lvItemCentroCusto.Items(i).SubItems(1).Text,
                                           lvItemCentroCusto.Items(i).SubItems(2).Text, CDbl(lvItemCentroCusto.Items(i).SubItems(3).Text), usuario.id, agora)
        Next
        For i As Integer = 0 To lvItemVenc.Items.Count - 1
            ' Rows whose fourth column reads "PAGO" are skipped because their recebimento survived
            ' the delete above, and inserting them again would duplicate it. Rows with three or
            ' fewer columns count as unpaid.
            If lvItemVenc.Items(i).SubItems.Count > 3 AndAlso lvItemVenc.Items(i).SubItems(3).Text = "PAGO" Then Continue For
            ' The same value fills ValorDocumento, ValorTotal, ValorPagar and ValorSemAcres. Each
            ' new recebimento starts unpaid, not finalised and with Status 'Não Aprovado'.
            Dim valor As Double = CDbl(lvItemVenc.Items(i).SubItems(2).Text)
            ok = ok And ExecutarParametros("INSERT INTO recebimentos (IdLancamentos, DataVencimento, Documento, ValorDocumento, ValorTotal, ValorPagar, ValorSemAcres, Tipo, Pago, Finalizado, Status, IdUsuario, DataInclusao) " &
                                           "VALUES (?, ?, ?, ?, ?, ?, ?, ?, 'N', 'N', 'Não Aprovado', ?, ?)",
                                           id, CDate(lvItemVenc.Items(i).SubItems(0).Text), lvItemVenc.Items(i).SubItems(1).Text, valor, valor, valor, valor, tipoDoc, usuario.id, agora)
        Next
        ' Accounting is written only when every previous write succeeded and the checkbox is on.
        ' It receives code 3 plus the lançamento id, date and history text.
        If ok And chkContabilAuto.Checked Then
            ok = frmContabilizacao.GravarContabilAutomatica(3, id, dtpDataLancamento.Value, txtDescricaoHistorico.Text)
        End If

        ' ROLLBACK discards the lançamento and all its children together. The form keeps what was
        ' typed.
        If Not ok Then
            Executar("ROLLBACK")
            MsgBox("Não foi possível salvar o lançamento.", MsgBoxStyle.Critical, "Erro")
            Exit Sub
        End If
        Executar("COMMIT")
        ' The tracking text is "LR " plus the id padded to five digits, so id 42 is logged as "LR
        ' 00042". PesquisarRastreamento searches for this text.
        If novo Then
            GravaRastreamento("LR " & Format(id, "00000") & " Foi Salvo")
        Else
            GravaRastreamento("LR " & Format(id, "00000") & " Foi Alterado")
        End If
        MsgBox("Dados salvos com sucesso.", MsgBoxStyle.Information, "Salvo.")
        ' Reloading by id shows what was stored, including the id just assigned to a new
        ' lançamento.
        LocalizarLanctoReceber(id)
    End Sub

    ''' <summary>The value of a numeric field, 0 when it is empty.</summary>
    Private Function ValorCampo(txt As TextBox) As Double
        ' Blank or non-numeric text such as "abc" gives 0 instead of making CDbl throw.
        If Trim(txt.Text) = "" OrElse Not IsNumeric(txt.Text) Then Return 0
        Return CDbl(txt.Text)
    End Function

    Private Sub PesquisarRastreamento()
        lvRastreamento.Items.Clear()
        Dim itmX As ListViewItem
        Dim rs As New Recordset
        ' The description column is decoded in SQL with the same call in both the select list and
        ' the LIKE filter. The decoded value arrives as bytes and is turned into text by
        ' GetStringFromByteArray.
        Dim strSQL As String = "select data,decode(descricao,'CHAVE_RASTREAMENTO') as descr,login_usuario from rastreamento where decode(descricao,'CHAVE_RASTREAMENTO') LIKE ? order by data"
        ' The pattern puts % around "LR " and the trimmed code, so a code of "00042" finds entries
        ' such as "LR 00042 Foi Salvo".
        If ConsultarParametros(strSQL, rs, "%LR " & Trim(txtCodigoPrincipal.Text) & "%") Then
            While Not rs.EOF
                itmX = lvRastreamento.Items.Add(Format(rs.Fields("data").Value, "dd/MM/yyyy HH:mm:ss"))
                itmX.SubItems.Add(rs.Fields("login_usuario").Value.ToString)
                itmX.SubItems.Add(GetStringFromByteArray(rs.Fields("descr").Value))
                rs.MoveNext()
            End While
        End If
    End Sub

    ''' <summary>Fills the customer fields; the associado flag drives the PIS/COFINS of TotalizarLanctos.</summary>
    Public Sub LocalizarFavorecido(id As Double)
        Dim rs As New Recordset
        ' The three fields are cleared first, so an unknown or inactive id leaves them empty.
        txtCodigoFornecedor.Text = ""
        txtDescricaoFornecedor.Text = ""
        txtContaContabil.Text = ""
        ' The customer table is in the database named by strBD_Fornecedor, and only rows with
        ' ativo = 1 are found.
        If ConsultarParametros("select nome, conta_ctb, associado from " & strBD_Fornecedor & ".fornecedor where id = ? and ativo = 1", rs, id) Then
            If rs.RecordCount > 0 Then
                txtCodigoFornecedor.Text = Format(id, "00000")
                txtDescricaoFornecedor.Text = rs.Fields("nome").Value.ToString
                txtContaContabil.Text = rs.Fields("conta_ctb").Value.ToString
                ' Only "S" or "N" change Fornecedor_Associado. Any other stored value keeps the
                ' previous setting.
                If rs.Fields("associado").Value.ToString = "S" Then
                    Fornecedor_Associado = "S"
                ElseIf rs.Fields("associado").Value.ToString = "N" Then
                    Fornecedor_Associado = "N"
                End If
                ' TotalizarLanctos runs after the flag is set, so the totals use the customer just
                ' found.
                TotalizarLanctos()
            End If
        End If
    End Sub

    Private Sub txtCodigoFornecedor_KeyDown(sender As Object, e As KeyEventArgs) Handles txtCodigoFornecedor.KeyDown
        ' Enter looks up the typed code. F3 opens the search, which calls LocalizarFavorecido back
        ' by name with the chosen id.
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
        ' Clearing the customer leaves Fornecedor_Associado unchanged.
        txtCodigoFornecedor.Text = ""
        txtDescricaoFornecedor.Text = ""
        txtContaContabil.Text = ""
        txtCodigoFornecedor.Focus()
    End Sub

End Class
End Namespace
