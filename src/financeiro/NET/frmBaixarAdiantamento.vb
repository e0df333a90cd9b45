' frmBaixarAdiantamento: settles a paid advance (frmLanctoAdiantamento, then frmPagamento) against
' open invoice lançamentos of its supplier: each invoice is linked in adiantamento_nf with the amount
' settled (what was open of it) and its open instalments closed, the advance finalized (Finalizado /
' FinalizadoAdiantamento), and its accounting entry written as Tabela 7 (IdTabela = the advance), which
' frmContabilizacao shows.
Imports ADODB
Imports Modulos.classPrincipal
Imports Modulos.classMySQL
Imports Modulos

Namespace Financeiro.NET
Partial Public Class frmBaixarAdiantamento

    ''' <summary>
    ''' Supplier of the advance on screen. LocalizarLanctoAdiantamento sets it and LocalizarLancNF
    ''' compares against it, so only invoices of that supplier can be added. LimparCampos sets it
    ''' back to 0.
    ''' </summary>
    Private idFornecedor As Double = 0

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub frmBaixarAdiantamento_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Each time the window opens, the form is reset and the list of advances waiting for
        ' settlement is reloaded.
        LimparCampos()
        ' The read-only profile can still look advances up and list invoices, but cannot save a
        ' settlement.
        If usuario.perfil_menus = IdConsulta Then btSalvar.Enabled = False
    End Sub

    Private Sub LimparCampos()
        LimparForm(Me)
        idFornecedor = 0
        LblStatus.Text = ""
        dtpData.Value = Today
        ' The form starts with no invoices and a zero total, so Salvar's comparison with the
        ' advance value always has a number to read.
        txtValorTotNotas.Text = "0,00"
        PreencherAdiantamentos()
    End Sub

    ''' <summary>The paid advances not yet settled, as frmAdiantamento lists them.</summary>
    Private Sub PreencherAdiantamentos()
        Dim rs As New Recordset
        lvAdiantamentos.Items.Clear()
        ' The inner join with vencimentosbaixa keeps only advances that have a payment record.
        ' Both finalization flags must still be 'N', so an advance that Salvar settles drops out
        ' when the list is refreshed.
        If ConsultarParametros("select a.IdLancamento, b.DataBaixa, a.NumeroDocumento, a.Descricao, a.ValorDocumento, f.nome from adiantamento a " &
                               "join vencimentosbaixa b on b.IdLancamentos = a.IdLancamento left join " & strBD_Fornecedor & ".fornecedor f on f.id = a.Fornecedor " &
                               "where a.Finalizado = 'N' and a.FinalizadoAdiantamento = 'N' order by b.DataBaixa", rs) Then
            While Not rs.EOF
                ' The id is zero-padded, e.g. 42 becomes "00042". The double-click handler turns
                ' it back into 42 with CDbl.
                Dim item As ListViewItem = lvAdiantamentos.Items.Add(Format(rs.Fields("IdLancamento").Value, "00000"))
                item.SubItems.Add(Format(rs.Fields("DataBaixa").Value, "dd/MM/yyyy"))
                item.SubItems.Add(rs.Fields("NumeroDocumento").Value.ToString)
                item.SubItems.Add(rs.Fields("Descricao").Value.ToString)
                item.SubItems.Add(Format(rs.Fields("ValorDocumento").Value, "Standard"))
                item.SubItems.Add(rs.Fields("nome").Value.ToString)
                rs.MoveNext()
            End While
        End If
    End Sub

    ''' <summary>Shows the advance id (paid or settled) with the invoices it settled; called by frmExportacaoContab for Tabela 7.</summary>
    Public Sub LocalizarLanctoAdiantamento(id As Double)
        Dim rs As New Recordset
        ' The form is cleared and the open-advances list refreshed before the lookup.
        LimparForm(Me)
        PreencherAdiantamentos()
        LblStatus.Text = ""
        ' The subquery counts the advance's payment records; the check below uses it to refuse an
        ' advance that has not been paid.
        If Not ConsultarParametros("select a.*, f.nome, (select count(*) from vencimentosbaixa b where b.IdLancamentos = a.IdLancamento) as pagamentos from adiantamento a " &
                                   "left join " & strBD_Fornecedor & ".fornecedor f on f.id = a.Fornecedor where a.IdLancamento = ?", rs, id) Then
            MsgBox("Não foi possível conectar ao Servidor.", MsgBoxStyle.Critical, "Erro")
            Exit Sub
        End If
        If rs.RecordCount = 0 Then
            MsgBox("Adiantamento não encontrado!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        ' An advance with no payment record cannot be settled, so it is not loaded at all.
        If CDbl(rs.Fields("pagamentos").Value) = 0 Then
            MsgBox("O adiantamento ainda não foi pago!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        txtCodigoPrincipal.Text = Format(rs.Fields("IdLancamento").Value, "00000")
        ' Kept for the supplier check in LocalizarLancNF.
        idFornecedor = CDbl(rs.Fields("Fornecedor").Value)
        txtDescrFornecedor.Text = rs.Fields("nome").Value.ToString
        txtNumeroDocumento.Text = rs.Fields("NumeroDocumento").Value.ToString
        txtValorAdiantamento.Text = Format(rs.Fields("ValorDocumento").Value, "Standard")
        ' A non-empty LblStatus locks the form: LocalizarLancNF, Salvar and removing an invoice
        ' from the list all refuse to act while it reads "Baixado".
        If rs.Fields("Finalizado").Value.ToString = "S" Then LblStatus.Text = "Baixado"
        ' Reloads the invoices already linked to this advance, with the amounts stored at
        ' settlement, in insertion order. For an advance not yet settled this finds no rows and
        ' the list stays empty.
        If ConsultarParametros("select p.IdLancamento, p.NumeroDocumento, p.Descricao, n.Valor from adiantamento_nf n join pagar p on p.IdLancamento = n.IdLancNF where n.IdLancAdiantamento = ? order by n.IdAdiantNF", rs, id) Then
            While Not rs.EOF
                AdicionarNota(rs.Fields("IdLancamento").Value, rs.Fields("NumeroDocumento").Value.ToString, rs.Fields("Descricao").Value.ToString, CDbl(rs.Fields("Valor").Value))
                rs.MoveNext()
            End While
        End If
        ' Restores the accounting date of the settlement's Tabela 7 entries. Without such an entry
        ' the date is not changed here.
        If ConsultarParametros("select Data from contabilidade where Tabela = 7 and IdTabela = ? limit 1", rs, id) Then
            If rs.RecordCount > 0 Then dtpData.Value = CDate(rs.Fields("Data").Value)
        End If
        txtIdLancNF.Focus()
    End Sub

    ''' <summary>
    ''' Adds a row, then recomputes the total from every row's value column (index 3) instead of
    ''' adding to the old total. For example, rows of 100,00 and 250,50 give 350,50.
    ''' </summary>
    Private Sub AdicionarNota(id As Object, documento As String, descricao As String, valor As Double)
        Dim item As ListViewItem = lvNotas.Items.Add(Format(id, "00000"))
        item.SubItems.Add(documento)
        item.SubItems.Add(descricao)
        item.SubItems.Add(Format(valor, "Standard"))
        Dim total As Double = 0
        For Each nota As ListViewItem In lvNotas.Items
            total += CDbl(nota.SubItems(3).Text)
        Next
        txtValorTotNotas.Text = Format(total, "Standard")
    End Sub

    ''' <summary>Adds an open invoice lançamento of the advance's supplier, with what is still to pay of it.</summary>
    Public Sub LocalizarLancNF(id As Double)
        Dim rs As New Recordset
        txtIdLancNF.Text = ""
        ' The typed id is cleared first. Nothing is added unless an advance is loaded and not yet
        ' settled.
        If Trim(txtCodigoPrincipal.Text) = "" Or LblStatus.Text <> "" Then Exit Sub
        ' The join keeps only instalments with Pago = 'N', so ValorAberto is what is still open of
        ' the invoice and a fully paid lançamento returns no row. The condition p.adiantamento =
        ' 'N' keeps advances themselves out.
        If ConsultarParametros("select p.IdLancamento, p.NumeroDocumento, p.Descricao, p.Fornecedor, sum(v.ValorPagar) as ValorAberto from pagar p join vencimentos v on v.IdLancamentos = p.IdLancamento and v.Pago = 'N' " &
                               "where p.IdLancamento = ? and p.adiantamento = 'N' group by p.IdLancamento, p.NumeroDocumento, p.Descricao, p.Fornecedor", rs, id) Then
            If rs.RecordCount = 0 Then
                MsgBox("Lançamento não encontrado ou já pago!", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            If CDbl(rs.Fields("Fornecedor").Value) <> idFornecedor Then
                MsgBox("O lançamento não é do fornecedor do adiantamento!", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            ' An invoice already in the list is ignored without a message, so it cannot be counted
            ' twice in the total.
            For Each nota As ListViewItem In lvNotas.Items
                If CDbl(nota.Text) = id Then Exit Sub
            Next
            AdicionarNota(rs.Fields("IdLancamento").Value, rs.Fields("NumeroDocumento").Value.ToString, rs.Fields("Descricao").Value.ToString, CDbl(rs.Fields("ValorAberto").Value))
        End If
    End Sub

    Private Sub Salvar()
        ' Only the advance code is required here; the invoice list, date and amounts are checked
        ' below.
        Dim campos() As Control = {txtCodigoPrincipal}
        Dim sm As String = TestarCampos(campos)
        If sm.Length > 0 Then
            MsgBox(sm, MsgBoxStyle.Exclamation, "Informação requerida")
            Exit Sub
        End If
        If LblStatus.Text <> "" Then
            MsgBox("Adiantamento já baixado!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        If lvNotas.Items.Count = 0 Then
            MsgBox("Informe as notas fiscais do adiantamento!", MsgBoxStyle.Exclamation, "Informação requerida")
            txtIdLancNF.Focus()
            Exit Sub
        End If
        ' Blocks dates in a month before the open accounting period. With intAnoMesAberto 202403
        ' and a date in February 2024, 202402 < 202403, so saving is refused.
        If intAnoMesAberto > CDbl(Format(dtpData.Value, "yyyyMM")) Then
            MsgBox("O lote está fechado, verifique na contabilidade!", MsgBoxStyle.Exclamation)
            dtpData.Focus()
            Exit Sub
        End If
        ' The invoices may total less than the advance but never more. For example, an advance of
        ' 1.000,00 can settle 600,00 of invoices.
        If CDbl(txtValorTotNotas.Text) > CDbl(txtValorAdiantamento.Text) Then
            MsgBox("O total das notas excede o valor do adiantamento!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        Dim id As Double = CDbl(txtCodigoPrincipal.Text)
        ' Server time, used for the audit columns DataAlteracao and DataInclusao; the accounting
        ' date itself comes from dtpData.
        Dim agora As Date = GetDataHoraMySQL()
        Dim rs As New Recordset
        Dim contaAdiantamento As String = ""
        ' The advance supplier's accounting account, credited at the end. If no row is found it
        ' stays empty.
        If ConsultarParametros("select f.conta_ctb from adiantamento a join " & strBD_Fornecedor & ".fornecedor f on f.id = a.Fornecedor where a.IdLancamento = ?", rs, id) Then
            If rs.RecordCount > 0 Then contaAdiantamento = rs.Fields("conta_ctb").Value.ToString
        End If
        ' All statements below run in one transaction. ok is combined with And rather than
        ' AndAlso, so the remaining statements still execute after a failure, and the ROLLBACK
        ' then undoes all of them.
        Executar("START TRANSACTION")
        ' Removes any earlier Tabela 7 entries of this advance, so the entries written below are
        ' the only ones for it.
        Dim ok As Boolean = ExecutarParametros("delete from contabilidade where Tabela = 7 and IdTabela = ?", id)
        ' Numbers the entries of this settlement: debits get 1..n in list order and the credit
        ' gets n + 1. For example, two invoices give debits 1 and 2 and credit 3.
        Dim chave As Integer = 0
        For Each nota As ListViewItem In lvNotas.Items
            Dim idNF As Double = CDbl(nota.Text)
            ' The history line puts the invoice's document number (column 1) after the advance's
            ' own number.
            Dim historico As String = "BAIXA ADIANT. " & txtNumeroDocumento.Text & " - " & nota.SubItems(1).Text
            ' Records how much of this invoice the advance settled: the open value captured when
            ' the invoice was added.
            ok = ok And ExecutarParametros("insert into adiantamento_nf (IdLancAdiantamento, IdLancNF, Valor) values (?, ?, ?)", id, idNF, CDbl(nota.SubItems(3).Text))
            ' Closes only the invoice's instalments that are still open, stamping them with the
            ' server time.
            ok = ok And ExecutarParametros("update vencimentos set Pago = 'S', Finalizado = 'S', DataAlteracao = ? where IdLancamentos = ? and Pago = 'N'", agora, idNF)
            ok = ok And ExecutarParametros("update pagar set Finalizado = 'S' where IdLancamento = ?", idNF)
            ' The invoice's supplier account is debited with what the advance paid of it.
            Dim contaNF As String = ""
            ' rs is reused here, since the advance's account was already read.
            If ConsultarParametros("select f.conta_ctb from pagar p join " & strBD_Fornecedor & ".fornecedor f on f.id = p.Fornecedor where p.IdLancamento = ?", rs, idNF) Then
                If rs.RecordCount > 0 Then contaNF = rs.Fields("conta_ctb").Value.ToString
            End If
            chave += 1
            ok = ok And GravarPartida(id, chave, contaNF, "D", CDbl(nota.SubItems(3).Text), historico, agora)
        Next
        ' The advance paid to the supplier is credited with the total it settled.
        ok = ok And GravarPartida(id, chave + 1, contaAdiantamento, "C", CDbl(txtValorTotNotas.Text), "BAIXA ADIANT. " & txtNumeroDocumento.Text, agora)
        ' Setting both flags removes the advance from the list PreencherAdiantamentos shows.
        ok = ok And ExecutarParametros("update adiantamento set Finalizado = 'S', FinalizadoAdiantamento = 'S' where IdLancamento = ?", id)
        If Not ok Then
            Executar("ROLLBACK")
            MsgBox("Não foi possível baixar o adiantamento.", MsgBoxStyle.Critical, "Erro")
            Exit Sub
        End If
        Executar("COMMIT")
        ' The audit trail entry is written only after the commit.
        GravaRastreamento("AD " & Format(id, "00000") & " Foi Baixado")
        MsgBox("Dados salvos com sucesso.", MsgBoxStyle.Information, "Salvo.")
        ' Reloading shows the advance as "Baixado", which locks the form against further changes.
        LocalizarLanctoAdiantamento(id)
        MostrarContabilizacao()
    End Sub

    ''' <summary>
    ''' Looks the account up by printed code among active accounts. When none matches, the entry is
    ''' still inserted with IdContabil 0 and an empty description. The result only says whether the
    ''' insert succeeded.
    ''' </summary>
    Private Function GravarPartida(id As Double, chave As Integer, conta As String, flag As String, valor As Double, complemento As String, agora As Date) As Boolean
        Dim rs As New Recordset
        Dim idConta As Long = 0
        Dim descricao As String = ""
        If ConsultarParametros("select id, descricao from " & strBD_PlanoContas & ".plano_contas where conta_impressao = ? and ativo = 1", rs, conta) Then
            If rs.RecordCount > 0 Then
                idConta = CLng(rs.Fields("id").Value)
                descricao = rs.Fields("descricao").Value.ToString
            End If
        End If
        ' Data is the chosen settlement date without its time; DataInclusao is the server time
        ' passed in.
        Return ExecutarParametros("insert into contabilidade (Tabela, IdTabela, IdContabil, ContaContabil, Descricao, IdChave, Data, Flag, Complemento, Valor, IdUsuario, DataInclusao) values (7, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?)",
                                  id, idConta, conta, descricao, chave, dtpData.Value.Date, flag, complemento, valor, usuario.id, agora)
    End Function

    Private Sub MostrarContabilizacao()
        ' Does nothing until an advance is loaded. It then fills frmContabilizacao's default
        ' instance, and Tag 7 selects the table whose entries that form shows.
        If txtCodigoPrincipal.Text = "" Then Exit Sub
        frmContabilizacao.txtCodigoPrincipal.Text = txtCodigoPrincipal.Text
        frmContabilizacao.txtValorCusto.Text = txtValorTotNotas.Text
        frmContabilizacao.dtDataLancamento.Value = dtpData.Value
        frmContabilizacao.txtDescricaoHistorico.Text = "BAIXA ADIANT. " & txtNumeroDocumento.Text
        frmContabilizacao.LblStatus.Text = LblStatus.Text
        frmContabilizacao.Tag = 7
        frmContabilizacao.Show()
    End Sub

    Private Sub btSalvar_Click(sender As Object, e As EventArgs) Handles btSalvar.Click
        Salvar()
    End Sub

    Private Sub btNovo_Click(sender As Object, e As EventArgs) Handles btNovo.Click
        LimparCampos()
    End Sub

    Private Sub btFechar_Click(sender As Object, e As EventArgs) Handles btFechar.Click
        Close()
    End Sub

    Private Sub BttContabilizacao_Click(sender As Object, e As EventArgs) Handles BttContabilizacao.Click
        MostrarContabilizacao()
    End Sub

    Private Sub lvAdiantamentos_DoubleClick(sender As Object, e As EventArgs) Handles lvAdiantamentos.DoubleClick
        If lvAdiantamentos.SelectedItems.Count > 0 Then LocalizarLanctoAdiantamento(CDbl(lvAdiantamentos.SelectedItems(0).Text))
    End Sub

    Private Sub lvNotas_DoubleClick(sender As Object, e As EventArgs) Handles lvNotas.DoubleClick
        ' Removal is allowed only before settlement, and the total is recomputed the same way
        ' AdicionarNota does it.
        If lvNotas.SelectedItems.Count > 0 AndAlso LblStatus.Text = "" Then
            lvNotas.Items.Remove(lvNotas.SelectedItems(0))
            Dim total As Double = 0
            For Each nota As ListViewItem In lvNotas.Items
                total += CDbl(nota.SubItems(3).Text)
            Next
            txtValorTotNotas.Text = Format(total, "Standard")
        End If
    End Sub

    Private Sub btPesqLancNF_Click(sender As Object, e As EventArgs) Handles btPesqLancNF.Click
        ' The search calls LocalizarLancNF back by name, which is why that method is Public.
        PesquisarLanctoPagarAdiant(Me, "LocalizarLancNF")
    End Sub

    Private Sub txtIdLancNF_KeyDown(sender As Object, e As KeyEventArgs) Handles txtIdLancNF.KeyDown
        ' Enter looks up a numeric id directly; F3 opens the same search as the button.
        If e.KeyCode = Keys.Enter AndAlso IsNumeric(txtIdLancNF.Text) Then
            LocalizarLancNF(CDbl(txtIdLancNF.Text))
        ElseIf e.KeyCode = Keys.F3 Then
            PesquisarLanctoPagarAdiant(Me, "LocalizarLancNF")
        End If
    End Sub

End Class
End Namespace
