' The code of frmLanctoPagarSimples: a payable paid at once (pagar with Simples = 'S', its value,
' cost centres, one vencimento already paid, the payment in outros and its baixa). Mirror of
' frmLanctoReceberSimples.
Imports ADODB
Imports Modulos.classPrincipal
Imports Modulos.classMySQL
Imports Modulos

Namespace Financeiro.NET
Partial Class frmLanctoPagarSimples

#Region " Carga "

    ''' <summary>
    ''' Fills the three type combos and resets the form. Users whose menu profile equals IdConsulta
    ''' get save and delete disabled, so they can only look entries up.
    ''' </summary>
    Private Sub frmLanctoPagarSimples_Load(sender As Object, e As EventArgs) Handles Me.Load
        CarregarTipoLancto(cmbTipoLancto, "1", "100")
        CarregarTipoPagamento(cmbTipoPagamento, "1", "100")
        CarregarTipoDocto(cbTipoDocumento, "1", "100")
        LimparCampos()
        If usuario.perfil_menus = IdConsulta Then
            btSalvar.Enabled = False
            btExcluir.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Resets the form to the new-entry state. Clearing txtCodigoPrincipal matters because Salvar
    ''' treats an empty txtCodigoPrincipal as a new entry and any other value as the id to update.
    ''' </summary>
    Private Sub LimparCampos()
        LimparForm(Me)
        ' The money boxes start as "0,00" rather than empty, so the CDbl calls in
        ' TotalizarCentroCusto and Salvar always have a number to parse.
        txtValor.Text = "0,00"
        txtValorCentroCusto.Text = "0,00"
        txtValorTotCentroCusto.Text = "0,00"
        LblStatus.Text = ""
        dtpData.Value = Today
        dtpDataPagamento.Value = Today
        txtCodigo.Focus()
    End Sub

    ''' <summary>
    ''' Selects the combo item whose first three characters equal the id, since combo texts begin
    ''' with their code. Val reads digits up to the first non-digit, so an item starting "12 - ..."
    ''' gives 12 and matches id 12. If no item matches, the current selection is left unchanged.
    ''' </summary>
    Private Shared Sub Selecionar(cmb As ComboBox, id As Object)
        For i As Integer = 0 To cmb.Items.Count - 1
            If Val(Mid(cmb.Items(i).ToString, 1, 3)) = Val(id.ToString) Then
                cmb.SelectedIndex = i
                Exit Sub
            End If
        Next
    End Sub

    ''' <summary>
    ''' Loads one simple payable by id: the header from pagar, then its payment from
    ''' vencimentosbaixa and outros, then the cost-centre lines, then the audit trail. It is called
    ''' from the code boxes, the search dialog and navigation, and after each save.
    ''' </summary>
    Public Sub LocalizarLancto(id As Double)
        Dim rs As New Recordset
        ' Clearing first means a failed lookup leaves the form empty and in new-entry mode, with
        ' no stale data left over.
        LimparCampos()
        ' The Simples = 'S' filter keeps payables of other kinds from being opened here and then
        ' rewritten by Salvar.
        If Not ConsultarParametros("select * from pagar where IdLancamento = ? and Simples = 'S'", rs, id) Then
            MsgBox("Não foi possível conectar ao Servidor.", MsgBoxStyle.Critical, "Erro")
            Exit Sub
        End If
        If rs.RecordCount = 0 Then
            MsgBox("Código não encontrado!", MsgBoxStyle.Exclamation)
            txtCodigo.Focus()
            Exit Sub
        End If
        ' The id is shown as a five-digit code, so id 42 becomes "00042". This text is reused as
        ' the audit key and as the id that Salvar and Excluir act on.
        txtCodigoPrincipal.Text = Format(rs.Fields("IdLancamento").Value, "00000")
        txtCodigo.Text = txtCodigoPrincipal.Text
        dtpData.Value = CDate(rs.Fields("DataLancamento").Value)
        txtNumeroDocumento.Text = rs.Fields("NumeroDocumento").Value.ToString
        txtValor.Text = Format(rs.Fields("ValorDocumento").Value, "Standard")
        Selecionar(cmbTipoLancto, rs.Fields("Tipo").Value)
        Selecionar(cbTipoDocumento, rs.Fields("TipoDocumento").Value)
        Dim fornecedor As Double = CDbl(rs.Fields("Fornecedor").Value)
        Dim historico As String = rs.Fields("Descricao").Value.ToString
        If rs.Fields("Finalizado").Value.ToString = "S" Then LblStatus.Text = "Finalizado"
        ' LocalizarFavorecido only finds active suppliers, so if the stored supplier is no longer
        ' active its boxes stay empty.
        LocalizarFavorecido(fornecedor)
        ' The description is shown exactly as saved in pagar. LocalizarHistorico is not called, so
        ' the history code box stays empty.
        txtDescrHistPadrao.Text = historico

        ' Only the first baixa is read (limit 1), since Salvar writes exactly one per simple
        ' payable. The left join still returns the baixa when its outros row is missing, which is
        ' why the outros columns are null-checked.
        If ConsultarParametros("select b.DataBaixa, b.TipoPagamento, o.IdConta, o.CBData from vencimentosbaixa b left join outros o on o.IdOutro = b.IdOutros where b.IdLancamentos = ? limit 1", rs, id) Then
            If rs.RecordCount > 0 Then
                If Not IsDBNull(rs.Fields("DataBaixa").Value) Then dtpDataPagamento.Value = CDate(rs.Fields("DataBaixa").Value)
                Selecionar(cmbTipoPagamento, rs.Fields("TipoPagamento").Value)
                If Not IsDBNull(rs.Fields("IdConta").Value) Then LocalizarContaCorrente(CDbl(rs.Fields("IdConta").Value))
                ' CBData is shown as text, and Salvar only stores it back when that text parses as
                ' a date.
                If Not IsDBNull(rs.Fields("CBData").Value) Then txtDataBanco.Text = Format(rs.Fields("CBData").Value, "dd/MM/yyyy")
            End If
        End If
        ' Rebuilds the cost-centre list in the same five columns btnAdicionarCentroCusto uses:
        ' code, id_string, description, value and conta_impressao. Salvar and TotalizarCentroCusto
        ' read these columns by position, so the column order must stay.
        If ConsultarParametros("select c.IdCentroCusto, c.Codigo, c.Descricao, c.ValorCentroCusto, cc.conta_impressao from pagarcentrocusto c left join centro_custo cc on cc.id = c.IdCentroCusto where c.IdLancamento = ?", rs, id) Then
            While Not rs.EOF
                Dim item As ListViewItem = lvItemCentroCusto.Items.Add(Format(rs.Fields("IdCentroCusto").Value, "00000"))
                item.SubItems.Add(rs.Fields("Codigo").Value.ToString)
                item.SubItems.Add(rs.Fields("Descricao").Value.ToString)
                item.SubItems.Add(Format(rs.Fields("ValorCentroCusto").Value, "Standard"))
                item.SubItems.Add(rs.Fields("conta_impressao").Value.ToString)
                rs.MoveNext()
            End While
        End If
        ' Recomputes the total from the loaded lines, so the equality check in Salvar works
        ' against the current list.
        TotalizarCentroCusto()
        PesquisarRastreamento()
    End Sub

    ''' <summary>
    ''' Lists the audit entries whose decoded description contains "PS " plus the current code, in
    ''' time order, matching the texts GravaRastreamento writes in Salvar and Excluir. For code
    ''' 00042 the LIKE pattern is "%PS 00042%".
    ''' </summary>
    Private Sub PesquisarRastreamento()
        lvRastreamento.Items.Clear()
        Dim rs As New Recordset
        If ConsultarParametros("select data,decode(descricao,'CHAVE_RASTREAMENTO') as descr,login_usuario from rastreamento where decode(descricao,'CHAVE_RASTREAMENTO') LIKE ? order by data", rs, "%PS " & Trim(txtCodigoPrincipal.Text) & "%") Then
            While Not rs.EOF
                Dim itmX As ListViewItem = lvRastreamento.Items.Add(Format(rs.Fields("data").Value, "dd/MM/yyyy HH:mm:ss"))
                itmX.SubItems.Add(rs.Fields("login_usuario").Value.ToString)
                ' The decoded description comes back as bytes and is turned into text before
                ' display.
                itmX.SubItems.Add(GetStringFromByteArray(rs.Fields("descr").Value))
                rs.MoveNext()
            End While
        End If
    End Sub

#End Region

#Region " Salvar e excluir "

    ''' <summary>
    ''' Saves the form as one simple payable inside a transaction. It validates the input, inserts
    ''' or rewrites pagar, recreates every child row (value line, cost centres, one vencimento, one
    ''' outros payment and its baixa), then writes the automatic accounting. It commits only if all
    ''' of these steps reported success.
    ''' </summary>
    Private Sub Salvar()
        Dim campos() As Control = {cmbTipoLancto, cmbTipoPagamento, txtValor, txtDescrHistPadrao, txtCodigoFavorecido, txtNumeroDocumento, cbTipoDocumento, txtCodigoConta}
        Dim sm As String = TestarCampos(campos)
        If sm.Length > 0 Then
            MsgBox(sm, MsgBoxStyle.Exclamation, "Informação requerida")
            Exit Sub
        End If
        ' The entry date's month as yyyyMM (month 3 of year Y gives Y*100+3) must not be earlier
        ' than intAnoMesAberto, because earlier months are closed in accounting.
        If intAnoMesAberto > CDbl(Format(dtpData.Value, "yyyyMM")) Then
            MsgBox("O lote está fechado, verifique na contabilidade!", MsgBoxStyle.Exclamation)
            dtpData.Focus()
            Exit Sub
        End If
        If Not IsNumeric(txtValor.Text) OrElse CDbl(txtValor.Text) <= 0 Then
            MsgBox("Digite o valor do lançamento!", MsgBoxStyle.Exclamation)
            txtValor.Focus()
            Exit Sub
        End If
        If lvItemCentroCusto.Items.Count = 0 Then
            MsgBox("Informe o centro de custo!", MsgBoxStyle.Exclamation)
            txtCodigoStringCentroCusto.Focus()
            Exit Sub
        End If
        ' The cost centres must split the document value exactly: 100,00 passes as 60,00 + 40,00
        ' but not as 60,00 + 30,00. Both sides are parsed back from their formatted text.
        If CDbl(txtValorTotCentroCusto.Text) <> CDbl(txtValor.Text) Then
            MsgBox("O total dos centros de custo difere do valor do lançamento, verifique!", MsgBoxStyle.Exclamation)
            txtCodigoStringCentroCusto.Focus()
            Exit Sub
        End If

        Dim valor As Double = CDbl(txtValor.Text)
        ' Each code is taken from the first three characters of the combo text and read with Val,
        ' as in Selecionar.
        Dim tipoLancto As Integer = CInt(Val(Mid(cmbTipoLancto.Text, 1, 3)))
        Dim tipoPagto As Integer = CInt(Val(Mid(cmbTipoPagamento.Text, 1, 3)))
        Dim tipoDoc As Integer = CInt(Val(Mid(cbTipoDocumento.Text, 1, 3)))
        Dim favorecido As Long = CLng(txtCodigoFavorecido.Text)
        ' dataBanco is Nothing when the bank-date box does not hold a valid date.
        Dim dataBanco As Object = If(IsDate(txtDataBanco.Text), CType(CDate(txtDataBanco.Text), Object), Nothing)
        ' One server timestamp stamps every row written by this save.
        Dim agora As Date = GetDataHoraMySQL()
        Dim novo As Boolean = (Trim(txtCodigoPrincipal.Text) = "")
        Dim id As Double
        Dim ok As Boolean
        Dim rs As New Recordset

        Executar("START TRANSACTION")
        If novo Then
            ' A new entry is written already finished, marked simple and not an advance, which is
            ' exactly what the btPesquisar_Click filter lists.
            ok = ExecutarParametros("insert into pagar (NumeroDocumento, DataLancamento, DataEmissao, Fornecedor, Descricao, Tipo, TipoDocumento, ValorDocumento, Finalizado, Simples, adiantamento, IdUsuario, DataInclusao) " &
                                    "values (?, ?, ?, ?, ?, ?, ?, ?, 'S', 'S', 'N', ?, ?)",
                                    txtNumeroDocumento.Text, dtpData.Value.Date, dtpData.Value.Date, favorecido, txtDescrHistPadrao.Text, tipoLancto, tipoDoc, valor, usuario.id, agora)
            ' The new id links every child row below, so it is read straight after this insert.
            id = GetLastInsertID("pagar")
        Else
            id = CDbl(txtCodigoPrincipal.Text)
            ' An update keeps the id and rewrites the header. The child rows are then deleted and
            ' rebuilt rather than edited in place.
            ok = ExecutarParametros("update pagar set NumeroDocumento = ?, DataLancamento = ?, DataEmissao = ?, Fornecedor = ?, Descricao = ?, Tipo = ?, TipoDocumento = ?, ValorDocumento = ? " &
                                    "where IdLancamento = ? and Simples = 'S'",
                                    txtNumeroDocumento.Text, dtpData.Value.Date, dtpData.Value.Date, favorecido, txtDescrHistPadrao.Text, tipoLancto, tipoDoc, valor, id)
            ' The outros ids can only be reached through vencimentosbaixa, so they are read and
            ' deleted before vencimentosbaixa itself is cleared.
            If ConsultarParametros("select IdOutros from vencimentosbaixa where IdLancamentos = ?", rs, id) Then
                While Not rs.EOF
                    ' VB's And does not short-circuit, so later statements still run after a
                    ' failure. ok only records that some step failed, and the ROLLBACK below
                    ' undoes the whole unit.
                    ok = ok And ExecutarParametros("delete from outros where IdOutro = ? and Simples = 'S'", rs.Fields("IdOutros").Value)
                    rs.MoveNext()
                End While
            End If
            ok = ok And ExecutarParametros("delete from vencimentosbaixa where IdLancamentos = ?", id)
            ok = ok And ExecutarParametros("delete from vencimentos where IdLancamentos = ?", id)
            ok = ok And ExecutarParametros("delete from pagarvalor where IdLancamento = ?", id)
            ok = ok And ExecutarParametros("delete from pagarcentrocusto where IdLancamento = ?", id)
        End If

        ' The value breakdown is a single line, key 1 with sign '+', carrying the whole document
        ' value.
        ok = ok And ExecutarParametros("insert into pagarvalor (IdLancamento, IdChave, Custo, Valor, Sinal, IdUsuario, DataInclusao) values (?, 1, 'VALOR DOCUMENTO', ?, '+', ?, ?)",
                                       id, valor, usuario.id, agora)
        For Each item As ListViewItem In lvItemCentroCusto.Items
            ok = ok And ExecutarParametros("insert into pagarcentrocusto (IdLancamento, IdCentroCusto, Codigo, Descricao, ValorCentroCusto, IdUsuario, DataInclusao) values (?, ?, ?, ?, ?, ?, ?)",
                                           id, CLng(item.Text), item.SubItems(1).Text, item.SubItems(2).Text, CDbl(item.SubItems(3).Text), usuario.id, agora)
        Next
        ' Writes one vencimento dated on the payment date, with every amount equal to the value,
        ' already paid, finished and approved.
        ok = ok And ExecutarParametros("insert into vencimentos (IdLancamentos, DataVencimento, Documento, ValorDocumento, ValorTotal, ValorPagar, ValorSemAcres, Tipo, Pago, Finalizado, Status, IdUsuario, DataInclusao) " &
                                       "values (?, ?, ?, ?, ?, ?, ?, ?, 'S', 'S', 'Aprovado', ?, ?)",
                                       id, dtpDataPagamento.Value.Date, txtNumeroDocumento.Text, valor, valor, valor, valor, tipoDoc, usuario.id, agora)
        ' idVenc and idOutro link the baixa to the vencimento and payment just inserted, so each
        ' is read right after its own insert.
        Dim idVenc As Double = GetLastInsertID("vencimentos")
        ' The bank and agency ids come from txtIdBanco and txtAgencia.Tag, both filled by
        ' LocalizarContaCorrente; Val turns an empty value into 0. The amount is also stored
        ' written out in words.
        ok = ok And ExecutarParametros("insert into outros (IdTipoPagamentos, Documento, Data, CBData, IdBanco, IdAgencia, IdConta, Favorecido, ValorTotal, ValorExtenso, Finalizado, Simples, Observacoes, IdUsuario, DataInclusao) " &
                                       "values (?, ?, ?, ?, ?, ?, ?, ?, ?, ?, 'S', 'S', ?, ?, ?)",
                                       tipoPagto, txtNumeroDocumento.Text, dtpDataPagamento.Value.Date, dataBanco, CLng(Val(txtIdBanco.Text)), CLng(Val(txtAgencia.Tag)), CLng(txtCodigoConta.Text),
                                       favorecido, valor, ValorPorExtenso(CDec(valor)), txtDescrHistPadrao.Text, usuario.id, agora)
        Dim idOutro As Double = GetLastInsertID("outros")
        ' The baixa ties the lancamento, vencimento and payment together for the full value. It is
        ' the row LocalizarLancto reads back for the date, payment type and account.
        ok = ok And ExecutarParametros("insert into vencimentosbaixa (IdLancamentos, IdVencimentos, IdOutros, ValorBaixa, DataBaixa, TipoPagamento, Tipo, Finalizado, Descricao, IdUsuario, DataInclusao) " &
                                       "values (?, ?, ?, ?, ?, ?, 5, 'S', ?, ?, ?)",
                                       id, idVenc, idOutro, valor, dtpDataPagamento.Value.Date, tipoPagto, txtDescrHistPadrao.Text, usuario.id, agora)
        ' Accounting is written only if every earlier step succeeded. It uses table code 2, the
        ' same code Excluir deletes by and BttContabilizacao passes as Tag.
        If ok Then ok = frmContabilizacao.GravarContabilAutomatica(2, id, dtpData.Value, txtDescrHistPadrao.Text)

        If Not ok Then
            Executar("ROLLBACK")
            MsgBox("Não foi possível salvar o lançamento.", MsgBoxStyle.Critical, "Erro")
            Exit Sub
        End If
        Executar("COMMIT")
        ' The log entry is written only after COMMIT and uses the five-digit code, e.g. "PS 00042
        ' Foi Salvo", which PesquisarRastreamento finds by that prefix.
        GravaRastreamento("PS " & Format(id, "00000") & If(novo, " Foi Salvo", " Foi Alterado"))
        MsgBox("Dados salvos com sucesso.", MsgBoxStyle.Information, "Salvo.")
        ' Reloading from the database shows the stored state. For a new entry it also fills
        ' txtCodigoPrincipal with the id, so the next save updates instead of inserting.
        LocalizarLancto(id)
    End Sub

    ''' <summary>
    ''' Deletes the loaded entry and every row tied to it, including its accounting, in one
    ''' transaction. It first checks that the period is open and asks for confirmation, and does
    ''' nothing when no entry is loaded.
    ''' </summary>
    Private Sub Excluir()
        If Trim(txtCodigoPrincipal.Text) = "" Then Exit Sub
        If intAnoMesAberto > CDbl(Format(dtpData.Value, "yyyyMM")) Then
            MsgBox("O lote está fechado, verifique na contabilidade!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        If MsgBox("Tem certeza que deseja excluir o Lacto " & txtCodigoPrincipal.Text & " ?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) <> MsgBoxResult.Yes Then Exit Sub
        Dim id As Double = CDbl(txtCodigoPrincipal.Text)
        Dim rs As New Recordset
        Dim ok As Boolean = True
        Executar("START TRANSACTION")
        ' As in Salvar, the payment ids are read from vencimentosbaixa before that table is
        ' cleared.
        If ConsultarParametros("select IdOutros from vencimentosbaixa where IdLancamentos = ?", rs, id) Then
            While Not rs.EOF
                ok = ok And ExecutarParametros("delete from outros where IdOutro = ? and Simples = 'S'", rs.Fields("IdOutros").Value)
                rs.MoveNext()
            End While
        End If
        ' Only the pagar delete is limited to simple entries; the child deletes match on the id
        ' alone.
        ok = ok And ExecutarParametros("delete from pagar where IdLancamento = ? and Simples = 'S'", id)
        ok = ok And ExecutarParametros("delete from vencimentosbaixa where IdLancamentos = ?", id)
        ok = ok And ExecutarParametros("delete from vencimentos where IdLancamentos = ?", id)
        ok = ok And ExecutarParametros("delete from pagarvalor where IdLancamento = ?", id)
        ok = ok And ExecutarParametros("delete from pagarcentrocusto where IdLancamento = ?", id)
        ok = ok And ExecutarParametros("delete from contabilidade where IdTabela = ? and Tabela = 2", id)
        If Not ok Then
            Executar("ROLLBACK")
            MsgBox("Não foi possível excluir o lançamento.", MsgBoxStyle.Critical, "Erro")
            Exit Sub
        End If
        Executar("COMMIT")
        ' txtCodigoPrincipal already holds the five-digit code set by LocalizarLancto, so this log
        ' key matches the one Salvar wrote.
        GravaRastreamento("PS " & txtCodigoPrincipal.Text & " Foi Excluido")
        MsgBox("Registros Excluidos com sucesso.", MsgBoxStyle.Information)
        LimparCampos()
    End Sub

    Private Sub btSalvar_Click(sender As Object, e As EventArgs) Handles btSalvar.Click
        Salvar()
    End Sub

    Private Sub btExcluir_Click(sender As Object, e As EventArgs) Handles btExcluir.Click
        Excluir()
    End Sub

    Private Sub btNovo_Click(sender As Object, e As EventArgs) Handles btNovo.Click
        LimparCampos()
    End Sub

    Private Sub btFechar_Click(sender As Object, e As EventArgs) Handles btFechar.Click
        Close()
    End Sub

    Private Sub btPesquisar_Click(sender As Object, e As EventArgs) Handles btPesquisar.Click
        ' The filter lists only simple, non-advance payables, the same kind Salvar creates. The
        ' chosen id comes back through LocalizarLancto.
        PesquisarLanctoPagarSimples(Me, "LocalizarLancto", "`Simples` = 'S' and `adiantamento` = 'N'")
    End Sub

    Private Sub BttContabilizacao_Click(sender As Object, e As EventArgs) Handles BttContabilizacao.Click
        ' Only a loaded entry can be opened for accounting. Its code, value, date, text and status
        ' are copied into the accounting form, Tag 2 is set as the table code, and the form is
        ' shown modally.
        If txtCodigoPrincipal.Text <> "" Then
            frmContabilizacao.txtCodigoPrincipal.Text = txtCodigoPrincipal.Text
            frmContabilizacao.txtValorCusto.Text = txtValor.Text
            frmContabilizacao.dtDataLancamento.Value = dtpData.Value
            frmContabilizacao.txtDescricaoHistorico.Text = txtDescrHistPadrao.Text
            frmContabilizacao.LblStatus.Text = LblStatus.Text
            frmContabilizacao.Tag = 2
            frmContabilizacao.ShowDialog()
        End If
    End Sub

    Private Sub btAnterior_Click(sender As Object, e As EventArgs) Handles btAnterior.Click
        Navegar("<")
    End Sub

    Private Sub btProximo_Click(sender As Object, e As EventArgs) Handles btProximo.Click
        Navegar(">")
    End Sub

    ''' <summary>
    ''' LancamentoVizinho returns the id of the neighbouring simple payable in the "&lt;" or "&gt;"
    ''' direction. Only a positive id is loaded; otherwise the form stays as it is.
    ''' </summary>
    Private Sub Navegar(sentido As String)
        Dim id As Double = LancamentoVizinho("pagar", "S", txtCodigoPrincipal.Text, sentido)
        If id > 0 Then LocalizarLancto(id)
    End Sub

    Private Sub txtCodigoPesquisa_KeyDown(sender As Object, e As KeyEventArgs) Handles txtCodigoPesquisa.KeyDown
        ' Enter on a non-empty box is swallowed so the key has no other effect. Non-numeric text
        ' is ignored rather than looked up.
        If txtCodigoPesquisa.Text.Length > 0 And e.KeyCode = Keys.Enter Then
            e.SuppressKeyPress = True
            If IsNumeric(txtCodigoPesquisa.Text) Then LocalizarLancto(CDbl(txtCodigoPesquisa.Text))
        End If
    End Sub

    Private Sub txtCodigo_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtCodigo.KeyPress
        SomenteInteger(e.KeyChar, txtCodigo, False)
    End Sub

    Private Sub txtCodigo_KeyDown(sender As Object, e As KeyEventArgs) Handles txtCodigo.KeyDown
        ' There is no IsNumeric check here because txtCodigo_KeyPress passes the keys through
        ' SomenteInteger. F3 opens the same search as btPesquisar.
        If e.KeyCode = Keys.Enter And txtCodigo.Text.Length > 0 Then
            LocalizarLancto(CDbl(txtCodigo.Text))
        ElseIf e.KeyCode = Keys.F3 Then
            PesquisarLanctoPagarSimples(Me, "LocalizarLancto", "`Simples` = 'S' and `adiantamento` = 'N'")
        End If
    End Sub

    Private Sub txtValor_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtValor.KeyPress
        SomenteDouble(e.KeyChar, txtValor, False)
    End Sub

    Private Sub txtValor_LostFocus(sender As Object, e As EventArgs) Handles txtValor.LostFocus
        ' Non-numeric text is left as typed, and Salvar then rejects it.
        If IsNumeric(txtValor.Text) Then txtValor.Text = Format(CDbl(txtValor.Text), "Standard")
    End Sub

#End Region

#Region " Favorecido, histórico e conta corrente "

    ''' <summary>
    ''' Fills the supplier code, name and accounting account for an active supplier from the
    ''' supplier database. The boxes are cleared first, so an unknown or inactive id leaves them
    ''' empty.
    ''' </summary>
    Public Sub LocalizarFavorecido(id As Double)
        Dim rs As New Recordset
        txtCodigoFavorecido.Text = ""
        txtDescrFavorecido.Text = ""
        txtContaContabil.Text = ""
        If ConsultarParametros("select nome, conta_ctb from " & strBD_Fornecedor & ".fornecedor where id = ? and ativo = 1", rs, id) Then
            If rs.RecordCount > 0 Then
                txtCodigoFavorecido.Text = Format(id, "00000")
                txtDescrFavorecido.Text = rs.Fields("nome").Value.ToString
                txtContaContabil.Text = rs.Fields("conta_ctb").Value.ToString
            End If
        End If
    End Sub

    Private Sub txtCodigoFavorecido_KeyDown(sender As Object, e As KeyEventArgs) Handles txtCodigoFavorecido.KeyDown
        If e.KeyCode = Keys.Enter And txtCodigoFavorecido.Text.Length > 0 Then
            LocalizarFavorecido(CDbl(txtCodigoFavorecido.Text))
        ElseIf e.KeyCode = Keys.F3 Then
            PesquisarFornecedor(Me, "LocalizarFavorecido", "ativo=1")
        End If
    End Sub

    Private Sub txtCodigoFavorecido_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtCodigoFavorecido.KeyPress
        SomenteInteger(e.KeyChar, txtCodigoFavorecido, False)
    End Sub

    Private Sub btPesqFavorecido_Click(sender As Object, e As EventArgs) Handles btPesqFavorecido.Click
        PesquisarFornecedor(Me, "LocalizarFavorecido", "ativo=1")
    End Sub

    Private Sub btLimparFavorecido_Click(sender As Object, e As EventArgs) Handles btLimparFavorecido.Click
        txtCodigoFavorecido.Text = ""
        txtDescrFavorecido.Text = ""
        txtContaContabil.Text = ""
        txtCodigoFavorecido.Focus()
    End Sub

    ''' <summary>
    ''' Fills the history code and builds the description from the history text, document number and
    ''' supplier name in upper case: "pagto", "123" and "X" give "PAGTO 123 - X". The document
    ''' number and supplier should therefore be filled before the history is chosen.
    ''' </summary>
    Public Sub LocalizarHistorico(id As Double)
        Dim rs As New Recordset
        txtCodigoHistPadrao.Text = ""
        txtDescrHistPadrao.Text = ""
        If ConsultarParametros("select descricao from " & strBD_Contab & ".historico_padrao where id = ? and ativo = 1", rs, id) Then
            If rs.RecordCount > 0 Then
                txtCodigoHistPadrao.Text = Format(id, "00000")
                txtDescrHistPadrao.Text = UCase(rs.Fields("descricao").Value.ToString & " " & txtNumeroDocumento.Text & " - " & txtDescrFavorecido.Text)
            End If
        End If
    End Sub

    Private Sub txtCodigoHistPadrao_KeyDown(sender As Object, e As KeyEventArgs) Handles txtCodigoHistPadrao.KeyDown
        If e.KeyCode = Keys.Enter And txtCodigoHistPadrao.Text.Length > 0 Then
            LocalizarHistorico(CDbl(txtCodigoHistPadrao.Text))
        ElseIf e.KeyCode = Keys.F3 Then
            PesquisarHistorico(Me, "LocalizarHistorico", "ativo=1")
        End If
    End Sub

    Private Sub btPesqHP_Click(sender As Object, e As EventArgs) Handles btPesqHP.Click
        PesquisarHistorico(Me, "LocalizarHistorico", "ativo=1")
    End Sub

    Private Sub btLimparHP_Click(sender As Object, e As EventArgs) Handles btLimparHP.Click
        txtCodigoHistPadrao.Text = ""
        txtDescrHistPadrao.Text = ""
    End Sub

    Private Sub txtDescrHistPadrao_LostFocus(sender As Object, e As EventArgs) Handles txtDescrHistPadrao.LostFocus
        ' Removes line breaks and upper-cases the text, so the saved description is always a
        ' single line, whatever was typed or pasted.
        txtDescrHistPadrao.Text = UCase(txtDescrHistPadrao.Text.Replace(vbCr, "").Replace(vbLf, ""))
    End Sub

    ''' <summary>
    ''' Fills the account fields for an active current account. The agency id goes into
    ''' txtAgencia.Tag because the box shows only the agency text, and Salvar writes that id to
    ''' outros. The fields are cleared first, which btLimparCC_Click relies on by passing 0.
    ''' </summary>
    Public Sub LocalizarContaCorrente(id As Double)
        Dim rs As New Recordset
        txtCodigoConta.Text = ""
        txtIdBanco.Text = ""
        txtDescricaoBanco.Text = ""
        txtAgencia.Text = ""
        txtAgencia.Tag = Nothing
        txtDescricaoContaCorrente.Text = ""
        txtDigitoContaCorrente.Text = ""
        If ConsultarParametros("select * from conta_corrente where id = ? and ativo = 1", rs, id) Then
            If rs.RecordCount > 0 Then
                txtCodigoConta.Text = Format(id, "00000")
                txtIdBanco.Text = rs.Fields("id_banco").Value.ToString
                txtDescricaoBanco.Text = rs.Fields("descricao_banco").Value.ToString
                txtAgencia.Text = rs.Fields("agencia").Value.ToString
                txtAgencia.Tag = rs.Fields("id_agencia").Value
                txtDescricaoContaCorrente.Text = rs.Fields("conta_corrente").Value.ToString
                txtDigitoContaCorrente.Text = rs.Fields("digito").Value.ToString
            End If
        End If
    End Sub

    Private Sub txtCodigoConta_KeyDown(sender As Object, e As KeyEventArgs) Handles txtCodigoConta.KeyDown
        If e.KeyCode = Keys.Enter And txtCodigoConta.Text.Length > 0 Then
            LocalizarContaCorrente(CDbl(txtCodigoConta.Text))
        ElseIf e.KeyCode = Keys.F3 Then
            PesquisarContaCorrente(Me, "LocalizarContaCorrente", "ativo=1")
        End If
    End Sub

    Private Sub txtCodigoConta_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtCodigoConta.KeyPress
        SomenteInteger(e.KeyChar, txtCodigoConta, False)
    End Sub

    Private Sub btPesqContaCorrente_Click(sender As Object, e As EventArgs) Handles btPesqContaCorrente.Click
        PesquisarContaCorrente(Me, "LocalizarContaCorrente", "ativo=1")
    End Sub

    Private Sub btLimparCC_Click(sender As Object, e As EventArgs) Handles btLimparCC.Click
        LocalizarContaCorrente(0)
        txtCodigoConta.Focus()
    End Sub

#End Region

#Region " Centro de Custo "

    ''' <summary>
    ''' Only active, analytical centres can be picked. conta_impressao is kept in
    ''' txtCodigoCentroCusto.Tag and becomes the fifth column when the line is added.
    ''' </summary>
    Public Sub LocalizarCentroCusto(id As Double)
        Dim rs As New Recordset
        txtCodigoCentroCusto.Text = ""
        txtCodigoStringCentroCusto.Text = ""
        txtDescrCentroCusto.Text = ""
        If ConsultarParametros("select * from centro_custo where id = ? and ativo = 1 and analitico = 1", rs, id) Then
            If rs.RecordCount > 0 Then
                txtCodigoCentroCusto.Text = Format(id, "00000")
                txtCodigoStringCentroCusto.Text = rs.Fields("id_string").Value.ToString
                txtDescrCentroCusto.Text = rs.Fields("descricao").Value.ToString
                txtCodigoCentroCusto.Tag = rs.Fields("conta_impressao").Value.ToString
            End If
        End If
    End Sub

    ''' <summary>
    ''' Resolves the masked id_string to an id. When nothing matches it calls
    ''' LocalizarCentroCusto(0), which clears the centre boxes.
    ''' </summary>
    Public Sub LocalizarCentroCustoString(id_string As String)
        Dim rs As New Recordset
        If ConsultarParametros("select id from centro_custo where id_string = ? and ativo = 1 and analitico = 1", rs, id_string) AndAlso rs.RecordCount > 0 Then
            LocalizarCentroCusto(CDbl(rs.Fields("id").Value))
        Else
            LocalizarCentroCusto(0)
        End If
    End Sub

    Private Sub txtCodigoStringCentroCusto_KeyDown(sender As Object, e As KeyEventArgs) Handles txtCodigoStringCentroCusto.KeyDown
        If e.KeyCode = Keys.Enter And txtCodigoStringCentroCusto.Text.Length > 0 Then
            ' The typed text is first formatted with the mask from config key conta.Mascaracentro,
            ' so it can equal a stored id_string.
            txtCodigoStringCentroCusto.Text = FormatConta(txtCodigoStringCentroCusto.Text, GetConfig("conta.Mascaracentro", Nothing, "", ""))
            LocalizarCentroCustoString(txtCodigoStringCentroCusto.Text)
        ElseIf e.KeyCode = Keys.F3 Then
            PesquisarCentroCusto(Me, "LocalizarCentroCusto", "saida=1")
        End If
    End Sub

    Private Sub btPesqCentroCusto_Click(sender As Object, e As EventArgs) Handles btPesqCentroCusto.Click
        PesquisarCentroCusto(Me, "LocalizarCentroCusto", "saida=1")
    End Sub

    Private Sub btLimparCentroCusto_Click(sender As Object, e As EventArgs) Handles btLimparCentroCusto.Click
        LocalizarCentroCusto(0)
        txtCodigoStringCentroCusto.Focus()
    End Sub

    Private Sub txtValorCentroCusto_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtValorCentroCusto.KeyPress
        SomenteDouble(e.KeyChar, txtValorCentroCusto, False)
    End Sub

    Private Sub txtValorCentroCusto_LostFocus(sender As Object, e As EventArgs) Handles txtValorCentroCusto.LostFocus
        If IsNumeric(txtValorCentroCusto.Text) Then txtValorCentroCusto.Text = Format(CDbl(txtValorCentroCusto.Text), "Standard")
    End Sub

    Private Sub btnAdicionarCentroCusto_Click(sender As Object, e As EventArgs) Handles btnAdicionarCentroCusto.Click
        Dim oControl() As Control = {txtCodigoStringCentroCusto, txtValorCentroCusto}
        Dim sRet As String = TestarCampos(oControl)
        If sRet.Length > 0 Then
            MsgBox(sRet, MsgBoxStyle.Exclamation, "Informação requerida")
            Exit Sub
        End If
        ' This is a text comparison, so a zero is caught only after txtValorCentroCusto_LostFocus
        ' has formatted it as "0,00".
        If txtValorCentroCusto.Text = "0,00" Then
            MsgBox("Digite o valor do centro de custo!", MsgBoxStyle.Exclamation)
            txtValorCentroCusto.Focus()
            Exit Sub
        End If
        ' A centre already in the list, matched by its five-digit code, is neither added again nor
        ' summed; the typed value is just cleared.
        For Each existente As ListViewItem In lvItemCentroCusto.Items
            If existente.Text = txtCodigoCentroCusto.Text Then
                txtValorCentroCusto.Text = "0,00"
                txtCodigoStringCentroCusto.Select()
                Exit Sub
            End If
        Next
        Dim item As ListViewItem = lvItemCentroCusto.Items.Add(txtCodigoCentroCusto.Text)
        item.SubItems.Add(txtCodigoStringCentroCusto.Text)
        item.SubItems.Add(txtDescrCentroCusto.Text)
        item.SubItems.Add(txtValorCentroCusto.Text)
        ' The Tag is Nothing when no centre was looked up; If(..., "") turns that into an empty
        ' column.
        item.SubItems.Add(If(txtCodigoCentroCusto.Tag, "").ToString)
        TotalizarCentroCusto()
        txtValorCentroCusto.Text = "0,00"
        txtCodigoStringCentroCusto.Select()
    End Sub

    ''' <summary>
    ''' Rebuilds the total from scratch by adding column 3 of each line: lines of 100,00 and 50,50
    ''' give 100,00 and then 150,50. An empty list leaves the total at "0,00".
    ''' </summary>
    Private Sub TotalizarCentroCusto()
        txtValorTotCentroCusto.Text = "0,00"
        For Each item As ListViewItem In lvItemCentroCusto.Items
            txtValorTotCentroCusto.Text = Format(CDbl(txtValorTotCentroCusto.Text) + CDbl(item.SubItems(3).Text), "Standard")
        Next
    End Sub

    ''' <summary>
    ''' Double-click removes the selected line and re-totals. A line's value is changed by removing
    ''' the line and adding it again.
    ''' </summary>
    Private Sub lvItemCentroCusto_DoubleClick(sender As Object, e As EventArgs) Handles lvItemCentroCusto.DoubleClick
        If lvItemCentroCusto.SelectedItems.Count > 0 Then
            lvItemCentroCusto.Items.Remove(lvItemCentroCusto.SelectedItems(0))
            TotalizarCentroCusto()
        End If
        txtCodigoStringCentroCusto.Select()
    End Sub

#End Region

End Class
End Namespace
