' frmLanctoAdiantamento: an advance to a supplier. It is a payable (pagar with adiantamento = 'S',
' tipo 2 ADIANTAMENTO) with one open instalment, paid in frmPagamento like any other, and its row
' in adiantamento, which frmAdiantamento lists once paid and frmBaixarAdiantamento settles.
Imports ADODB
Imports Modulos.classPrincipal
Imports Modulos.classMySQL
Imports Modulos

Namespace Financeiro.NET
Partial Public Class frmLanctoAdiantamento

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub frmLanctoAdiantamento_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Loads the document-type combo before LimparCampos, because LocalizarLancto later selects
        ' an entry by matching the leading code of each item.
        CarregarTipoDocto(cbTipoDocumento, "1", "100")
        LimparCampos()
        ' Users whose menu profile equals IdConsulta can still look advances up, but the save and
        ' delete buttons stay off.
        If usuario.perfil_menus = IdConsulta Then
            btSalvar.Enabled = False
            btExcluir.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Resets the form to a blank new advance. An empty txtCodigoPrincipal is what Salvar reads as
    ''' an insert, and the '0,00' value keeps CDbl from failing on empty text.
    ''' </summary>
    Private Sub LimparCampos()
        LimparForm(Me)
        txtValor.Text = "0,00"
        LblStatus.Text = ""
        dtpData.Value = Today
        dtpDataVencimento.Value = Today
        txtCodigoFavorecido.Focus()
    End Sub

    ''' <summary>
    ''' Clears both boxes first, so a code with no supplier leaves them empty instead of showing the
    ''' previous one. A found id is shown padded, e.g. 42 as 00042.
    ''' </summary>
    Public Sub LocalizarFavorecido(id As Double)
        Dim rs As New Recordset
        txtCodigoFavorecido.Text = ""
        txtDescrFavorecido.Text = ""
        If ConsultarParametros("select id, nome from " & strBD_Fornecedor & ".fornecedor where id = ?", rs, id) Then
            If rs.RecordCount > 0 Then
                txtCodigoFavorecido.Text = Format(rs.Fields("id").Value, "00000")
                txtDescrFavorecido.Text = rs.Fields("nome").Value.ToString
            End If
        End If
    End Sub

    ''' <summary>
    ''' Loads only advances. The inner join needs a matching adiantamento row, and adiantamento =
    ''' 'S' excludes ordinary payables, so any other IdLancamento ends in 'Código não encontrado'.
    ''' </summary>
    Public Sub LocalizarLancto(id As Double)
        Dim rs As New Recordset
        LimparCampos()
        If Not ConsultarParametros("select p.*, a.Finalizado as Baixado from pagar p join adiantamento a on a.IdLancamento = p.IdLancamento where p.IdLancamento = ? and p.adiantamento = 'S'", rs, id) Then
            MsgBox("Não foi possível conectar ao Servidor.", MsgBoxStyle.Critical, "Erro")
            Exit Sub
        End If
        If rs.RecordCount = 0 Then
            MsgBox("Código não encontrado!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        txtCodigoPrincipal.Text = Format(rs.Fields("IdLancamento").Value, "00000")
        dtpData.Value = CDate(rs.Fields("DataLancamento").Value)
        txtNumeroDocumento.Text = rs.Fields("NumeroDocumento").Value.ToString
        txtDescricaoHistorico.Text = rs.Fields("Descricao").Value.ToString
        txtValor.Text = Format(rs.Fields("ValorDocumento").Value, "Standard")
        ' Selects the combo item whose first three characters, read by Val, equal the stored
        ' TipoDocumento; an item starting with 012 matches type 12.
        For i As Integer = 0 To cbTipoDocumento.Items.Count - 1
            If Val(Mid(cbTipoDocumento.Items(i).ToString, 1, 3)) = CDbl(rs.Fields("TipoDocumento").Value) Then cbTipoDocumento.SelectedIndex = i
        Next
        Dim fornecedor As Double = CDbl(rs.Fields("Fornecedor").Value)
        ' Settlement in adiantamento (Baixado) outranks payment in pagar (Finalizado). A settled
        ' advance shows Baixado, a paid one Pago, and an open one nothing.
        If rs.Fields("Baixado").Value.ToString = "S" Then
            LblStatus.Text = "Baixado"
        ElseIf rs.Fields("Finalizado").Value.ToString = "S" Then
            LblStatus.Text = "Pago"
        End If
        ' The supplier id is read before this call because rs is reused below for the due-date
        ' query.
        LocalizarFavorecido(fornecedor)
        ' Takes the first instalment by IdVencimentos. Salvar keeps exactly one instalment per
        ' advance, so this is its due date.
        If ConsultarParametros("select DataVencimento from vencimentos where IdLancamentos = ? order by IdVencimentos limit 1", rs, id) Then
            If rs.RecordCount > 0 Then dtpDataVencimento.Value = CDate(rs.Fields("DataVencimento").Value)
        End If
    End Sub

    ''' <summary>True (with its message) when the advance has been paid: it may then be neither changed nor deleted.</summary>
    Private Function Pago(id As Double) As Boolean
        ' Any row in vencimentosbaixa for this posting means a payment was recorded, and then
        ' Salvar and Excluir both stop. A failed query counts as not paid.
        Dim rs As New Recordset
        If ConsultarParametros("select IdBaixa from vencimentosbaixa where IdLancamentos = ?", rs, id) Then
            If rs.RecordCount > 0 Then
                MsgBox("Adiantamento já pago, exclua o pagamento antes!", MsgBoxStyle.Exclamation)
                Return True
            End If
        End If
        Return False
    End Function

    Private Sub Salvar()
        Dim campos() As Control = {txtCodigoFavorecido, txtNumeroDocumento, cbTipoDocumento, txtDescricaoHistorico, txtValor}
        Dim sm As String = TestarCampos(campos)
        If sm.Length > 0 Then
            MsgBox(sm, MsgBoxStyle.Exclamation, "Informação requerida")
            Exit Sub
        End If
        ' intAnoMesAberto holds the open accounting month as a yyyyMM number. A posting date whose
        ' yyyyMM is smaller falls in a closed batch and is refused.
        If intAnoMesAberto > CDbl(Format(dtpData.Value, "yyyyMM")) Then
            MsgBox("O lote está fechado, verifique na contabilidade!", MsgBoxStyle.Exclamation)
            dtpData.Focus()
            Exit Sub
        End If
        If Not IsNumeric(txtValor.Text) OrElse CDbl(txtValor.Text) <= 0 Then
            MsgBox("Digite o valor do adiantamento!", MsgBoxStyle.Exclamation)
            txtValor.Focus()
            Exit Sub
        End If
        ' An empty code means a new advance; id stays 0 until the insert supplies the real key.
        Dim novo As Boolean = (Trim(txtCodigoPrincipal.Text) = "")
        Dim id As Double = If(novo, 0, CDbl(Val(txtCodigoPrincipal.Text)))
        If Not novo AndAlso Pago(id) Then Exit Sub

        Dim valor As Double = CDbl(txtValor.Text)
        Dim fornecedor As Long = CLng(txtCodigoFavorecido.Text)
        Dim tipoDoc As Integer = CInt(Val(Mid(cbTipoDocumento.Text, 1, 3)))
        ' Server time is read once, so every row written in this save carries the same
        ' DataInclusao.
        Dim agora As Date = GetDataHoraMySQL()
        Dim ok As Boolean
        ' Each statement below still runs after an earlier one fails, since And evaluates both
        ' operands; ok only decides between ROLLBACK and COMMIT.
        Executar("START TRANSACTION")
        If novo Then
            ' Tipo 2 and adiantamento 'S' mark the payable as an advance. It starts unpaid
            ' (Finalizado 'N'), and DataEmissao equals the posting date.
            ok = ExecutarParametros("insert into pagar (NumeroDocumento, DataLancamento, DataEmissao, Fornecedor, Descricao, Tipo, TipoDocumento, ValorDocumento, Finalizado, Simples, adiantamento, IdUsuario, DataInclusao) " &
                                    "values (?, ?, ?, ?, ?, 2, ?, ?, 'N', 'N', 'S', ?, ?)",
                                    txtNumeroDocumento.Text, dtpData.Value.Date, dtpData.Value.Date, fornecedor, txtDescricaoHistorico.Text, tipoDoc, valor, usuario.id, agora)
            ' The new IdLancamento links the adiantamento, pagarvalor and vencimentos rows written
            ' next.
            id = GetLastInsertID("pagar")
            ok = ok And ExecutarParametros("insert into adiantamento (IdLancamento, NumeroDocumento, Descricao, ValorDocumento, Fornecedor, Finalizado, FinalizadoAdiantamento) values (?, ?, ?, ?, ?, 'N', 'N')",
                                           id, txtNumeroDocumento.Text, txtDescricaoHistorico.Text, valor, fornecedor)
        Else
            ' Editing rewrites the cost and instalment rows: both are deleted here and inserted
            ' again below, so an advance always has exactly one of each. Pago has already refused
            ' advances with a recorded payment.
            ok = ExecutarParametros("update pagar set NumeroDocumento = ?, DataLancamento = ?, DataEmissao = ?, Fornecedor = ?, Descricao = ?, TipoDocumento = ?, ValorDocumento = ? where IdLancamento = ? and adiantamento = 'S'",
                                    txtNumeroDocumento.Text, dtpData.Value.Date, dtpData.Value.Date, fornecedor, txtDescricaoHistorico.Text, tipoDoc, valor, id)
            ok = ok And ExecutarParametros("update adiantamento set NumeroDocumento = ?, Descricao = ?, ValorDocumento = ?, Fornecedor = ? where IdLancamento = ?",
                                           txtNumeroDocumento.Text, txtDescricaoHistorico.Text, valor, fornecedor, id)
            ok = ok And ExecutarParametros("delete from pagarvalor where IdLancamento = ?", id)
            ok = ok And ExecutarParametros("delete from vencimentos where IdLancamentos = ?", id)
        End If
        ' The whole value goes into a single 'VALOR DOCUMENTO' cost line with IdChave 1 and sign
        ' '+'.
        ok = ok And ExecutarParametros("insert into pagarvalor (IdLancamento, IdChave, Custo, Valor, Sinal, IdUsuario, DataInclusao) values (?, 1, 'VALOR DOCUMENTO', ?, '+', ?, ?)",
                                       id, valor, usuario.id, agora)
        ' Creates one instalment for the full value, due on dtpDataVencimento. It gets Status
        ' 'Aprovado', unlike the 'Não Aprovado' instalments written by frmLanctoPagar.
        ok = ok And ExecutarParametros("insert into vencimentos (IdLancamentos, DataVencimento, Documento, ValorDocumento, ValorTotal, ValorPagar, ValorSemAcres, Tipo, Pago, Finalizado, Status, IdUsuario, DataInclusao) " &
                                       "values (?, ?, ?, ?, ?, ?, ?, ?, 'N', 'N', 'Aprovado', ?, ?)",
                                       id, dtpDataVencimento.Value.Date, txtNumeroDocumento.Text, valor, valor, valor, valor, tipoDoc, usuario.id, agora)
        If Not ok Then
            Executar("ROLLBACK")
            MsgBox("Não foi possível salvar o adiantamento.", MsgBoxStyle.Critical, "Erro")
            Exit Sub
        End If
        Executar("COMMIT")
        ' For id 42 this logs 'AD 00042 Foi Salvo' or 'AD 00042 Foi Alterado'.
        GravaRastreamento("AD " & Format(id, "00000") & If(novo, " Foi Salvo", " Foi Alterado"))
        MsgBox("Dados salvos com sucesso.", MsgBoxStyle.Information, "Salvo.")
        ' Reloads from the database so the form shows the stored record, its status and its due
        ' date.
        LocalizarLancto(id)
    End Sub

    Private Sub Excluir()
        ' With no advance loaded there is nothing to delete.
        If Trim(txtCodigoPrincipal.Text) = "" Then Exit Sub
        Dim id As Double = CDbl(txtCodigoPrincipal.Text)
        If Pago(id) Then Exit Sub
        If MsgBox("Tem certeza que deseja excluir o Adiantamento " & txtCodigoPrincipal.Text & " ?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) <> MsgBoxResult.Yes Then Exit Sub
        Executar("START TRANSACTION")
        ' The four deletes remove the payable, its adiantamento row, its cost line and its
        ' instalment together, or none of them if any step fails.
        Dim ok As Boolean = ExecutarParametros("delete from pagar where IdLancamento = ? and adiantamento = 'S'", id)
        ok = ok And ExecutarParametros("delete from adiantamento where IdLancamento = ?", id)
        ok = ok And ExecutarParametros("delete from pagarvalor where IdLancamento = ?", id)
        ok = ok And ExecutarParametros("delete from vencimentos where IdLancamentos = ?", id)
        If Not ok Then
            Executar("ROLLBACK")
            MsgBox("Não foi possível excluir o adiantamento.", MsgBoxStyle.Critical, "Erro")
            Exit Sub
        End If
        Executar("COMMIT")
        ' Uses the code still in the box, before LimparCampos clears it.
        GravaRastreamento("AD " & txtCodigoPrincipal.Text & " Foi Excluido")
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
        ' Passes the name of LocalizarLancto as the method that receives the chosen id.
        PesquisarLanctoPagar(Me, "LocalizarLancto")
    End Sub

    Private Sub btPesqFavorecido_Click(sender As Object, e As EventArgs) Handles btPesqFavorecido.Click
        PesquisarFornecedor(Me, "LocalizarFavorecido", "fornecedor=1 And ativo=1")
    End Sub

    Private Sub txtCodigoFavorecido_KeyDown(sender As Object, e As KeyEventArgs) Handles txtCodigoFavorecido.KeyDown
        ' Enter looks the code up only when it is numeric; F3 opens the search for active
        ' suppliers.
        If e.KeyCode = Keys.Enter AndAlso IsNumeric(txtCodigoFavorecido.Text) Then
            LocalizarFavorecido(CDbl(txtCodigoFavorecido.Text))
        ElseIf e.KeyCode = Keys.F3 Then
            PesquisarFornecedor(Me, "LocalizarFavorecido", "fornecedor=1 And ativo=1")
        End If
    End Sub

    Private Sub txtValor_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtValor.KeyPress
        SomenteDouble(e.KeyChar, txtValor, False)
    End Sub

    Private Sub txtValor_LostFocus(sender As Object, e As EventArgs) Handles txtValor.LostFocus
        ' Rewrites a numeric value in standard two-decimal form, e.g. 1500 becomes 1.500,00 under
        ' the comma-decimal settings the '0,00' defaults assume.
        If IsNumeric(txtValor.Text) Then txtValor.Text = Format(CDbl(txtValor.Text), "Standard")
    End Sub

    Private Sub frmLanctoAdiantamento_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' Enter anywhere on the form moves to the next control, as Tab would.
        If e.KeyCode = Keys.Enter Then SendKeys.Send("{Tab}")
    End Sub

End Class
End Namespace
