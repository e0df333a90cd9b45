' Loads receipt data from the database into this form's controls, reading ADODB recordsets filled
' by Consultar. On load, the payment-type combo is filled and saving and deleting are disabled for
' one profile. LocalizarVencReceb fills the due-date fields from Recebimentos, then follows the
' launch to receber and the supplier to a table in another database. LocalizarReceb and
' LocalizarReceb_Lacto clear the form and read settlement rows joined to outras, filtered by the
' outras id or by the launch id. They set the payment type, bank account and payee from the first
' row, then list every row with a running total.
Imports Financeiro.NET.modLocal
Imports Financeiro.NET.modPesquisa
Imports Modulos.classPrincipal
Imports Modulos.classMySQL
Namespace Financeiro.NET
Partial Public Class frmRecebimento
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The Localizar methods select the payment type by matching this combo's item text, so the
    ''' combo must be filled before they run.
    ''' </summary>
    Private Sub frmRecebimento_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        'carregar tipo de pagamento no combo
        CarregarTipoPagamento(cmbTipoPagamento, CStr(1), CStr(100))

        ' When the user's profile equals IdConsulta, the save and delete buttons are disabled; for
        ' any other profile they keep their designer state.
        If usuario.perfil_menus = IdConsulta Then
            Me.BttSalvar.Enabled = False
            Me.BttExcluir.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' Reads only the first Recebimentos row for the due date. ValorPagar goes into both the launch
    ''' value and the payment value, so the payment starts at the full amount due.
    ''' </summary>
    Public Sub LocalizarVencReceb(ByVal id As Double)
        Dim query As String
        Dim rst As New ADODB.Recordset, rst2 As New ADODB.Recordset, rst3 As New ADODB.Recordset

        ' The Double id is concatenated as text, so an id of 15 becomes "IdVencimentos = 15".
        query = "SELECT * FROM `Recebimentos` Where IdVencimentos = " & id & ""
        If Consultar(query, rst, True, True) Then
            If rst.RecordCount > 0 Then
                ' The "00000" format pads ids to five digits, so 42 is shown as "00042".
                Me.txtIdLan.Text = Format(rst.Fields("IdLancamentos").Value, "00000")
                Me.txtIdVenc.Text = Format(rst.Fields("IdVencimentos").Value, "00000")
                Me.txtVenc.Text = Format(rst.Fields("DataVencimento").Value, "dd/MM/yyyy")
                Me.txtDoc.Text = rst.Fields("Documento").Value.ToString
                Me.txtValorLanc.Text = Format(rst.Fields("ValorPagar").Value, "Standard")
                Me.txtValorPagto.Text = Format(rst.Fields("ValorPagar").Value, "Standard")

                query = ""
                ' Uses the IdLancamentos of this due date to find the parent receber record, which
                ' holds the description and the supplier id.
                query = "SELECT * FROM `receber` Where `IdLancamento` = " & rst.Fields("IdLancamentos").Value & ""

                If Consultar(query, rst3, True, True) Then
                    If rst3.RecordCount > 0 Then
                        ' The description is shown in upper case whatever case it is stored in.
                        Me.txtHistorico.Text = UCase(rst3.Fields("Descricao").Value.ToString)

                        query = ""
                        'a tabela menu fica no banco financeiro, mas a tabela fornecedor fica em outro banco
                        query = "SELECT id, nome, conta_ctb from " & strBD_Fornecedor & ".fornecedor where id=" & rst3.Fields("Fornecedor").Value & ""

                        ' The supplier query prefixes the table with the database name in
                        ' strBD_Fornecedor, because that table lives in another database.
                        If Consultar(query, rst2, True, True) Then
                            If rst2.RecordCount > 0 Then


                                ' The payee is filled only when its code box is empty, so a payee
                                ' already on the form is kept. The accounting account below is
                                ' overwritten either way.
                                If txtCodFavorecido.Text = "" Then
                                    Me.txtCodFavorecido.Text = Format(rst2.Fields("id").Value, "00000")
                                    Me.txtDescricaoFavorecido.Text = rst2.Fields("nome").Value.ToString
                                End If


                                Me.txtContaContabilFor.Text = rst2.Fields("conta_ctb").Value.ToString

                            End If
                        End If
                        ' rst2 is closed only on this path, where receber returned a row. rst3 is
                        ' closed after its nested lookup has finished.
                        rst2.Close()
                    End If
                End If
                rst3.Close()


            End If
        End If
        rst.Close()
    End Sub

    ''' <summary>
    ''' Loads one settlement group by its outras id, counting only rows whose outras record has
    ''' Simples = 'N'. Header fields come from the first row, and the list gets one item per row.
    ''' </summary>
    Public Sub LocalizarReceb(ByVal id As Double)
        Dim query As String
        Dim rst As New ADODB.Recordset, rst2 As New ADODB.Recordset, rst3 As New ADODB.Recordset, rst4 As New ADODB.Recordset
        Dim item1 As New ListViewItem, valor_total As Double = 0

        ' Runs before any control is filled, so whatever it resets cannot wipe the values loaded
        ' below.
        LimparForm(Me)

        ' Each Recebimentosbaixa row is one settlement, joined to its outras record through
        ' IdOutros = IdOutra. The NumCheque and CBConcilia columns are requested here but not in
        ' LocalizarReceb_Lacto.
        query = "Select Recebimentosbaixa.IdOutros, Recebimentosbaixa.IdVencimentos, Recebimentosbaixa.IdLancamentos, Recebimentosbaixa.DataBaixa, Recebimentosbaixa.ValorBaixa, Recebimentosbaixa.TipoPagamento, outras.Observacoes, outras.favorecido, outras.documento, outras.NumCheque, outras.IdBanco, outras.IdAgencia, outras.IdConta, Outras.Simples, Outras.CBConcilia"
        query += " From Recebimentosbaixa"
        query += " INNER Join outras ON Recebimentosbaixa.IdOutros = outras.IdOutra"
        query += " Where Recebimentosbaixa.IdOutros = " & id & ""
        query += " and Outras.Simples = 'N'"

        If Consultar(query, rst, True, True) Then
            If rst.RecordCount > 0 Then
                ' A null TipoPagamento gives an empty string through ToString, so the combo lookup
                ' is skipped and its selection is left unchanged.
                If Not String.IsNullOrEmpty(rst.Fields("TipoPagamento").Value.ToString) Then
                    'carrega focus do combo de TIPO PAGAMENTO de acordo com o valor em TIPOPAGAMENTO
                    query = "Select * from Tipo_Pagamento where id = '" & Trim(rst.Fields("TipoPagamento").Value) & "'"
                    If Consultar(query, rst4, True, True) Then
                        If rst4.RecordCount > 0 Then
                            ' Item text is rebuilt as the id padded to three digits, " - ", then
                            ' the description. For example, id 5 with description X must equal
                            ' "005 - X" after trimming. If nothing matches, no item is selected.
                            For i = 0 To cmbTipoPagamento.Items.Count - 1
                                If cmbTipoPagamento.Items.Item(i).ToString.Trim = Format(rst4.Fields("id").Value, "000") & " - " & rst4.Fields("descricao").Value.ToString Then
                                    cmbTipoPagamento.SelectedIndex = i
                                    Exit For
                                End If
                            Next
                        End If
                    End If
                    ' rst4 is closed here because the bank-account query below reuses it.
                    rst4.Close()
                End If

                query = ""
                query = "SELECT * FROM `Conta_Corrente`"

                ' Bank, agency and account are all compared as quoted text. If no row matches, the
                ' bank fields keep whatever they held.
                query &= " WHERE Id_Banco = '" & rst.Fields("IdBanco").Value & "'"
                query += " And Id_Agencia = '" & rst.Fields("IdAgencia").Value.ToString & "' "
                query += " And Id = '" & rst.Fields("IdConta").Value.ToString & "' "

                If Consultar(query, rst4, True, True) Then
                    If rst4.RecordCount > 0 Then
                        Me.txtCodigoBanco.Text = rst4.Fields("Numero_Banco").Value
                        Me.txtAgencia.Text = rst4.Fields("Agencia").Value
                        Me.txtContaCorrente.Text = rst4.Fields("Conta_Corrente").Value
                    End If
                End If
                rst4.Close()

                ' Both code boxes show the same outras id, padded to five digits.
                Me.txtCodigo.Text = Format(rst.Fields("IdOutros").Value, "00000")
                Me.txtCodigoPrincipal.Text = Format(rst.Fields("IdOutros").Value, "00000")

                ' The document, cheque number and settlement date are set only when the value is
                ' non-empty. The date text is converted into the picker's date value.
                If Not String.IsNullOrEmpty(rst.Fields("Documento").Value.ToString) Then Me.txtNChequeDoc.Text = rst.Fields("Documento").Value.ToString
                If Not String.IsNullOrEmpty(rst.Fields("NumCheque").Value.ToString) Then Me.txtNDocTipoPgto.Text = rst.Fields("NumCheque").Value.ToString
                If Not String.IsNullOrEmpty(rst.Fields("Databaixa").Value.ToString) Then Me.dtpData.Value = rst.Fields("Databaixa").Value.ToString

                ' Unlike LocalizarVencReceb, this lookup overwrites the payee boxes
                ' unconditionally.
                If Not String.IsNullOrEmpty(rst.Fields("favorecido").Value.ToString) Then
                    query = ""
                    'a tabela menu fica no banco financeiro, mas a tabela fornecedor fica em outro banco
                    query = "select id, nome, conta_ctb from " & strBD_Fornecedor & ".fornecedor where id=" & rst.Fields("favorecido").Value & ""

                    If Consultar(query, rst2, True, True) Then
                        If rst2.RecordCount > 0 Then
                            Me.txtCodFavorecido.Text = Format(rst2.Fields("id").Value, "00000")
                            Me.txtDescricaoFavorecido.Text = rst2.Fields("nome").Value.ToString


                        End If
                    End If
                    rst2.Close()
                End If
                item1 = New ListViewItem

                ' The recordset is still on its first row because the header reads did not move
                ' it, so every row, the first included, becomes a list item.
                While rst.EOF <> True


                    item1 = Me.lvItem.Items.Add(Format(rst.Fields("IdLancamentos").Value, "00000"), 0)
                    item1.SubItems.Add(Format(rst.Fields("IdVencimentos").Value, "00000"))
                    item1.SubItems.Add(Format(rst.Fields("DataBaixa").Value, "dd/MM/yyyy"))
                    item1.SubItems.Add(rst.Fields("Documento").Value.ToString)
                    item1.SubItems.Add(rst.Fields("Observacoes").Value.ToString)
                    item1.SubItems.Add(Format(rst.Fields("ValorBaixa").Value, "Standard"))


                    ' Each value is formatted as "Standard" and then converted back to a number.
                    ' The box is rewritten on every pass, so it ends with the sum, e.g. 10 and 2.5
                    ' give 12.5.
                    valor_total += CDbl(Format(rst.Fields("ValorBaixa").Value, "Standard"))
                    Me.txtValorTotPagto.Text = CStr(valor_total)

                    ' The label is rewritten for each row, so only the last row's CBConcilia
                    ' decides whether "Conciliado" is shown.
                    If rst.Fields("CBConcilia").Value = "S" Then
                        Me.LblStatus.Text = "Conciliado"
                    Else
                        Me.LblStatus.Text = ""
                    End If

                    rst.MoveNext()
                End While
            End If
            ' Runs whenever the query succeeded, even when it returned no rows.
            ' LocalizarReceb_Lacto never calls it.
            PesquisarRastreamento()
        Else
            ' A failed Consultar is reported as a server connection error, and the method returns
            ' before rst.Close is reached.
            MsgBox("Não foi possível conectar ao Servidor.", vbCritical, "Erro")
            Exit Sub
        End If
        rst.Close()
    End Sub

    ''' <summary>
    ''' Same loading as LocalizarReceb, but keyed by the launch id. It does not read NumCheque or
    ''' CBConcilia, so the cheque number and the status label are not filled.
    ''' </summary>
    Public Sub LocalizarReceb_Lacto(ByVal id As Double)
        Dim query As String
        Dim rst As New ADODB.Recordset, rst2 As New ADODB.Recordset, rst3 As New ADODB.Recordset, rst4 As New ADODB.Recordset
        Dim item1 As New ListViewItem, valor_total As Double = 0

        LimparForm(Me)

        query = "Select Recebimentosbaixa.IdOutros, Recebimentosbaixa.IdVencimentos, Recebimentosbaixa.IdLancamentos, Recebimentosbaixa.DataBaixa, Recebimentosbaixa.ValorBaixa, Recebimentosbaixa.TipoPagamento, outras.Observacoes, outras.favorecido, outras.documento, outras.IdBanco, outras.IdAgencia, outras.IdConta, Outras.Simples"
        query += " From Recebimentosbaixa"
        query += " INNER Join outras ON Recebimentosbaixa.IdOutros = outras.IdOutra"
        ' A single launch can be settled through several outras records. The header still comes
        ' from the first returned row, while the list holds all of them.
        query += " Where Recebimentosbaixa.IdLancamentos = " & id & ""
        query += " and Outras.Simples = 'N'"

        If Consultar(query, rst, True, True) Then
            If rst.RecordCount > 0 Then
                If Not String.IsNullOrEmpty(rst.Fields("TipoPagamento").Value.ToString) Then
                    'carrega focus do combo de TIPO PAGAMENTO de acordo com o valor em TIPOPAGAMENTO
                    query = "Select * from Tipo_Pagamento where id = '" & Trim(rst.Fields("TipoPagamento").Value) & "'"
                    If Consultar(query, rst4, True, True) Then
                        If rst4.RecordCount > 0 Then
                            For i = 0 To cmbTipoPagamento.Items.Count - 1
                                If cmbTipoPagamento.Items.Item(i).ToString.Trim = Format(rst4.Fields("id").Value, "000") & " - " & rst4.Fields("descricao").Value.ToString Then
                                    cmbTipoPagamento.SelectedIndex = i
                                    Exit For
                                End If
                            Next
                        End If
                    End If
                    rst4.Close()
                End If

                query = ""
                query = "SELECT * FROM `Conta_Corrente`"

                query &= " WHERE Id_Banco = '" & rst.Fields("IdBanco").Value & "'"
                query += " And Id_Agencia = '" & rst.Fields("IdAgencia").Value.ToString & "' "
                query += " And Id = '" & rst.Fields("IdConta").Value.ToString & "' "

                If Consultar(query, rst4, True, True) Then
                    If rst4.RecordCount > 0 Then
                        Me.txtCodigoBanco.Text = rst4.Fields("Numero_Banco").Value
                        Me.txtAgencia.Text = rst4.Fields("Agencia").Value
                        Me.txtContaCorrente.Text = rst4.Fields("Conta_Corrente").Value
                    End If
                End If
                rst4.Close()

                Me.txtCodigo.Text = Format(rst.Fields("IdOutros").Value, "00000")
                Me.txtCodigoPrincipal.Text = Format(rst.Fields("IdOutros").Value, "00000")

                If Not String.IsNullOrEmpty(rst.Fields("Documento").Value.ToString) Then Me.txtNChequeDoc.Text = rst.Fields("Documento").Value.ToString
                If Not String.IsNullOrEmpty(rst.Fields("Databaixa").Value.ToString) Then Me.dtpData.Value = rst.Fields("Databaixa").Value.ToString

                If Not String.IsNullOrEmpty(rst.Fields("favorecido").Value.ToString) Then
                    query = ""
                    'a tabela menu fica no banco financeiro, mas a tabela fornecedor fica em outro banco
                    query = "select id, nome, conta_ctb from " & strBD_Fornecedor & ".fornecedor where id=" & rst.Fields("favorecido").Value & ""

                    If Consultar(query, rst2, True, True) Then
                        If rst2.RecordCount > 0 Then
                            Me.txtCodFavorecido.Text = Format(rst2.Fields("id").Value, "00000")
                            Me.txtDescricaoFavorecido.Text = rst2.Fields("nome").Value.ToString


                        End If
                    End If
                    rst2.Close()
                End If
                item1 = New ListViewItem

                While rst.EOF <> True


                    item1 = Me.lvItem.Items.Add(Format(rst.Fields("IdLancamentos").Value, "00000"), 0)
                    item1.SubItems.Add(Format(rst.Fields("IdVencimentos").Value, "00000"))
                    item1.SubItems.Add(Format(rst.Fields("DataBaixa").Value, "dd/MM/yyyy"))
                    item1.SubItems.Add(rst.Fields("Documento").Value.ToString)
                    item1.SubItems.Add(rst.Fields("Observacoes").Value.ToString)
                    item1.SubItems.Add(Format(rst.Fields("ValorBaixa").Value, "Standard"))


                    ' Same running total as in LocalizarReceb: the box ends with the sum of every
                    ' listed ValorBaixa.
                    valor_total += CDbl(Format(rst.Fields("ValorBaixa").Value, "Standard"))
                    Me.txtValorTotPagto.Text = CStr(valor_total)

                    rst.MoveNext()
                End While
            End If
        Else
            MsgBox("Não foi possível conectar ao Servidor.", vbCritical, "Erro")
            Exit Sub
        End If
        rst.Close()
    End Sub

    ''' <summary>
    ''' Opens the supplier search with "LocalizarFavorecido" as the name passed for the result,
    ''' restricted by the condition fornecedor=1 and ativo=1.
    ''' </summary>
    Private Sub btnPesqFavorecido_Click(sender As Object, e As EventArgs) Handles btnPesqFavorecido.Click
        PesquisarFornecedor(Me, "LocalizarFavorecido", "fornecedor=1 and ativo=1")
    End Sub
End Class
End Namespace
