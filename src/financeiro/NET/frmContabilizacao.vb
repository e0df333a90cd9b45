' frmContabilizacao: the accounting entry (table contabilidade) of a lançamento, pagamento or
' recebimento. The calling screen fills txtCodigoPrincipal, txtValorCusto, dtDataLancamento,
' txtDescricaoHistorico and LblStatus and sets Tag to the source: 1 LP, 2 LP simples, 3 LR,
' 4 LR simples, 5 pagamento, 6 recebimento (the Tabela column).
Imports ADODB
Imports Modulos.classPrincipal
Imports Modulos.classMySQL
Imports Modulos

Namespace Financeiro.NET
''' <summary>
''' The whole layout is built in code in the constructor, and the WithEvents fields bind the Handles
''' clauses below.
''' </summary>
Public Class frmContabilizacao
    Inherits Form

    Friend WithEvents ToolStrip1 As New ToolStrip
    Friend WithEvents BttSalvar As New ToolStripButton("&Salvar")
    Friend WithEvents BttExcluir As New ToolStripButton("&Excluir")
    Friend WithEvents BttFecha As New ToolStripButton("&Fechar")
    ''' <summary>
    ''' Holds the id of the source row, used as IdTabela in every query and insert; the caller sets
    ''' it, and it is read-only on screen.
    ''' </summary>
    Friend txtCodigoPrincipal As New TextBox
    Friend txtValorCusto As New TextBox
    Friend txtDescricaoHistorico As New TextBox
    Friend dtDataLancamento As New DateTimePicker
    Friend LblStatus As New Label
    ''' <summary>
    ''' With btPesqConta, txtCodigoConta, txtDescricaoConta, cmbFlag, txtValor, txtComplemento and
    ''' txtCentroCusto, this box forms the input row that btnAdicionar turns into one partida.
    ''' </summary>
    Friend WithEvents txtConta As New TextBox
    Friend WithEvents btPesqConta As New Button
    ''' <summary>
    ''' Hidden; it holds the plano_contas id once the account is resolved, and btnAdicionar refuses
    ''' a row while it is empty.
    ''' </summary>
    Friend txtCodigoConta As New TextBox
    Friend txtDescricaoConta As New TextBox
    Friend cmbFlag As New ComboBox
    Friend WithEvents txtValor As New TextBox
    Friend txtComplemento As New TextBox
    Friend txtCentroCusto As New TextBox
    Friend WithEvents btnAdicionar As New Button
    ''' <summary>
    ''' Each row is one partida: hidden id, printed code, description, D/C, value in Standard
    ''' format, complement and cost centre.
    ''' </summary>
    Friend WithEvents lvItem As New ListView
    Friend txtTotalDebito As New TextBox
    Friend txtTotalCredito As New TextBox
    Friend txtDiferenca As New TextBox

    Public Sub New()
        Text = "Contabilização"
        ClientSize = New Size(760, 460)
        StartPosition = FormStartPosition.CenterScreen
        FormBorderStyle = FormBorderStyle.FixedDialog
        MaximizeBox = False
        ' KeyPreview lets frmContabilizacao_KeyDown see Enter before the focused control does, so
        ' it can turn Enter into Tab.
        KeyPreview = True
        ToolStrip1.Items.AddRange(New ToolStripItem() {BttSalvar, BttExcluir, New ToolStripSeparator, BttFecha})
        Controls.Add(ToolStrip1)

        Rotulo("Lançamento:", 10, 36) : Campo(txtCodigoPrincipal, 95, 33, 70, "Lançamento") : txtCodigoPrincipal.ReadOnly = True
        Rotulo("Data:", 180, 36) : dtDataLancamento.Format = DateTimePickerFormat.Short : dtDataLancamento.SetBounds(220, 33, 110, 23) : Controls.Add(dtDataLancamento)
        Rotulo("Valor:", 345, 36) : Campo(txtValorCusto, 390, 33, 100, "Valor") : txtValorCusto.ReadOnly = True : txtValorCusto.TextAlign = HorizontalAlignment.Right
        LblStatus.SetBounds(510, 36, 200, 20) : LblStatus.ForeColor = Color.Red : Controls.Add(LblStatus)
        Rotulo("Histórico:", 10, 66) : Campo(txtDescricaoHistorico, 95, 63, 650, "Histórico")

        Rotulo("Conta:", 10, 100) : Campo(txtConta, 95, 97, 110, "Conta Contábil")
        btPesqConta.Text = "..." : btPesqConta.SetBounds(208, 96, 28, 25) : Controls.Add(btPesqConta)
        Campo(txtDescricaoConta, 240, 97, 290, "Descrição da Conta") : txtDescricaoConta.ReadOnly = True
        txtCodigoConta.Visible = False : Controls.Add(txtCodigoConta)
        ' DropDownList limits the flag to D or C; Totalizar counts anything that is not D as
        ' credit.
        cmbFlag.DropDownStyle = ComboBoxStyle.DropDownList : cmbFlag.Items.AddRange(New Object() {"D", "C"}) : cmbFlag.SetBounds(540, 97, 45, 23)
        cmbFlag.AccessibleDescription = "D/C" : Controls.Add(cmbFlag)
        Campo(txtValor, 595, 97, 100, "Valor da Partida") : txtValor.TextAlign = HorizontalAlignment.Right : txtValor.Text = "0,00"
        Rotulo("Compl.:", 10, 130) : Campo(txtComplemento, 95, 127, 435, "Complemento")
        Rotulo("C.Custo:", 540, 130) : Campo(txtCentroCusto, 595, 127, 100, "Centro de Custo")
        btnAdicionar.Text = "&Adicionar" : btnAdicionar.SetBounds(665, 156, 80, 25) : Controls.Add(btnAdicionar)

        lvItem.View = View.Details : lvItem.FullRowSelect = True : lvItem.GridLines = True : lvItem.MultiSelect = False
        lvItem.SetBounds(10, 186, 740, 220)
        ' A width of 0 hides the plano_contas id that GravarPartidas stores as IdContabil.
        lvItem.Columns.Add("IdConta", 0)
        lvItem.Columns.Add("Conta", 110)
        lvItem.Columns.Add("Descrição", 220)
        lvItem.Columns.Add("D/C", 40)
        lvItem.Columns.Add("Valor", 90, HorizontalAlignment.Right)
        lvItem.Columns.Add("Complemento", 180)
        lvItem.Columns.Add("C.Custo", 90)
        Controls.Add(lvItem)

        Rotulo("Débito:", 300, 420) : Campo(txtTotalDebito, 350, 417, 90, "Débito")
        Rotulo("Crédito:", 450, 420) : Campo(txtTotalCredito, 505, 417, 90, "Crédito")
        Rotulo("Diferença:", 600, 420) : Campo(txtDiferenca, 665, 417, 85, "Diferença")
        ' The totals are read-only and start at 0,00 until Totalizar runs.
        For Each t As TextBox In {txtTotalDebito, txtTotalCredito, txtDiferenca}
            t.ReadOnly = True : t.TextAlign = HorizontalAlignment.Right : t.Text = "0,00"
        Next
    End Sub

    ''' <summary>
    ''' Adds an auto-sized label at the given position; each field's caption is created this way.
    ''' </summary>
    Private Sub Rotulo(texto As String, x As Integer, y As Integer)
        Dim lbl As New Label With {.Text = texto, .AutoSize = True}
        lbl.Location = New Point(x, y)
        Controls.Add(lbl)
    End Sub

    Private Sub Campo(txt As TextBox, x As Integer, y As Integer, largura As Integer, descricao As String)
        txt.SetBounds(x, y, largura, 23)
        txt.AccessibleDescription = descricao
        Controls.Add(txt)
    End Sub

    ''' <summary>The source table code (Tag) as a number; 0 when the caller set none.</summary>
    Private ReadOnly Property Tabela As Integer
        Get
            ' Val reads the leading number of the Tag's text, so a Tag of 3 or "3" gives 3; a
            ' missing Tag gives 0, which Salvar and Excluir treat as no source.
            Return CInt(Val(If(Tag, 0).ToString))
        End Get
    End Property

    ''' <summary>Every time the form is shown, the entry of the source named by Tag and txtCodigoPrincipal is read.</summary>
    Protected Overrides Sub OnVisibleChanged(e As EventArgs)
        MyBase.OnVisibleChanged(e)
        ' Loading on visibility rather than on Load lets the caller fill the fields after
        ' constructing the form, and each re-show reloads the rows.
        If Visible Then CarregarPartidas()
    End Sub

    Private Sub CarregarPartidas()
        ' The list and the input row are reset before the id check, so an empty or non-numeric
        ' code leaves an empty list.
        lvItem.Items.Clear()
        LimparPartida()
        If Trim(txtCodigoPrincipal.Text) = "" OrElse Not IsNumeric(txtCodigoPrincipal.Text) Then Exit Sub
        Dim id As Double = CDbl(txtCodigoPrincipal.Text)
        Dim rs As New Recordset
        ' Saved rows come back in insertion order (Id), the order GravarPartidas numbered through
        ' IdChave.
        If ConsultarParametros("select IdContabil, ContaContabil, Descricao, Flag, Valor, Complemento, CentroCusto from contabilidade where Tabela = ? and IdTabela = ? order by Id", rs, Tabela, id) Then
            While Not rs.EOF
                AdicionarLinha(rs.Fields("IdContabil").Value.ToString, rs.Fields("ContaContabil").Value.ToString, rs.Fields("Descricao").Value.ToString,
                               rs.Fields("Flag").Value.ToString, CDbl(rs.Fields("Valor").Value), rs.Fields("Complemento").Value.ToString, rs.Fields("CentroCusto").Value.ToString)
                rs.MoveNext()
            End While
        End If
        ' Nothing recorded yet: the entry the lançamento gives is proposed (saved only by Salvar).
        If lvItem.Items.Count = 0 Then
            ' The proposal passes the history box's text; MontarPartidas falls back to the
            ' lançamento's own description when that text is blank.
            For Each p As Object() In MontarPartidas(Tabela, id, txtDescricaoHistorico.Text)
                AdicionarLinha(p(0).ToString, p(1).ToString, p(2).ToString, p(3).ToString, CDbl(p(4)), p(5).ToString, p(6).ToString)
            Next
        End If
        ' The totals are recomputed for whichever rows were loaded or proposed.
        Totalizar()
    End Sub

    Private Sub AdicionarLinha(idConta As String, conta As String, descricao As String, flag As String, valor As Double, complemento As String, centroCusto As String)
        Dim item As ListViewItem = lvItem.Items.Add(idConta)
        item.SubItems.Add(conta)
        item.SubItems.Add(descricao)
        item.SubItems.Add(flag)
        ' Standard gives two decimals with group separators, e.g. 1234.5 becomes 1.234,50 under a
        ' pt-BR culture; Totalizar and BttSalvar parse this text back with CDbl.
        item.SubItems.Add(Format(valor, "Standard"))
        item.SubItems.Add(complemento)
        item.SubItems.Add(centroCusto)
    End Sub

    ''' <summary>Sums the debits and credits of the list; the entry balances when txtDiferenca is 0,00.</summary>
    Private Sub Totalizar()
        Dim debito As Double = 0, credito As Double = 0
        For Each item As ListViewItem In lvItem.Items
            ' Any flag other than D counts as credit.
            If item.SubItems(3).Text = "D" Then
                debito += CDbl(item.SubItems(4).Text)
            Else
                credito += CDbl(item.SubItems(4).Text)
            End If
        Next
        txtTotalDebito.Text = Format(debito, "Standard")
        txtTotalCredito.Text = Format(credito, "Standard")
        ' Rounding to cents absorbs floating error: debits of 100.10 and 200.20 add up to
        ' 300.29999999999995 in Double, and against a credit of 300.30 the difference rounds to 0.
        txtDiferenca.Text = Format(Math.Round(debito - credito, 2), "Standard")
    End Sub

    ''' <summary>
    ''' The double entry of a lançamento: for a payable (1, 2) each cost centre's account is debited
    ''' with its value and the supplier's account (a simple one: the bank's) credited with the total;
    ''' a receivable (3, 4) the other way round. Each row: IdContabil, conta, descrição, D/C, valor, complemento, centro de custo.
    ''' Other sources give no proposal.
    ''' </summary>
    Public Shared Function MontarPartidas(tabela As Integer, id As Double, historico As String) As List(Of Object())
        Dim partidas As New List(Of Object())
        Dim tabLancto, tabCentro As String
        ' Only sources 1 to 4 have a lançamento table and a cost-centre table; any other source
        ' returns the empty list.
        Select Case tabela
            Case 1, 2 : tabLancto = "pagar" : tabCentro = "pagarcentrocusto"
            Case 3, 4 : tabLancto = "receber" : tabCentro = "recebercentrocusto"
            Case Else : Return partidas
        End Select
        ' Only 1 to 4 get past the Select, so <= 2 means a payable.
        Dim flagCentro As String = If(tabela <= 2, "D", "C")
        Dim flagFornecedor As String = If(tabela <= 2, "C", "D")
        Dim rs As New Recordset
        Dim contaForn As String = ""
        Dim total As Double = 0
        ' The supplier's conta_ctb comes through a left join on strBD_Fornecedor, so a lançamento
        ' without a supplier still yields its row, with an empty account.
        If ConsultarParametros("select l.Descricao, f.conta_ctb from " & tabLancto & " l left join " & strBD_Fornecedor & ".fornecedor f on f.id = l.Fornecedor where l.IdLancamento = ?", rs, id) Then
            ' A lançamento id with no row gives no proposal at all.
            If rs.RecordCount = 0 Then Return partidas
            contaForn = rs.Fields("conta_ctb").Value.ToString
            ' A blank history falls back to the lançamento's description, which then becomes every
            ' row's complement.
            If historico = "" Then historico = rs.Fields("Descricao").Value.ToString
        End If
        ' A simple lançamento is paid or received at once: its counterpart is the bank account.
        If tabela = 2 OrElse tabela = 4 Then
            Dim baixa As String = If(tabela = 2, "vencimentosbaixa b join outros o on o.IdOutro = b.IdOutros", "recebimentosbaixa b join outras o on o.IdOutra = b.IdOutros")
            ' Only one settlement's bank account is used (limit 1); with no settlement, the
            ' supplier's account stays.
            If ConsultarParametros("select cc.conta_contabil from " & baixa & " join conta_corrente cc on cc.id = o.IdConta where b.IdLancamentos = ? limit 1", rs, id) Then
                If rs.RecordCount > 0 Then contaForn = rs.Fields("conta_contabil").Value.ToString
            End If
        End If
        ' Ordered by cost-centre id, so the proposed rows come in a stable order, which becomes
        ' IdChave when saved.
        If ConsultarParametros("select c.Codigo, c.ValorCentroCusto, cc.conta_impressao from " & tabCentro & " c left join centro_custo cc on cc.id = c.IdCentroCusto where c.IdLancamento = ? order by c.IdCentroCusto", rs, id) Then
            While Not rs.EOF
                Dim conta As String = rs.Fields("conta_impressao").Value.ToString
                Dim valor As Double = CDbl(rs.Fields("ValorCentroCusto").Value)
                ' An unknown or inactive printed code still produces a row, with IdContabil 0 and
                ' an empty description.
                Dim dados As String() = DadosConta(conta)
                partidas.Add(New Object() {dados(0), conta, dados(1), flagCentro, valor, historico, rs.Fields("Codigo").Value.ToString})
                total += valor
                rs.MoveNext()
            End While
        End If
        ' The counterpart is added only when at least one cost-centre row exists, so centres of
        ' 60,00 and 40,00 on a payable give D 60,00, D 40,00 and C 100,00, while no centres give
        ' nothing.
        If partidas.Count > 0 Then
            Dim dadosForn As String() = DadosConta(contaForn)
            ' The total is rounded to cents to match the two-decimal sum that Totalizar compares;
            ' the counterpart row has no cost centre.
            partidas.Add(New Object() {dadosForn(0), contaForn, dadosForn(1), flagFornecedor, Math.Round(total, 2), historico, ""})
        End If
        Return partidas
    End Function

    ''' <summary>The id and description of an account of the chart by its printed code ("0" and "" when none).</summary>
    Private Shared Function DadosConta(conta As String) As String()
        Dim rs As New Recordset
        ' Accounts with ativo other than 1 are treated as not found.
        If ConsultarParametros("select id, descricao from " & strBD_PlanoContas & ".plano_contas where conta_impressao = ? and ativo = 1", rs, conta) Then
            If rs.RecordCount > 0 Then Return {rs.Fields("id").Value.ToString, rs.Fields("descricao").Value.ToString}
        End If
        Return {"0", ""}
    End Function

    ''' <summary>
    ''' Replaces the entry of (tabela, id) by the one MontarPartidas gives; called by the lançamento
    ''' screens inside their own transaction when "Contabilização Automática" is checked.
    ''' </summary>
    Public Shared Function GravarContabilAutomatica(tabela As Integer, id As Double, data As Date, historico As String) As Boolean
        ' Builds the rows and writes them without opening a transaction of its own.
        Dim partidas As List(Of Object()) = MontarPartidas(tabela, id, historico)
        Return GravarPartidas(tabela, id, data, partidas)
    End Function

    Private Shared Function GravarPartidas(tabela As Integer, id As Double, data As Date, partidas As List(Of Object())) As Boolean
        ' The old entry of this source is deleted first, so saving replaces it rather than
        ' appending; with no partidas, only the delete runs and its result is returned.
        Dim ok As Boolean = ExecutarParametros("delete from contabilidade where Tabela = ? and IdTabela = ?", tabela, id)
        Dim agora As Date = GetDataHoraMySQL()
        Dim chave As Integer = 0
        For Each p As Object() In partidas
            ' IdChave numbers the rows 1, 2, 3 and so on in list order.
            chave += 1
            ' The non-short-circuit And keeps inserting after a failure but leaves the result
            ' False once any statement fails; the date is stored without its time, and
            ' ContabSimples is S only for sources 2 and 4.
            ok = ok And ExecutarParametros("insert into contabilidade (Tabela, IdTabela, IdContabil, ContaContabil, Descricao, IdChave, Data, Flag, Complemento, Valor, CentroCusto, ContabSimples, IdUsuario, Datainclusao) " &
                                           "values (?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?)",
                                           tabela, id, CLng(Val(p(0))), p(1).ToString, p(2).ToString, chave, data.Date, p(3).ToString, p(5).ToString, CDbl(p(4)), p(6).ToString,
                                           If(tabela = 2 OrElse tabela = 4, "S", "N"), usuario.id, agora)
        Next
        Return ok
    End Function

#Region " Partida "

    ''' <summary>
    ''' Called back by name from the account search with a plano_contas id; only active accounts are
    ''' accepted.
    ''' </summary>
    Public Sub LocalizarConta(id As Double)
        Dim rs As New Recordset
        ' Clearing first means an id with no active account leaves txtCodigoConta empty, which
        ' btnAdicionar then rejects.
        LimparConta()
        If ConsultarParametros("select id, conta_impressao, descricao from " & strBD_PlanoContas & ".plano_contas where id = ? and ativo = 1", rs, id) Then
            If rs.RecordCount > 0 Then
                txtCodigoConta.Text = rs.Fields("id").Value.ToString
                txtConta.Text = rs.Fields("conta_impressao").Value.ToString
                txtDescricaoConta.Text = rs.Fields("descricao").Value.ToString
            End If
        End If
    End Sub

    Private Sub LimparConta()
        txtCodigoConta.Text = ""
        txtConta.Text = ""
        txtDescricaoConta.Text = ""
    End Sub

    Private Sub LimparPartida()
        LimparConta()
        cmbFlag.SelectedIndex = -1
        txtValor.Text = "0,00"
        ' Each new partida's complement starts as the history text.
        txtComplemento.Text = txtDescricaoHistorico.Text
        txtCentroCusto.Text = ""
    End Sub

    Private Sub txtConta_KeyDown(sender As Object, e As KeyEventArgs) Handles txtConta.KeyDown
        ' Enter resolves the typed printed code through DadosConta; on no match, all account boxes
        ' are cleared, the typed code included.
        If e.KeyCode = Keys.Enter And txtConta.Text.Length > 0 Then
            Dim conta As String = txtConta.Text
            Dim dados As String() = DadosConta(conta)
            LimparConta()
            If dados(0) <> "0" Then
                txtCodigoConta.Text = dados(0)
                txtConta.Text = conta
                txtDescricaoConta.Text = dados(1)
            End If
        ElseIf e.KeyCode = Keys.F3 Then
            ' F3 opens the same search as the ... button.
            PesquisarConta(Me, "LocalizarConta", "ativo=1")
        End If
    End Sub

    Private Sub btPesqConta_Click(sender As Object, e As EventArgs) Handles btPesqConta.Click
        PesquisarConta(Me, "LocalizarConta", "ativo=1")
    End Sub

    Private Sub txtValor_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtValor.KeyPress
        SomenteDouble(e.KeyChar, txtValor, False)
    End Sub

    Private Sub txtValor_LostFocus(sender As Object, e As EventArgs) Handles txtValor.LostFocus
        ' On leaving, numeric text is reformatted, e.g. 1500 becomes 1.500,00 under pt-BR;
        ' non-numeric text is left for btnAdicionar to reject.
        If IsNumeric(txtValor.Text) Then txtValor.Text = Format(CDbl(txtValor.Text), "Standard")
    End Sub

    Private Sub btnAdicionar_Click(sender As Object, e As EventArgs) Handles btnAdicionar.Click
        Dim campos() As Control = {txtConta, cmbFlag, txtValor}
        Dim sm As String = TestarCampos(campos)
        If sm.Length > 0 Then
            MsgBox(sm, MsgBoxStyle.Exclamation, "Informação requerida")
            Exit Sub
        End If
        ' A typed code that was never resolved leaves the hidden id empty, so the row is refused.
        If txtCodigoConta.Text = "" Then
            MsgBox("Conta contábil não encontrada!", MsgBoxStyle.Exclamation)
            txtConta.Focus()
            Exit Sub
        End If
        ' Only positive values are accepted; the side of the entry comes from the D/C flag.
        If Not IsNumeric(txtValor.Text) OrElse CDbl(txtValor.Text) <= 0 Then
            MsgBox("Digite o valor da partida!", MsgBoxStyle.Exclamation)
            txtValor.Focus()
            Exit Sub
        End If
        AdicionarLinha(txtCodigoConta.Text, txtConta.Text, txtDescricaoConta.Text, cmbFlag.Text, CDbl(txtValor.Text), txtComplemento.Text, txtCentroCusto.Text)
        Totalizar()
        LimparPartida()
        txtConta.Focus()
    End Sub

    Private Sub lvItem_DoubleClick(sender As Object, e As EventArgs) Handles lvItem.DoubleClick
        If lvItem.SelectedItems.Count > 0 Then
            ' MultiSelect is off, so the double-clicked row is the only one selected and the only
            ' one removed.
            lvItem.Items.Remove(lvItem.SelectedItems(0))
            Totalizar()
        End If
    End Sub

#End Region

#Region " Botões "

    Private Function Fechado() As Boolean
        ' The date's year and month as a yyyyMM number is compared with intAnoMesAberto: earlier
        ' months are closed, and that month itself is open.
        If intAnoMesAberto > CDbl(Format(dtDataLancamento.Value, "yyyyMM")) Then
            MsgBox("O lote está fechado, verifique na contabilidade!", MsgBoxStyle.Exclamation)
            Return True
        End If
        Return False
    End Function

    Private Sub BttSalvar_Click(sender As Object, e As EventArgs) Handles BttSalvar.Click
        ' Without a source id or a Tag there is nothing to save.
        If Trim(txtCodigoPrincipal.Text) = "" OrElse Tabela = 0 Then Exit Sub
        If Fechado() Then Exit Sub
        If lvItem.Items.Count = 0 Then
            MsgBox("Informe as partidas da contabilização!", MsgBoxStyle.Exclamation)
            txtConta.Focus()
            Exit Sub
        End If
        ' Totals are recomputed here so the balance check uses the current rows.
        Totalizar()
        If CDbl(txtDiferenca.Text) <> 0 Then
            MsgBox("O total do débito difere do total do crédito, verifique!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        Dim partidas As New List(Of Object())
        ' Rows are rebuilt in the same seven-field order that MontarPartidas returns, so
        ' GravarPartidas handles typed and proposed rows alike.
        For Each item As ListViewItem In lvItem.Items
            partidas.Add(New Object() {item.Text, item.SubItems(1).Text, item.SubItems(2).Text, item.SubItems(3).Text, CDbl(item.SubItems(4).Text), item.SubItems(5).Text, item.SubItems(6).Text})
        Next
        Dim id As Double = CDbl(txtCodigoPrincipal.Text)
        ' The delete and all inserts share one transaction; when GravarPartidas returns False,
        ' everything rolls back and the previously saved entry stays.
        Executar("START TRANSACTION", True, True, 0)
        If GravarPartidas(Tabela, id, dtDataLancamento.Value, partidas) Then
            Executar("COMMIT", True, True, 0)
            GravaRastreamento("CTB " & Tabela & " " & Format(id, "00000") & " Foi Salvo")
            MsgBox("Dados salvos com sucesso.", MsgBoxStyle.Information, "Salvo.")
        Else
            Executar("ROLLBACK", True, True, 0)
            MsgBox("Não foi possível salvar a contabilização.", MsgBoxStyle.Critical, "Erro")
        End If
    End Sub

    Private Sub BttExcluir_Click(sender As Object, e As EventArgs) Handles BttExcluir.Click
        If Trim(txtCodigoPrincipal.Text) = "" OrElse Tabela = 0 Then Exit Sub
        If Fechado() Then Exit Sub
        If MsgBox("Tem certeza que deseja excluir a contabilização do Lacto " & Format(CDbl(txtCodigoPrincipal.Text), "00000") & " ?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.Yes Then
            ' Removes every saved row of this source; the list is then emptied and the totals go
            ' back to 0,00.
            ExecutarParametros("delete from contabilidade where Tabela = ? and IdTabela = ?", Tabela, CDbl(txtCodigoPrincipal.Text))
            GravaRastreamento("CTB " & Tabela & " " & Format(CDbl(txtCodigoPrincipal.Text), "00000") & " Foi Excluido")
            lvItem.Items.Clear()
            Totalizar()
        End If
    End Sub

    Private Sub BttFecha_Click(sender As Object, e As EventArgs) Handles BttFecha.Click
        Close()
    End Sub

    Private Sub frmContabilizacao_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' Enter moves to the next control everywhere except the account box, where
        ' txtConta_KeyDown uses it to resolve the code.
        If e.KeyCode = Keys.Enter AndAlso ActiveControl IsNot txtConta Then SendKeys.Send("{Tab}")
    End Sub

#End Region

End Class
End Namespace
