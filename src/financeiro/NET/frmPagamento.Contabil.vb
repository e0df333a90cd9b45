' Handles the accounting side of the payment form, along with its lookup and delete handlers.
' SalvarContabil rebuilds the double-entry rows in contabilidade for the payment in
' txtCodigoPrincipal. It reads account codes from the form, per-installment interest, discount and
' fee from Vencimentos, and amounts from the lvItem rows. BttExcluir_Click undoes a payment by
' reopening the installments it settled and deleting its settlement, payment and accounting rows.
' It then writes a trace line that PesquisarRastreamento later finds by the same "P <code>" text.
' The other handlers load payments, bank accounts and standard histories by code or through search
' dialogs, and move items between the list and the edit fields, retotalling with TotalizarPagto.
Imports System.Data
Imports ADODB
Imports Modulos.classPrincipal
Imports Modulos.classMySQL
Imports System.Runtime
Imports System.Drawing.Printing
Imports GemBox.Spreadsheet

Namespace Financeiro.NET
Partial Public Class frmPagamento
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Escapes text for a single-quoted MySQL literal by doubling backslashes and single quotes, so
    ''' d'agua becomes d''agua. Nothing yields an empty string.
    ''' </summary>
    Private Function TextoSql(ByVal valor As String) As String
        If valor Is Nothing Then Return ""
        Return valor.Replace("\", "\\").Replace("'", "''")
    End Function

    ''' <summary>
    ''' Turns a code typed in the form into a plain integer literal. It uses invariant culture,
    ''' accepts an optional sign and surrounding spaces, and drops leading zeros, so " 00042 " gives
    ''' "42". Empty or non-numeric text throws FormatException, and values beyond the Long range
    ''' throw OverflowException; either exception propagates to the caller.
    ''' </summary>
    Private Function NumeroSql(ByVal valor As String) As String
        Return Long.Parse(Trim(valor), Globalization.NumberStyles.Integer, Globalization.CultureInfo.InvariantCulture).ToString(Globalization.CultureInfo.InvariantCulture)
    End Function

    ''' <summary>
    ''' Replaces the accounting entries of the current payment. It deletes the rows with Tabela 5
    ''' and this payment's id, then writes entries for each lvItem row. For each row the bank is
    ''' credited with the full row amount, and optional interest and fee are debited and discount
    ''' credited to their configured accounts. The supplier is debited with the rest, so both sides
    ''' match. Example: amount 100, interest 5, discount 2, fee 1 gives a supplier debit of 96;
    ''' debits 5+1+96 and credits 2+100 both total 102.
    ''' </summary>
    Private Sub SalvarContabil(ByVal idLancamento As Integer)
        ' Without a payment code there is no IdTabela to key the rows on, so nothing is deleted or
        ' written.
        If Trim(txtCodigoPrincipal.Text) = "" Then Exit Sub
        Dim strSQL As String = ""
        Dim rsLancamento As New Recordset
        Dim rsContas As New Recordset

        Dim idContaForn As Integer = 0
        Dim contaForn As String = ""
        Dim contaCredFornec As String = ""
        Dim descricaoForn As String = ""
        Dim idContaBanco As Integer = 0
        Dim contaBanco As String = ""
        Dim descricaoBanco As String = ""
        Dim idContaJuros As Integer = 0
        Dim contaJuros As String = ""
        Dim descricaoJuros As String = ""
        Dim juro As Double = 0
        Dim desconto As Double = 0
        Dim taxa As Double = 0
        Dim contaObs As String = ""
        Dim saldo As Double = 0
        Dim jdt As Double = 0
        ' Parsed once and reused as IdTabela in the delete and in every insert; invalid text
        ' throws here, before the delete runs.
        Dim idPagamento As String = NumeroSql(txtCodigoPrincipal.Text)

        ' Name of the database holding the entrada table, read from configuration and spliced into
        ' the join below.
        Dim strBD_Almox As String = GetConfig("integracao.bd.almox", Nothing, "", "")

        ' Deleting first lets the method be run again for the same payment: its rows are replaced
        ' instead of duplicated.
        strSQL = " Delete From contabilidade "
        strSQL += " WHERE IdTabela = " & idPagamento & ""
        strSQL += " AND Tabela = 5"

        Executar(strSQL, True, True)

        contaCredFornec = ""
        ' idLancamento is used only here. The query finds the stock entry the payable came from;
        ' when that entry is flagged with conta_cartao_credito = 1, its conta_cred_fornec later
        ' replaces the supplier account code. A NULL flag counts as 0.
        strSQL = " SELECT p.idlancamento, p.id_origem, e.conta_cartao_credito, e.conta_cred_fornec " & vbNewLine
        strSQL += "FROM pagar p" & vbNewLine
        strSQL += "INNER JOIN " & strBD_Almox & ".entrada e on (e.id = p.id_origem) " & vbNewLine
        strSQL += " WHERE p.IdLancamento = " & idLancamento
        If Consultar(strSQL, rsLancamento, True, True) Then
            If rsLancamento.RecordCount > 0 Then
                Dim crediCard As Integer = CInt(IIf(IsDBNull(rsLancamento.Fields("conta_cartao_credito").Value), 0, rsLancamento.Fields("conta_cartao_credito").Value))
                If crediCard = 1 Then
                    contaCredFornec = rsLancamento.Fields("conta_cred_fornec").Value.ToString
                End If
            End If
        End If
        rsLancamento.Close()

        'Pegar a conta contabil vinculada ao codigo do fornecedor
        strSQL = "Select id, conta_impressao, descricao, ativo from " & strBD_PlanoContas & ".`plano_contas` where conta_impressao ='" & TextoSql(txtContaContabilFor.Text) & "'"
        strSQL += " AND ativo = 1"
        ' If no active account has this code, idContaForn stays 0 and the strings stay empty, and
        ' the supplier entries are still written with those values.
        If Consultar(strSQL, rsContas, True, True) Then
            If rsContas.RecordCount > 0 Then
                idContaForn = rsContas.Fields("id").Value
                ' Only the printed account code is swapped in the credit-card case; idContaForn
                ' and descricaoForn still come from the account typed in txtContaContabilFor.
                If contaCredFornec <> "" Then
                    contaForn = contaCredFornec
                Else
                    contaForn = rsContas.Fields("conta_impressao").Value.ToString
                End If

                descricaoForn = rsContas.Fields("descricao").Value.ToString
            End If
        End If
        rsContas.Close()

        'Pegar a conta contabil vinculada ao codigo da conta do banco
        strSQL = "Select id, conta_impressao, descricao, ativo from " & strBD_PlanoContas & ".`plano_contas` where conta_impressao ='" & TextoSql(txtContaContabilBanco.Text) & "'"
        strSQL += " AND ativo = 1"
        ' Same lookup for the bank account; an unmatched code likewise leaves id 0 and empty text
        ' in the bank credit entries.
        If Consultar(strSQL, rsContas, True, True) Then
            If rsContas.RecordCount > 0 Then
                idContaBanco = rsContas.Fields("id").Value
                contaBanco = rsContas.Fields("conta_impressao").Value.ToString
                descricaoBanco = rsContas.Fields("descricao").Value.ToString
            End If
        End If
        rsContas.Close()

        ' Columns used from each row: 0 launch id, 1 installment id, 4 text written as
        ' Complemento, 5 amount paid.
        For i As Integer = 0 To lvItem.Items.Count - 1
            strSQL = ""
            ' Reads the interest, discount and fee recorded on this installment, which decide
            ' which extra entries are written for the row.
            strSQL = "SELECT juro, desconto, taxa FROM `Vencimentos`"
            strSQL += " Where IdLancamentos = " & NumeroSql(lvItem.Items(i).SubItems(0).Text)
            strSQL += " and IdVencimentos = " & NumeroSql(lvItem.Items(i).SubItems(1).Text)
            If Consultar(strSQL, rsLancamento, True, True) Then
                If rsLancamento.RecordCount > 0 Then
                    juro = rsLancamento.Fields("juro").Value
                    desconto = rsLancamento.Fields("desconto").Value
                    taxa = rsLancamento.Fields("taxa").Value
                End If
            End If
            rsLancamento.Close()

            ' saldo starts as the row amount and is turned into the supplier debit below: minus
            ' interest, plus discount, minus fee. Visual Basic's culture-aware conversion turns
            ' the text into a Double.
            saldo = Trim(lvItem.Items(i).SubItems(5).Text)

            If juro > 0 Then

                'Se houver juros devem ser gravados individualmente
                contaObs = GetValorCampoTabela("valor", "configuracoes", "nome = 'contabil.juros.fornecedor'", "", True, "")
                ' Interest gets its own debit, so it is taken out of the supplier debit while the
                ' bank credit still carries the full amount.
                saldo = saldo - juro
                jdt = juro

                'Pegar a conta contabil vinculada a juros de fornecedores
                idContaJuros = 0 : contaJuros = "" : descricaoJuros = ""
                strSQL = "Select id, conta_impressao, descricao, ativo from " & strBD_PlanoContas & ".`plano_contas` where conta_impressao ='" & TextoSql(contaObs) & "'"
                strSQL += " AND ativo = 1"
                If Consultar(strSQL, rsContas, True, True) Then
                    If rsContas.RecordCount > 0 Then
                        idContaJuros = rsContas.Fields("id").Value
                        contaJuros = rsContas.Fields("conta_impressao").Value.ToString
                        descricaoJuros = rsContas.Fields("descricao").Value.ToString
                    End If
                End If
                rsContas.Close()

                strSQL = ""
                ' Flag 'D' marks a debit. Data is the payment date from dtpData, while
                ' Datainclusao is the server time from GetDataHoraMySQL.
                strSQL = "insert into contabilidade Set "
                strSQL += "Tabela= 5,"
                strSQL += "IdTabela=" & idPagamento & ","
                strSQL += "IdContabil=" & idContaJuros & ","
                strSQL += "ContaContabil='" & TextoSql(contaJuros) & "',"
                strSQL += "Descricao='" & TextoSql(Trim(descricaoJuros)) & "',"
                strSQL += "IdChave= 1,"
                strSQL += "Data='" & Format(dtpData.Value, "yyyy-MM-dd HH:mm:ss") & "', "
                strSQL += "Flag='D',"
                strSQL += "Complemento='" & TextoSql(lvItem.Items(i).SubItems(4).Text) & "',"
                strSQL += "Valor=" & SetDoubleMySql(jdt) & ","
                strSQL += "IdUsuario=" & usuario.id & ","
                strSQL += "Datainclusao='" & Format(GetDataHoraMySQL, "yyyy-MM-dd HH:mm:ss") & "'"

                Executar(strSQL, True, True)
            End If

            If desconto > 0 Then

                'Se houver desconto devem ser gravados individualmente
                contaObs = GetValorCampoTabela("valor", "configuracoes", "nome = 'contabil.desconto.fornecedor'", "", True, "")
                ' Discount is credited to its own account and added back to saldo, so the supplier
                ' debit grows by the discount and debits still equal credits.
                saldo = saldo + desconto
                jdt = desconto

                'Pegar a conta contabil vinculada a desconto de fornecedores
                idContaJuros = 0 : contaJuros = "" : descricaoJuros = ""
                strSQL = "Select id, conta_impressao, descricao, ativo from " & strBD_PlanoContas & ".`plano_contas` where conta_impressao ='" & TextoSql(contaObs) & "'"
                strSQL += " AND ativo = 1"
                If Consultar(strSQL, rsContas, True, True) Then
                    If rsContas.RecordCount > 0 Then
                        idContaJuros = rsContas.Fields("id").Value
                        contaJuros = rsContas.Fields("conta_impressao").Value.ToString
                        descricaoJuros = rsContas.Fields("descricao").Value.ToString
                    End If
                End If
                rsContas.Close()

                strSQL = ""
                ' Same shape as the interest entry, but with Flag 'C' for credit.
                strSQL = "insert into contabilidade Set "
                strSQL += "Tabela= 5,"
                strSQL += "IdTabela=" & idPagamento & ","
                strSQL += "IdContabil=" & idContaJuros & ","
                strSQL += "ContaContabil='" & TextoSql(contaJuros) & "',"
                strSQL += "Descricao='" & TextoSql(Trim(descricaoJuros)) & "',"
                strSQL += "IdChave= 1,"
                strSQL += "Data='" & Format(dtpData.Value, "yyyy-MM-dd HH:mm:ss") & "', "
                strSQL += "Flag='C',"
                strSQL += "Complemento='" & TextoSql(lvItem.Items(i).SubItems(4).Text) & "',"
                strSQL += "Valor=" & SetDoubleMySql(jdt) & ","
                strSQL += "IdUsuario=" & usuario.id & ","
                strSQL += "Datainclusao='" & Format(GetDataHoraMySQL, "yyyy-MM-dd HH:mm:ss") & "'"

                Executar(strSQL, True, True)
            End If

            If taxa > 0 Then

                'Se houver taxa devem ser gravados individualmente
                contaObs = GetValorCampoTabela("valor", "configuracoes", "nome = 'contabil.taxa.fornecedor'", "", True, "")
                ' A fee, like interest, gets its own debit and is taken out of the supplier debit.
                saldo = saldo - taxa
                jdt = taxa

                'Pegar a conta contabil vinculada a taxa de fornecedores
                idContaJuros = 0 : contaJuros = "" : descricaoJuros = ""
                strSQL = "Select id, conta_impressao, descricao, ativo from " & strBD_PlanoContas & ".`plano_contas` where conta_impressao ='" & TextoSql(contaObs) & "'"
                strSQL += " AND ativo = 1"
                If Consultar(strSQL, rsContas, True, True) Then
                    If rsContas.RecordCount > 0 Then
                        idContaJuros = rsContas.Fields("id").Value
                        contaJuros = rsContas.Fields("conta_impressao").Value.ToString
                        descricaoJuros = rsContas.Fields("descricao").Value.ToString
                    End If
                End If
                rsContas.Close()

                strSQL = ""
                strSQL = "insert into contabilidade Set "
                strSQL += "Tabela= 5,"
                strSQL += "IdTabela=" & idPagamento & ","
                strSQL += "IdContabil=" & idContaJuros & ","
                strSQL += "ContaContabil='" & TextoSql(contaJuros) & "',"
                strSQL += "Descricao='" & TextoSql(Trim(descricaoJuros)) & "',"
                strSQL += "IdChave= 1,"
                strSQL += "Data='" & Format(dtpData.Value, "yyyy-MM-dd HH:mm:ss") & "', "
                strSQL += "Flag='D',"
                strSQL += "Complemento='" & TextoSql(lvItem.Items(i).SubItems(4).Text) & "',"
                strSQL += "Valor=" & SetDoubleMySql(jdt) & ","
                strSQL += "IdUsuario=" & usuario.id & ","
                strSQL += "Datainclusao='" & Format(GetDataHoraMySQL, "yyyy-MM-dd HH:mm:ss") & "'"

                Executar(strSQL, True, True)
            End If

            'Pagamento Fornecedor Debito
            strSQL = "insert into contabilidade Set "
            strSQL += "Tabela= 5,"
            strSQL += "IdTabela=" & idPagamento & ","
            strSQL += "IdContabil=" & idContaForn & ","
            strSQL += "ContaContabil='" & TextoSql(contaForn) & "',"
            strSQL += "Descricao='" & TextoSql(Trim(descricaoForn)) & "',"
            strSQL += "IdChave= 1,"
            strSQL += "Data='" & Format(dtpData.Value, "yyyy-MM-dd HH:mm:ss") & "', "
            strSQL += "Flag='D',"
            strSQL += "Complemento='" & TextoSql(lvItem.Items(i).SubItems(4).Text) & "',"
            ' saldo after the adjustments above; with no interest, discount or fee it equals the
            ' row amount.
            strSQL += "Valor=" & SetDoubleMySql(saldo) & ","
            strSQL += "IdUsuario=" & usuario.id & ","
            strSQL += "Datainclusao='" & Format(GetDataHoraMySQL, "yyyy-MM-dd HH:mm:ss") & "'"

            Executar(strSQL, True, True)

            'Pagamento Caixa Credito
            strSQL = "insert into contabilidade Set "
            strSQL += "Tabela= 5,"
            strSQL += "IdTabela=" & idPagamento & ","
            strSQL += "IdContabil=" & idContaBanco & ","
            strSQL += "ContaContabil='" & TextoSql(contaBanco) & "',"
            strSQL += "Descricao='" & TextoSql(Trim(descricaoBanco)) & "',"
            strSQL += "IdChave= 1,"
            strSQL += "Data='" & Format(dtpData.Value, "yyyy-MM-dd HH:mm:ss") & "', "
            strSQL += "Flag='C',"
            strSQL += "Complemento='" & TextoSql(lvItem.Items(i).SubItems(4).Text) & "',"
            ' The bank credit uses the unadjusted row amount from column 5, not saldo.
            strSQL += "Valor=" & SetDoubleMySql(Trim(lvItem.Items(i).SubItems(5).Text)) & ","
            strSQL += "IdUsuario=" & usuario.id & ","
            strSQL += "Datainclusao='" & Format(GetDataHoraMySQL, "yyyy-MM-dd HH:mm:ss") & "'"

            Executar(strSQL, True, True)

        Next
    End Sub

    Private Sub BttLocalizar_Click(sender As Object, e As EventArgs) Handles BttLocalizar.Click
        ' Opens the payment search, passing the name LocalizarPagto as the method that receives
        ' the chosen record.
        PesquisarPagto(Me, "LocalizarPagto", "")
    End Sub

    ''' <summary>
    ''' Deletes the loaded payment only if three checks pass: its date is in an open accounting
    ''' period, it is not reconciled, and the user confirms. Payments with generated taxes are
    ''' refused before the transaction starts.
    ''' </summary>
    Private Sub BttExcluir_Click(sender As Object, e As EventArgs) Handles BttExcluir.Click

        Dim strSQL As String = ""
        Dim rsTributo As New Recordset
        Dim rsTmp As New Recordset

        ' Builds a yyyyMM number from the date's text, assuming a day/month/year layout:
        ' characters 7 to 10 give the year and 4 to 5 the month. Periods below intAnoMesAberto are
        ' closed.
        If intAnoMesAberto > CDbl(Mid(dtpData.Value, 7, 4) & (Mid(dtpData.Value, 4, 2))) Then
            MsgBox("O lote está fechado, verifique na contabilidade!", MsgBoxStyle.Exclamation)
            dtpData.Focus()
            Exit Sub
        End If

        ' Any text in LblStatus counts as reconciled and blocks deletion.
        If LblStatus.Text <> "" Then
            MsgBox("Pagto já conciliado, verifique!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        If txtCodigoPrincipal.Text.Length > 0 Then
            ' The code is shown padded to five digits, so 42 appears as 00042.
            If MsgBox("Tem certeza que deseja excluir o pagamento " & Format(Convert.ToDouble(txtCodigoPrincipal.Text), "00000") & " ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then

                Dim idPagamento As String = NumeroSql(txtCodigoPrincipal.Text)

                strSQL = "Select * from `lacto_tributos` where Idpgto_nf = " & idPagamento & ""
                If Consultar(strSQL, rsTributo, True, True) Then
                    If rsTributo.RecordCount > 0 Then
                        MsgBox("Não podemos excluir esse pagamento porque existe tributos gerados!", MsgBoxStyle.Exclamation)
                        Exit Sub
                    End If
                End If
                rsTributo.Close()

                ' The reopen, reset and delete statements below run between START TRANSACTION and
                ' COMMIT; ROLLBACK is sent only when the settlement query itself fails.
                Executar("START TRANSACTION", True, True)

                ' Each settlement row of this payment names the installment it paid
                ' (IdLancamentos, IdVencimentos); those installments are reopened before the
                ' settlement rows are deleted.
                strSQL = "Select * from `VencimentosBaixa` where IdOutros = " & idPagamento & ""
                If Consultar(strSQL, rsTributo, True, True) Then
                    If rsTributo.RecordCount > 0 Then
                        While rsTributo.EOF = False

                            ' Marks the installment as unpaid and unfinished, and its parent
                            ' payable as unfinished, so both can be settled again.
                            strSQL = " UPDATE Vencimentos "
                            strSQL &= " SET Finalizado = 'N', "
                            strSQL &= "     Pago = 'N'"
                            strSQL &= " WHERE  IdLancamentos = " & rsTributo.Fields("IdLancamentos").Value & ""
                            strSQL &= " AND  IdVencimentos = " & rsTributo.Fields("IdVencimentos").Value & ""
                            Executar(strSQL, True, True)

                            strSQL = " UPDATE Pagar "
                            strSQL &= " SET Finalizado = 'N' "
                            strSQL &= " WHERE  IdLancamento = " & rsTributo.Fields("IdLancamentos").Value & ""
                            Executar(strSQL, True, True)

                            ' For a payable of document type 52, the lacto_tributos row whose Id
                            ' equals that IdLancamento gets its payment date, paid flag and notes
                            ' cleared.
                            strSQL = "SELECT * FROM `Pagar`"
                            strSQL &= " Where IdLancamento = " & rsTributo.Fields("IdLancamentos").Value & ""
                            strSQL &= " And tipodocumento = 52"
                            If Consultar(strSQL, rsTmp, True, True) Then
                                If rsTmp.RecordCount > 0 Then
                                    strSQL = " UPDATE lacto_tributos"
                                    strSQL &= " SET datapagamento = 0, "
                                    strSQL &= "     Pago = 'N',"
                                    strSQL &= "     Observacoes = ''"
                                    strSQL &= " WHERE Id = " & rsTmp.Fields("IdLancamento").Value & ""
                                    Executar(strSQL, True, True)
                                End If
                            End If
                            rsTmp.Close()

                            rsTributo.MoveNext()
                        End While
                    End If
                    rsTributo.Close()

                    ' Deletion happens only after every installment is reopened. The accounting
                    ' rows use the same Tabela 5 key that SalvarContabil writes, and Outros rows
                    ' with Simples other than 'N' are kept.
                    Executar("Delete from `Outros` where IdOutro = " & idPagamento & " and Simples = 'N'", True, True)
                    Executar("Delete from `VencimentosBaixa` where IdOutros = " & idPagamento, True, True)
                    Executar("Delete from `Contabilidade` where IdTabela = " & idPagamento & " And tabela = 5", True, True)

                    Executar("COMMIT", True, True)

                    ' The trace text carries the "P <code>" marker that PesquisarRastreamento
                    ' searches for.
                    GravaRastreamento("P " & txtCodigoPrincipal.Text & " Foi Excluido")
                    MsgBox("Registros Excluidos com sucesso.", MsgBoxStyle.Information)
                    BttNovo.PerformClick()
                Else
                    Executar("ROLLBACK", True, True)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Lists the trace entries for this payment. Description, computer name and MAC address are
    ''' decoded inside the query, and only rows whose decoded description contains "P &lt;code&gt;"
    ''' are kept.
    ''' </summary>
    Private Sub PesquisarRastreamento()
        lvRastreamento.Items.Clear()

        Dim itmX As New ListViewItem
        Dim rs As New Recordset

        Dim strSQL As String = "select data,decode(descricao,'CHAVE_RASTREAMENTO') as descr,cod_usuario,login_usuario,convert(decode(nome_computador,'CHAVE_RASTREAMENTO') USING utf8) as nome_computador,convert(decode(mac_address,'CHAVE_RASTREAMENTO') USING utf8) as mac_address,versao from rastreamento where decode(descricao,'CHAVE_RASTREAMENTO') LIKE '%P " & TextoSql(Trim(txtCodigoPrincipal.Text)) & "%'"

        If Consultar(strSQL, rs, True, True) Then
            If rs.RecordCount > 0 Then
                While rs.EOF = False
                    ' Each line shows the date and time, the login and the description decoded
                    ' from bytes by GetStringFromByteArray; computer name, MAC address and version
                    ' are selected but not displayed.
                    itmX = lvRastreamento.Items.Add(Format(rs.Fields("data").Value, "dd/MM/yyyy HH:mm:ss"))
                    itmX.SubItems.Add(rs.Fields("login_usuario").Value)
                    itmX.SubItems.Add(GetStringFromByteArray(rs.Fields("descr").Value))
                    rs.MoveNext()
                End While
            End If
        End If
        rs.Close()

    End Sub

    Private Sub txtCodigo_LostFocus(sender As Object, e As EventArgs) Handles txtCodigo.LostFocus
        ' Leaving the code field with text in it loads that payment.
        If Trim(txtCodigo.Text) <> "" Then
            LocalizarPagto(Trim(txtCodigo.Text))
        End If
    End Sub

    Private Sub txtNChequeDoc_LostFocus(sender As Object, e As EventArgs) Handles txtNChequeDoc.LostFocus
        ' Cheque or document numbers are kept upper-case.
        txtNChequeDoc.Text = UCase(txtNChequeDoc.Text)
    End Sub

    Private Sub lvItem_DoubleClick(sender As Object, e As EventArgs) Handles lvItem.DoubleClick
        ' Double-clicking drops the selected item from the payment and recomputes totals; focus
        ' then returns to btPesqLanc.
        If lvItem.SelectedItems.Count > 0 Then
            lvItem.Items.Remove(lvItem.SelectedItems(0))
            TotalizarPagto()
        End If
        btPesqLanc.Select()
    End Sub

    Private Sub txtCodigoBanco_KeyDown(sender As Object, e As KeyEventArgs) Handles txtCodigoBanco.KeyDown
        ' Enter loads the bank account by code. F3 opens the search limited to active accounts and
        ' passes LocalizarContaCorrente to receive the choice.
        If e.KeyCode = Keys.Enter And txtCodigoBanco.Text.Length > 0 Then
            LocalizarContaCorrente(txtCodigoBanco.Text)
        ElseIf e.KeyCode = Keys.F3 Then
            PesquisarContaCorrente(Me, "LocalizarContaCorrente", "ativo=1")
        End If
    End Sub

    Private Sub frmPagamento_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ' When the form was opened from frmContasPagar, that form is shown again on close.
        If FrmOrigem = "frmContasPagar" Then
            frmContasPagar.Show()
        End If
    End Sub

    Private Sub btLimparHistorico_Click(sender As Object, e As EventArgs) Handles btLimparHistorico.Click
        txtCodigoHistorico.Text = ""
        txtHistorico.Text = ""
    End Sub

    Private Sub btLocalizarHistorico_Click(sender As Object, e As EventArgs) Handles btLocalizarHistorico.Click
        PesquisarHistorico(Me, "LocalizarHistorico", "ativo=1")
    End Sub

    ''' <summary>
    ''' Fills the standard history fields from historico_padrao for an active id. Both fields are
    ''' cleared first, so an unknown or inactive id leaves them empty. On a hit the id is padded to
    ''' five digits and the description is upper-cased.
    ''' </summary>
    Public Sub LocalizarHistorico(ByVal id As Double)
        Dim strSQL As String = "Select descricao from " & strBD_Contab & ".historico_padrao where id=" & id & " And ativo=1"
        Dim rs As New Recordset
        txtCodigoHistorico.Text = ""
        txtHistorico.Text = ""
        If Consultar(strSQL, rs, True, True) Then
            If rs.RecordCount > 0 Then
                txtCodigoHistorico.Text = Format(id, "00000")
                txtHistorico.Text = UCase(rs.Fields("descricao").Value.ToString)
            End If
        End If
    End Sub

    Private Sub txtCodigoHistorico_KeyDown(sender As Object, e As KeyEventArgs) Handles txtCodigoHistorico.KeyDown
        If e.KeyCode = Keys.F3 Then
            PesquisarHistorico(Me, "LocalizarHistorico", "ativo=1")
        ElseIf e.KeyCode = Keys.Enter And txtCodigoHistorico.Text.Length > 0 Then
            ' The text is converted implicitly to Double for the id parameter; non-numeric text
            ' raises a conversion error.
            LocalizarHistorico(txtCodigoHistorico.Text)
        End If
    End Sub

    ''' <summary>
    ''' Moves the clicked item back into the edit fields. Its columns fill the text boxes, and the
    ''' amount goes into both the payment and launch value fields. The row is then removed and
    ''' totals recalculated, so it must be added again to stay in the payment.
    ''' </summary>
    Private Sub lvItem_Click(sender As Object, e As EventArgs) Handles lvItem.Click
        For Each itmX As ListViewItem In lvItem.SelectedItems
            txtIdLan.Text = itmX.SubItems(0).Text
            txtIdVenc.Text = itmX.SubItems(1).Text
            txtVenc.Text = itmX.SubItems(2).Text
            txtDoc.Text = itmX.SubItems(3).Text
            txtHistorico.Text = itmX.SubItems(4).Text
            txtValorPagto.Text = itmX.SubItems(5).Text
            txtValorLanc.Text = itmX.SubItems(5).Text
            lvItem.Items.Remove(lvItem.SelectedItems(0))
            TotalizarPagto()
        Next
    End Sub

    Private Sub txtCodigoPesquisa_KeyDown(sender As Object, e As KeyEventArgs) Handles txtCodigoPesquisa.KeyDown
        If txtCodigoPesquisa.Text.Length > 0 And e.KeyCode = Keys.Enter Then
            ' Suppresses the Enter key so it does not reach the text box; only numeric codes are
            ' looked up.
            e.SuppressKeyPress = True
            If IsNumeric(txtCodigoPesquisa.Text) = True Then
                LocalizarPagto(txtCodigoPesquisa.Text)
            End If
        End If
    End Sub

End Class
End Namespace
