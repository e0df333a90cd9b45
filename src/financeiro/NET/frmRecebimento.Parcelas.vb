' Code-behind for a receipt-entry form that gathers a customer or supplier, a bank account and a
' list of receivable installments, then saves them. Lookup routines fill the header text boxes
' from MySQL recordsets. AdicionarPagto moves the installment input boxes into lvItem as one row,
' and TotalizarPagto sums those rows into txtValorTotPagto. Salvar validates the header and the
' accounting period before calling SalvarPagamento. The accounting form and the audit-trail list
' are both fed from the same txtCodigoPrincipal code.
Imports ADODB
Imports Modulos

Namespace Financeiro.NET
Partial Public Class frmRecebimento
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Looks up an active supplier by id. Both boxes are cleared first, so an unknown or inactive
    ''' id leaves them empty. A hit shows the code zero-padded to five digits, for example 42
    ''' becomes "00042".
    ''' </summary>
    Sub LocalizarFavorecido(id As Double)

        Dim strSQL As String
        Dim rdFornecedor As New Recordset

        strSQL = "select nome, conta_ctb from " & classPrincipal.strBD_Fornecedor & ".fornecedor where id=" & id & " and ativo = 1"

        txtCodFavorecido.Text = ""
        txtDescricaoFavorecido.Text = ""

        If classMySQL.Consultar(strSQL, rdFornecedor, True, True) Then
            If rdFornecedor.RecordCount > 0 Then
                txtCodFavorecido.Text = Format(id, "00000")
                txtDescricaoFavorecido.Text = rdFornecedor.Fields("nome").Value.ToString
            End If
        End If

    End Sub

    ''' <summary>
    ''' Fills the bank, branch, account and ledger-account boxes from conta_corrente. The boxes are
    ''' cleared up front, so a missing id leaves all four empty.
    ''' </summary>
    Sub LocalizarContaCorrente(id As Double)

        Dim strSQL As String
        Dim rdConta As New Recordset

        strSQL = "select * from conta_corrente where id=" & id

        txtCodigoBanco.Text = ""
        txtContaCorrente.Text = ""
        txtAgencia.Text = ""
        txtContaContabilBanco.Text = ""

        If classMySQL.Consultar(strSQL, rdConta, True, True) Then
            If rdConta.RecordCount > 0 Then
                txtCodigoBanco.Text = rdConta.Fields("numero_banco").Value.ToString
                txtAgencia.Text = rdConta.Fields("agencia").Value.ToString
                txtContaCorrente.Text = rdConta.Fields("conta_corrente").Value.ToString
                txtContaContabilBanco.Text = rdConta.Fields("conta_contabil").Value.ToString
            End If
        End If

    End Sub

    Private Sub btLimparFavorecido_Click(sender As System.Object, e As System.EventArgs) Handles btLimparFavorecido.Click
        txtCodFavorecido.Text = ""
        txtDescricaoFavorecido.Text = ""
        txtContaContabilFor.Text = ""
        txtCodFavorecido.Focus()
    End Sub

    ''' <summary>
    ''' Opens the accounting form only when a receipt code exists. It passes the code, the total,
    ''' the date and the reconciliation status, and sets the form's Tag before showing it.
    ''' </summary>
    Private Sub BttContabilizacao_Click(sender As System.Object, e As System.EventArgs) Handles BttContabilizacao.Click

        If txtCodigoPrincipal.Text = "" Then
            Exit Sub
        End If

        frmContabilizacao.txtCodigoPrincipal.Text = txtCodigoPrincipal.Text
        frmContabilizacao.txtValorCusto.Text = txtValorTotPagto.Text
        frmContabilizacao.dtDataLancamento.Value = dtpData.Value
        frmContabilizacao.LblStatus.Text = LblStatus.Text
        frmContabilizacao.Tag = 6
        frmContabilizacao.Show()

    End Sub

    Private Sub BttFecha_Click(sender As System.Object, e As System.EventArgs) Handles BttFecha.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Turns Enter into Tab so the user moves to the next field instead of triggering a button.
    ''' </summary>
    Private Sub frmRecebimento_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                SendKeys.Send("{Tab}")
        End Select
    End Sub

    ''' <summary>
    ''' Recomputes the total from scratch rather than adding to the previous value. Column 5 is the
    ''' paid amount, following the column order in AdicionarPagto. The running text is added to the
    ''' Double and reformatted each pass. For rows of 10,00 and 5,50 the steps are 0 + 10 = "10,00"
    ''' and then 10 + 5,5 = "15,50".
    ''' </summary>
    Private Sub TotalizarPagto()

        Dim wValor As Double

        txtValorTotPagto.Text = "0,00"
        For i = 0 To lvItem.Items.Count - 1
            wValor = lvItem.Items(i).SubItems(5).Text
            txtValorTotPagto.Text = Format(txtValorTotPagto.Text + wValor, "standard")
        Next

    End Sub

    ''' <summary>
    ''' The three bank-account boxes go to TestarCampos before the search is opened.
    ''' </summary>
    Private Sub btPesqLanc_Click(sender As System.Object, e As System.EventArgs) Handles btPesqLanc.Click

        Dim objetos(2) As System.Windows.Forms.Control
        Dim wcriterios As String = ""

        objetos.SetValue(txtCodigoBanco, 0)
        objetos.SetValue(txtAgencia, 1)
        objetos.SetValue(txtContaCorrente, 2)
        Dim results As String = classPrincipal.TestarCampos(objetos)

        ' Builds a quoted, comma-separated list of the entry ids already in lvItem. The trailing
        ' '' keeps the list well-formed when it is empty. For ids 12 and 15 the result is "'12',
        ' '15', ''".
        For Each LV As ListViewItem In lvItem.Items
            wcriterios = wcriterios & "'" & LV.Text & "', "
        Next
        wcriterios = wcriterios & "''"

        ' Clears the installment input boxes so that LocalizarVencReceb, passed by name as the
        ' callback, fills a fresh entry.
        txtIdLan.Text = ""
        txtIdVenc.Text = ""
        txtVenc.Text = ""
        txtDoc.Text = ""
        txtValorLanc.Text = ""
        txtValorPagto.Text = ""
        txtHistorico.Text = ""

        PesquisarVencReceb(Me, "LocalizarVencReceb", "", wcriterios)

    End Sub

    Private Sub btPesqContaCorrente_Click(sender As System.Object, e As System.EventArgs) Handles btPesqContaCorrente.Click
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

    ''' <summary>
    ''' Enter with a non-empty code runs a direct lookup. F3 opens the supplier search with
    ''' LocalizarFavorecido named as the callback.
    ''' </summary>
    Private Sub txtCodFavorecido_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtCodFavorecido.KeyDown
        If e.KeyCode = Keys.Enter And CInt(txtCodFavorecido.Text.Length) > 0 Then
            LocalizarFavorecido(CDbl(txtCodFavorecido.Text))
        ElseIf e.KeyCode = Keys.F3 Then
            PesquisarFornecedor(Me, "LocalizarFavorecido", "fornecedor=1 And ativo=1")
        End If
    End Sub

    Private Sub txtCodFavorecido_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtCodFavorecido.KeyPress
        classPrincipal.SomenteInteger(e.KeyChar, txtCodFavorecido, False)
    End Sub

    ''' <summary>
    ''' Resets the header, the installment inputs, the list and the status for a new receipt.
    ''' </summary>
    Private Sub BttNovo_Click(sender As System.Object, e As System.EventArgs) Handles BttNovo.Click

        txtCodigo.Text = ""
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
        LblStatus.Text = ""

        lblNDocTipoPgto.Text = "Nº Cheque:"

        ' The combo text was cleared just above, so the first branch runs here and the
        ' cheque-number box starts disabled.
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

    ''' <summary>
    ''' Reformats the typed amount with two decimals when the box loses focus. It relies on
    ''' SomenteDouble having restricted the keys typed.
    ''' </summary>
    Private Sub txtValorPagto_LostFocus(sender As Object, e As System.EventArgs) Handles txtValorPagto.LostFocus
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
    ''' Validates the six installment fields, rejects a zero payment, then appends one lvItem row.
    ''' </summary>
    Private Sub AdicionarPagto()

        Dim lvI As New ListViewItem()
        Dim wSQL As String = ""
        Dim objetos(5) As System.Windows.Forms.Control
        objetos.SetValue(txtIdLan, 0)
        objetos.SetValue(txtIdVenc, 1)
        objetos.SetValue(txtVenc, 2)
        objetos.SetValue(txtValorLanc, 3)
        objetos.SetValue(txtValorPagto, 4)
        objetos.SetValue(txtHistorico, 5)
        Dim results As String = classPrincipal.TestarCampos(objetos)
        If results.Length > 0 Then
            MsgBox(results, MsgBoxStyle.Exclamation, "Informação requerida")
        Else
            ' Compares against the exact text "0,00", which is the reset value written below after
            ' each add.
            If txtValorPagto.Text = "0,00" Then
                MsgBox("Digite o valor do pagamento!", MsgBoxStyle.Exclamation)
                txtValorPagto.Focus()
            Else
                ' When the entry id is already listed, the inputs are reset and the method exits
                ' without adding a row. Each entry therefore appears at most once.
                For i = 0 To lvItem.Items.Count - 1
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
                ' The column order set here is id, due id, due date, document, description, paid
                ' amount, entry amount. TotalizarPagto reads column 5, so that position must stay
                ' put.
                lvI = lvItem.Items.Add(txtIdLan.Text)
                lvI.SubItems.Add(txtIdVenc.Text)
                lvI.SubItems.Add(txtVenc.Text)
                lvI.SubItems.Add(txtDoc.Text)
                lvI.SubItems.Add(txtHistorico.Text)
                lvI.SubItems.Add(txtValorPagto.Text)
                lvI.SubItems.Add(txtValorLanc.Text)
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


    Private Sub BttSalvar_Click(sender As System.Object, e As System.EventArgs) Handles BttSalvar.Click
        Salvar()
    End Sub

    ''' <summary>
    ''' Loads the audit trail for the current receipt into lvRastreamento.
    ''' </summary>
    Private Sub PesquisarRastreamento()

        lvRastreamento.Items.Clear()

        Dim lvI As New ListViewItem()
        Dim rdRast As New Recordset
        Dim strSQL As String

        ' Descriptions are stored encoded and decoded in the query with a named key. Rows match
        ' when the decoded text contains "R " followed by the receipt code. Backslashes and quotes
        ' in the code are doubled so that they stay literal inside the LIKE string.
        strSQL = "select data," & _
                 "decode(descricao,'CHAVE_RASTREAMENTO') as descr," & _
                 "cod_usuario," & _
                 "login_usuario," & _
                 "convert(decode(nome_computador,'CHAVE_RASTREAMENTO') USING utf8) as nome_computador," & _
                 "convert(decode(mac_address,'CHAVE_RASTREAMENTO') USING utf8) as mac_address," & _
                 "versao" & _
                 " from rastreamento where decode(descricao,'CHAVE_RASTREAMENTO') LIKE '%R " & Replace(Replace(Trim(txtCodigoPrincipal.Text), "\", "\\"), "'", "''") & "%'"

        If classMySQL.Consultar(strSQL, rdRast, True, True) Then
            If rdRast.RecordCount > 0 Then
                Do Until rdRast.EOF
                    ' Each row shows the timestamp, the user's login and the decoded description,
                    ' which arrives as bytes and is turned into a string.
                    lvI = lvRastreamento.Items.Add(Format(rdRast.Fields("data").Value, "dd/MM/yyyy HH:mm:ss"))
                    lvI.SubItems.Add(rdRast.Fields("login_usuario").Value)
                    lvI.SubItems.Add(GetStringFromByteArray(rdRast.Fields("descr").Value))
                    rdRast.MoveNext()
                Loop
            End If
        End If

    End Sub


    ''' <summary>
    ''' The order of checks matters: required fields, then the closed period, then reconciliation
    ''' status, then a default supplier, and only then the write.
    ''' </summary>
    Private Sub Salvar()

        Dim objetos(4) As System.Windows.Forms.Control

        objetos.SetValue(cmbTipoPagamento, 0)
        objetos.SetValue(txtCodigoBanco, 1)
        objetos.SetValue(txtAgencia, 2)
        objetos.SetValue(txtContaCorrente, 3)
        objetos.SetValue(dtpData, 4)
        Dim results As String = classPrincipal.TestarCampos(objetos)
        If results.Length > 0 Then
            MsgBox(results, MsgBoxStyle.Exclamation, "Informação requerida")
            Exit Sub
        End If

        ' From here on, runtime errors do not stop the method. They are left in Err and inspected
        ' after SalvarPagamento.
        On Error Resume Next

        ' Cuts year and month out of the date text, assuming the dd/MM/yyyy layout, to form a
        ' yyyyMM number. Dates in a month before intAnoMesAberto belong to a closed batch.
        If intAnoMesAberto > CDbl(Mid(dtpData.Value, 7, 4) & Mid(dtpData.Value, 4, 2)) Then
            MsgBox("O lote está fechado, verifique na contabilidade!", MsgBoxStyle.Exclamation)
            dtpData.Focus()
            Exit Sub
        End If


        ' Any status text means the receipt is already reconciled, so it cannot be saved again.
        If LblStatus.Text <> "" Then
            MsgBox("Receb. já conciliado, verifique!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        ' A receipt with no supplier is stored with supplier code 0.
        If txtCodFavorecido.Text = "" Then
            txtCodFavorecido.Text = 0
        End If

        SalvarPagamento()

        ' Reports any error raised since On Error Resume Next, including one inside
        ' SalvarPagamento, with its number and description.
        If Err.Number <> 0 Then
            MsgBox("Não foi possível completar: Mensagem N°: " & Err.Number & " (" & Err.Description & ")", MsgBoxStyle.Critical, "Erro")
            Exit Sub
        Else

        End If

    End Sub

End Class
End Namespace
