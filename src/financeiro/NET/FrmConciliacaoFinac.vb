' FrmConciliacaoFinac: the movements of a conta corrente in a period (payments and transfers out in
' outros, receipts and transfers in in outras) with their conciliation flag (CBConcilia), ticked and
' saved; and the account's balance, the conciliated balance against the statement's.
Imports ADODB
Imports Modulos.classPrincipal
Imports Modulos.classMySQL
Imports Modulos

Namespace Financeiro.NET
Partial Public Class FrmConciliacaoFinac

    ''' <summary>
    ''' Pesquisar sets this while it refills the list. Setting each item's Checked raises
    ''' ItemChecked, and this flag stops those events from recomputing the totals row by row, so
    ''' Totalizar runs once at the end.
    ''' </summary>
    Private carregando As Boolean = False
    ''' <summary>The conciliated balance of the account before the period.</summary>
    Private conciliadoAntes As Double = 0

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub FrmConciliacaoFinac_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' A user whose menu profile equals IdConsulta may view but not save the conciliation.
        If usuario.perfil_menus = IdConsulta Then btSalvar.Enabled = False
        ' The period defaults to the current month. Its end is the first day plus one month less
        ' one day, e.g. 01/02 gives 28/02 or 29/02.
        dtpInicio.Value = New Date(Today.Year, Today.Month, 1)
        dtpFim.Value = dtpInicio.Value.AddMonths(1).AddDays(-1)
    End Sub

    ''' <summary>
    ''' btPesqConta and F3 pass this method's name as text to PesquisarContaCorrente, so a rename
    ''' must change those strings. The fields are cleared first, so an unknown id leaves
    ''' txtDescrConta empty, which Pesquisar reports as account not found.
    ''' </summary>
    Public Sub LocalizarContaCorrente(id As Double)
        Dim rs As New Recordset
        txtCodigoConta.Text = ""
        txtDescrConta.Text = ""
        lvMovimentos.Items.Clear()
        If ConsultarParametros("select * from conta_corrente where id = ?", rs, id) Then
            If rs.RecordCount > 0 Then
                ' The code is shown padded to five digits, e.g. 42 gives "00042", and Pesquisar
                ' reads it back with CDbl as 42.
                txtCodigoConta.Text = Format(rs.Fields("id").Value, "00000")
                txtDescrConta.Text = rs.Fields("numero_banco").Value.ToString & " " & rs.Fields("descricao_banco").Value.ToString & " AG " & rs.Fields("agencia").Value.ToString & " C/C " & rs.Fields("conta_corrente").Value.ToString & "-" & rs.Fields("digito").Value.ToString
            End If
        End If
    End Sub

    Private Sub Pesquisar()
        Dim campos() As Control = {txtCodigoConta}
        Dim sm As String = TestarCampos(campos)
        If sm.Length > 0 Then
            MsgBox(sm, MsgBoxStyle.Exclamation, "Informação requerida")
            txtCodigoConta.Focus()
            Exit Sub
        End If
        If txtDescrConta.Text = "" Then
            MsgBox("Conta corrente não encontrada!", MsgBoxStyle.Exclamation)
            txtCodigoConta.Focus()
            Exit Sub
        End If
        Dim conta As Double = CDbl(txtCodigoConta.Text)
        Dim inicio As Date = dtpInicio.Value.Date
        ' The end is the day after dtpFim, used with "Data < ?", so a movement at any time on the
        ' last day counts, e.g. a period ending 31/03 takes Data < 01/04.
        Dim fim As Date = dtpFim.Value.Date.AddDays(1)
        Dim rs As New Recordset
        carregando = True
        lvMovimentos.Items.Clear()
        ' Rows of outros are tagged 'S' and rows of outras 'E'. Ordering by Data, tipo and id puts
        ' entries before exits on the same date. The three parameters are passed twice, once for
        ' each half of the union.
        If ConsultarParametros("select 'S' as tipo, IdOutro as id, Data, Documento, Observacoes, ValorTotal, CBConcilia from outros where IdConta = ? and Data >= ? and Data < ? " &
                               "union all select 'E', IdOutra, Data, Documento, Observacoes, ValorTotal, CBConcilia from outras where IdConta = ? and Data >= ? and Data < ? order by Data, tipo, id",
                               rs, conta, inicio, fim, conta, inicio, fim) Then
            While Not rs.EOF
                Dim item As ListViewItem = lvMovimentos.Items.Add(Format(rs.Fields("Data").Value, "dd/MM/yyyy"))
                ' The column order is relied on elsewhere. Subitem 1 ("Saída" or "Entrada") gives
                ' Totalizar the sign and Salvar the table, subitem 2 holds the id, and subitem 5
                ' holds the value.
                item.SubItems.Add(If(rs.Fields("tipo").Value.ToString = "S", "Saída", "Entrada"))
                item.SubItems.Add(Format(rs.Fields("id").Value, "00000"))
                item.SubItems.Add(rs.Fields("Documento").Value.ToString)
                item.SubItems.Add(rs.Fields("Observacoes").Value.ToString)
                ' The value is formatted with "Standard" in the user's culture, and Totalizar
                ' parses it back with CDbl in the same culture.
                item.SubItems.Add(Format(rs.Fields("ValorTotal").Value, "Standard"))
                item.Checked = (rs.Fields("CBConcilia").Value.ToString = "S")
                If rs.Fields("tipo").Value.ToString = "S" Then item.ForeColor = Color.Red
                rs.MoveNext()
            End While
        End If
        carregando = False
        ' The balance before the period is the account's balance at the day before the start date.
        txtSaldoAnterior.Text = Format(frmTransferenciaEntreContas.SaldoContaCorrente(conta, inicio.AddDays(-1)), "Standard")
        conciliadoAntes = 0
        ' Ticked receipts minus ticked payments dated before the period give the starting point of
        ' the conciliated balance, e.g. 1000 in outras less 300 in outros gives 700.
        If ConsultarParametros("select (select coalesce(sum(ValorTotal), 0) from outras where IdConta = ? and Data < ? and CBConcilia = 'S') - (select coalesce(sum(ValorTotal), 0) from outros where IdConta = ? and Data < ? and CBConcilia = 'S') as saldo",
                               rs, conta, inicio, conta, inicio) Then
            If rs.RecordCount > 0 Then conciliadoAntes = CDbl(rs.Fields("saldo").Value)
        End If
        Totalizar()
    End Sub

    ''' <summary>Entries, exits and final balance of the list; the conciliated balance (ticked rows) and its difference to the statement.</summary>
    Private Sub Totalizar()
        ' Entries and exits sum every row. The conciliated balance adds only ticked rows with
        ' their sign, e.g. 700 plus a ticked entry of 200 less a ticked exit of 50 gives 850.
        Dim entradas As Double = 0, saidas As Double = 0, conciliado As Double = conciliadoAntes
        For Each item As ListViewItem In lvMovimentos.Items
            Dim valor As Double = CDbl(item.SubItems(5).Text)
            Dim sinal As Integer = If(item.SubItems(1).Text = "Saída", -1, 1)
            If sinal > 0 Then entradas += valor Else saidas += valor
            If item.Checked Then conciliado += sinal * valor
        Next
        ' When the previous balance is not numeric it counts as 0 in the final balance.
        Dim anterior As Double = If(IsNumeric(txtSaldoAnterior.Text), CDbl(txtSaldoAnterior.Text), 0)
        txtEntradas.Text = Format(entradas, "Standard")
        txtSaidas.Text = Format(saidas, "Standard")
        txtSaldoFinal.Text = Format(anterior + entradas - saidas, "Standard")
        txtSaldoConciliado.Text = Format(conciliado, "Standard")
        ' The difference is the statement balance minus the conciliated balance, rounded to cents,
        ' e.g. 900 − 850 gives 50,00. It stays empty while the statement balance is not a number.
        txtDiferenca.Text = If(IsNumeric(txtSaldoExtrato.Text), Format(Math.Round(CDbl(txtSaldoExtrato.Text) - conciliado, 2), "Standard"), "")
    End Sub

    Private Sub Salvar()
        If lvMovimentos.Items.Count = 0 Then
            MsgBox("Pesquise os movimentos da conta!", MsgBoxStyle.Exclamation, "Informação requerida")
            Exit Sub
        End If
        ' Every row's flag is written, 'N' as well as 'S', so unticking is saved too. The ok flag
        ' uses non-short-circuit And, so the remaining updates still run after a failure, and the
        ' rollback then undoes them all.
        Executar("START TRANSACTION")
        Dim ok As Boolean = True
        For Each item As ListViewItem In lvMovimentos.Items
            Dim flag As String = If(item.Checked, "S", "N")
            If item.SubItems(1).Text = "Saída" Then
                ok = ok And ExecutarParametros("update outros set CBConcilia = ? where IdOutro = ?", flag, CDbl(item.SubItems(2).Text))
            Else
                ok = ok And ExecutarParametros("update outras set CBConcilia = ? where IdOutra = ?", flag, CDbl(item.SubItems(2).Text))
            End If
        Next
        If Not ok Then
            Executar("ROLLBACK")
            MsgBox("Não foi possível salvar a conciliação.", MsgBoxStyle.Critical, "Erro")
            Exit Sub
        End If
        Executar("COMMIT")
        ' The audit trail is written only after a successful commit.
        GravaRastreamento("CONCILIACAO " & txtCodigoConta.Text & " " & Format(dtpInicio.Value, "dd/MM/yyyy") & " a " & Format(dtpFim.Value, "dd/MM/yyyy") & " Foi Salvo")
        MsgBox("Dados salvos com sucesso.", MsgBoxStyle.Information, "Salvo.")
    End Sub

    Private Sub lvMovimentos_ItemChecked(sender As Object, e As ItemCheckedEventArgs) Handles lvMovimentos.ItemChecked
        If Not carregando Then Totalizar()
    End Sub

    Private Sub txtSaldoExtrato_TextChanged(sender As Object, e As EventArgs) Handles txtSaldoExtrato.TextChanged
        If Not carregando Then Totalizar()
    End Sub

    Private Sub txtSaldoExtrato_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtSaldoExtrato.KeyPress
        ' The statement balance may be typed negative, with one minus sign.
        SomenteDouble(e.KeyChar, txtSaldoExtrato, True)
    End Sub

    Private Sub btPesquisar_Click(sender As Object, e As EventArgs) Handles btPesquisar.Click
        Pesquisar()
    End Sub

    Private Sub btSalvar_Click(sender As Object, e As EventArgs) Handles btSalvar.Click
        Salvar()
    End Sub

    Private Sub btFechar_Click(sender As Object, e As EventArgs) Handles btFechar.Click
        Close()
    End Sub

    Private Sub btPesqConta_Click(sender As Object, e As EventArgs) Handles btPesqConta.Click
        PesquisarContaCorrente(Me, "LocalizarContaCorrente", "ativo=1")
    End Sub

    Private Sub txtCodigoConta_KeyDown(sender As Object, e As KeyEventArgs) Handles txtCodigoConta.KeyDown
        ' Enter looks the account up only when the code is numeric.
        If e.KeyCode = Keys.Enter AndAlso IsNumeric(txtCodigoConta.Text) Then
            LocalizarContaCorrente(CDbl(txtCodigoConta.Text))
        ElseIf e.KeyCode = Keys.F3 Then
            PesquisarContaCorrente(Me, "LocalizarContaCorrente", "ativo=1")
        End If
    End Sub

End Class
End Namespace
