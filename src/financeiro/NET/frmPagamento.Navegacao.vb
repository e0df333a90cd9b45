' Navigates between payment records and fills the payment entry from an open installment. The
' previous and next buttons find the neighbouring IdOutros in vencimentosbaixa, joined to outros
' and limited to Simples = 'N', relative to the code in txtCodigoPrincipal, then pass it to
' LocalizarPagto. Pressing Enter in txtIdLan clears the installment fields and calls
' LocalizarLancamentoPagar. That method chains three queries: the open installment, then the
' payable record, then the supplier from a separate database. Changing the payment type turns the
' cheque-number field on or off.
Imports Financeiro.NET
Imports Modulos
Imports ADODB
Imports Apoio
Imports System.Linq


Namespace Financeiro.NET
Partial Public Class frmPagamento
    Inherits System.Windows.Forms.Form

    'Botão anterior
    Private Sub btAnterior_Click(sender As Object, e As EventArgs) Handles btAnterior.Click
        ' idAtual stays 0 when the code box is empty, so the check below matches only a record
        ' whose id is 0.
        Dim idAtual As Double = 0
        Dim qy As String
        If (txtCodigoPrincipal.Text.Length > 0) Then
            idAtual = CDbl(txtCodigoPrincipal.Text)
            ' Strictly lower ids in descending order with limit 1 give the immediate predecessor;
            ' with ids 100 and 115 and current 120, the result is 115.
            qy = "Select vencimentosbaixa.IdOutros as regLancamento From vencimentosbaixa INNER Join outros ON vencimentosbaixa.IdOutros = outros.IdOutro Where vencimentosbaixa.IdOutros < " + Trim(idAtual) + " and Outros.Simples = 'N' order by vencimentosbaixa.IdOutros desc limit 1"
        Else
            ' With no record loaded, this jumps to the lowest id, the first record.
            qy = "Select vencimentosbaixa.IdOutros as regLancamento From vencimentosbaixa INNER Join outros ON vencimentosbaixa.IdOutros = outros.IdOutro Where Outros.Simples = 'N' order by vencimentosbaixa.IdOutros limit 1"
        End If


        Dim rs As Recordset = New Recordset
        ' The recordset is closed only when Consultar returns True.
        If (classMySQL.Consultar(qy, rs, True, True)) Then
            If (rs.RecordCount > 0) Then
                ' Avoids reloading the record already on screen; otherwise the found id is loaded.
                If (rs.Fields("regLancamento").Value = idAtual) Then
                    MsgBox("Nenhum registro anterior.", MsgBoxStyle.Information, "Primeiro registro")
                Else
                    LocalizarPagto(rs.Fields("regLancamento").Value)
                End If
            Else
                MsgBox("Nenhum registro anterior.", MsgBoxStyle.Information, "Primeiro registro")
            End If
            rs.Close()
        End If
    End Sub

    'Botão próximo
    Private Sub btProximo_Click(sender As Object, e As EventArgs) Handles btProximo.Click
        Dim idAtual As Double = 0
        Dim qy As String

        If (txtCodigoPrincipal.Text.Length > 0) Then
            idAtual = CDbl(txtCodigoPrincipal.Text)
            ' Mirrors the previous button: strictly higher ids in ascending order give the
            ' successor; from 100 with ids 115 and 130 it picks 115.
            qy = "Select vencimentosbaixa.IdOutros as regLancamento From vencimentosbaixa INNER Join outros ON vencimentosbaixa.IdOutros = outros.IdOutro Where vencimentosbaixa.IdOutros > " + Trim(idAtual) + " and Outros.Simples = 'N' order by vencimentosbaixa.IdOutros limit 1"
        Else
            ' With no record loaded, this jumps to the highest id, the last record.
            qy = "Select vencimentosbaixa.IdOutros as regLancamento From vencimentosbaixa INNER Join outros ON vencimentosbaixa.IdOutros = outros.IdOutro Where Outros.Simples = 'N' order by vencimentosbaixa.IdOutros desc limit 1"
        End If

        Dim rs As Recordset = New Recordset
        If (classMySQL.Consultar(qy, rs, True, True)) Then
            If (rs.RecordCount > 0) Then
                ' Same guard as the previous button, so reaching the end shows the last-record
                ' message.
                If (rs.Fields("regLancamento").Value = idAtual) Then
                    MsgBox("Nenhum registro posterior.", MsgBoxStyle.Information, "Último registro")
                Else
                    LocalizarPagto(rs.Fields("regLancamento").Value)
                End If
            Else
                MsgBox("Nenhum registro posterior.", MsgBoxStyle.Information, "Último registro")
            End If
            rs.Close()
        End If
    End Sub


    Private Sub cmbTipoPagamento_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbTipoPagamento.SelectedIndexChanged
        ' Each change resets the label and clears and disables the number field. Only a type whose
        ' text contains "cheque", case-insensitively, enables it again: "Cheque pré" enables it,
        ' "Dinheiro" does not.
        lblNDocTipoPgto.Text = "Nº Cheque:"
        txtNDocTipoPgto.Text = ""
        txtNDocTipoPgto.Enabled = False
        Dim tipo As String = cmbTipoPagamento.Text.Trim
        If tipo.ToLower.Contains("cheque") Then
            txtNDocTipoPgto.Enabled = True
        End If
    End Sub

    Private Sub txtIdLan_KeyDown(sender As Object, e As KeyEventArgs) Handles txtIdLan.KeyDown
        ' Acts only on Enter and only when a launch id has been typed.
        If txtIdLan.Text <> "" And e.KeyCode = Keys.Enter Then
            Dim campos() As Control = {txtCodigoBanco, txtAgencia, txtContaCorrente}
            Dim resultCampos As String = classPrincipal.TestarCampos(campos)
            Dim grid As String
            grid = ""
            For Each item As ListViewItem In lvItem.Items
                grid = grid + "'" + item.Text + "', "
            Next
            ' The trailing '' closes the quoted list; items 10 and 12 give "'10', '12', ''".
            grid = grid + "''"
            ' The fields are cleared first, so a lookup that finds nothing leaves them empty
            ' instead of showing the previous installment.
            txtIdVenc.Text = ""
            txtVenc.Text = ""
            txtDoc.Text = ""
            txtValorLanc.Text = ""
            txtValorPagto.Text = ""
            txtHistorico.Text = ""

            ' CDbl raises an error if the text is not numeric.
            LocalizarLancamentoPagar(CDbl(txtIdLan.Text))
        End If
    End Sub

    Public Sub LocalizarLancamentoPagar(id As Double)
        Dim qy As String
        Dim rs As Recordset = New Recordset
        Dim rs1 As Recordset = New Recordset
        Dim rsFor As Recordset = New Recordset
        ' Only unfinished installments are read; if there are several, the fields come from the
        ' first row returned.
        qy = "SELECT * FROM `vencimentos` WHERE IdLancamentos = " & id & " AND finalizado = 'N' "
        If classMySQL.Consultar(qy, rs, True, True) Then
            ' Ids are padded to five digits (42 becomes "00042"), and ValorPagar fills both the
            ' original and the payment value in Standard format.
            If rs.RecordCount > 0 Then
                'carregando o idlançamento
                txtIdLan.Text = Format(rs.Fields("IdLancamentos").Value, "00000")
                'carregando o número do vencimento
                txtIdVenc.Text = Format(rs.Fields("IdVencimentos").Value, "00000")
                'carregando a data de vencimento
                txtVenc.Text = Format(rs.Fields("DataVencimento").Value, "dd/MM/yyyy")
                'carregando o número do documento
                txtDoc.Text = rs.Fields("Documento").Value.ToString
                'carregando o valor original
                txtValorLanc.Text = Format(rs.Fields("ValorPagar").Value, "Standard")
                'carregando o valor a ser pago
                txtValorPagto.Text = Format(rs.Fields("ValorPagar").Value, "Standard")
                qy = ""
                ' The payable record for this launch supplies the supplier id used next.
                qy = "SELECT * FROM `Pagar` Where `IdLancamento` = " & rs.Fields("IdLancamentos").Value & ""
                If classMySQL.Consultar(qy, rs1, True, True) Then
                    If rs1.RecordCount > 0 Then
                        qy = ""
                        ' The supplier table is read from the database named in
                        ' classPrincipal.strBD_Fornecedor.
                        qy = "SELECT id, nome, conta_ctb from " & classPrincipal.strBD_Fornecedor & ".fornecedor where id=" & rs1.Fields("Fornecedor").Value & ""

                        If classMySQL.Consultar(qy, rsFor, True, True) Then
                            If rsFor.RecordCount > 0 Then
                                'carregando o código e a descrição do fornecedor
                                If txtCodFavorecido.Text = "" Then
                                    ' Code and name are filled only when no payee is set, so a
                                    ' payee already chosen is kept, while the ledger account is
                                    ' always overwritten.
                                    txtCodFavorecido.Text = Format(rsFor.Fields("id").Value, "00000") 'Código Fornec.
                                    txtDescricaoFavorecido.Text = rsFor.Fields("nome").Value.ToString 'Nome Fornecedor.
                                End If
                                'carregando a conta contábil do fornecedor
                                txtContaContabilFor.Text = rsFor.Fields("conta_ctb").Value.ToString 'Conta Contábil.
                            End If

                        End If
                        ' After this, the history is built from the configured "historico.pagto"
                        ' prefix, the document number and the payee name in upper case, and only
                        ' when a payable row exists.
                        rsFor.Close()
                        'carregando o histórico padrão de lançamento de pagamento
                        txtHistorico.Text = classPrincipal.GetConfig("historico.pagto", Nothing, "", "") & txtDoc.Text & " - " & UCase(txtDescricaoFavorecido.Text)

                    End If
                End If
                ' rs1 is closed whenever an installment was found; rs is closed last in every
                ' case.
                rs1.Close()
            End If
        End If
        rs.Close()
    End Sub


End Class
End Namespace
