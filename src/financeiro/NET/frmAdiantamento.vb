' Shows open advance payments with their settlement records, filtered by an optional
' settlement-date range, document number and supplier name. The list is filled when the form
' loads, and again after it is cleared whenever either search button is clicked. The supplier
' search button passes this form and the name of LocalizarFavorecido to the shared search, and
' that method fills the supplier box used as a filter. Pressing Enter moves focus like Tab.
Imports Modulos

Namespace Financeiro.NET
Public Class frmAdiantamento
    Private Sub frmAdiantamento_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        Select e.KeyCode
            Case Keys.Enter
                ' Turns Enter into Tab so the user can move through the fields with Enter.
                System.Windows.Forms.SendKeys.Send("{Tab}")
        End Select
    End Sub

    Private Sub frmAdiantamento_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load


        Call PreencherListaAdiantamento()


    End Sub

    Public Sub LocalizarFavorecido(ByVal id As Double)
        Dim strSQL As String
        Dim Rst As New ADODB.Recordset
        strSQL = "select nome, conta_ctb from " & classPrincipal.strBD_Fornecedor & ".fornecedor where id=" & id
        ' Cleared first so an id with no matching supplier leaves the box empty instead of showing
        ' the last name.
        txtFornecedor.Text = ""

        If classMySQL.Consultar(strSQL, Rst, True, True) Then
            If Rst.RecordCount > 0 Then
                txtFornecedor.Text = Rst!nome.Value.ToString
            End If
            Rst.Close()
        End If

    End Sub


    Private Sub PreencherListaAdiantamento()
        Dim Rst As New ADODB.Recordset
        Dim strSQL As String = ""

        strSQL = "SELECT Adiantamento.ValorDocumento, Adiantamento.IdLancamento, Vencimentosbaixa.IdLancamentos, Vencimentosbaixa.Databaixa, Adiantamento.NumeroDocumento, Adiantamento.Descricao, Adiantamento.Finalizado, Vencimentosbaixa.Valorbaixa, Adiantamento.Fornecedor, fornec.nome as NomeFornecedor "
        strSQL = strSQL & " FROM Adiantamento INNER JOIN Vencimentosbaixa ON Adiantamento.IdLancamento = Vencimentosbaixa.IdLancamentos "
        strSQL = strSQL & " LEFT JOIN " & classPrincipal.strBD_Fornecedor & ".`fornecedor` fornec ON Adiantamento.Fornecedor = fornec.Id "
        strSQL = strSQL & " Where Adiantamento.Finalizado = 'N' "

        ' Slashes are removed and the text trimmed, so a box holding only separators, such as "  /
        ' /    ", counts as empty. The date filter applies only when both boxes have content; with
        ' just one filled, no date filter is added.
        If Len(Trim(Replace(txtDt_inicio.Text, "/", ""))) > 0 And Len(Trim(Replace(txtDt_fim.Text, "/", ""))) > 0 Then
            ' An invalid date stops here without querying, leaving the list as the caller cleared
            ' it.
            If Not IsDate(txtDt_inicio.Text) Or Not IsDate(txtDt_fim.Text) Then
                MsgBox("Data inválida.", MsgBoxStyle.Exclamation)
                Exit Sub
            End If

            ' Both dates are rewritten as yyyy-MM-dd, and BETWEEN includes both end days.
            strSQL = strSQL & " And Vencimentosbaixa.Databaixa BETWEEN """ & Format(Convert.ToDateTime(txtDt_inicio.Text), "yyyy-MM-dd") & """ AND """ & Format(Convert.ToDateTime(txtDt_fim.Text), "yyyy-MM-dd") & """ "

        End If

        strSQL = strSQL & " And FinalizadoAdiantamento = 'N'"

        If Trim(txtNumeroDocumento.Text) <> "" Then
            ' Backslashes and single quotes are doubled so the text stays inside the quoted LIKE
            ' pattern, e.g. O'Brien becomes O''Brien. The % marks on each side match the text
            ' anywhere in the field.
            strSQL = strSQL & " And Adiantamento.NumeroDocumento Like '%" & Replace(Replace(Trim(txtNumeroDocumento.Text), "\", "\\"), "'", "''") & "%' "
        End If

        If Trim(txtFornecedor.Text) <> "" Then
            ' The name comes from the LEFT JOIN, so rows with no supplier drop out whenever this
            ' filter is set.
            strSQL = strSQL & " And fornec.nome Like '%" & Replace(Replace(txtFornecedor.Text, "\", "\\"), "'", "''") & "%' "
        End If

        strSQL = strSQL & " ORDER BY Vencimentosbaixa.Databaixa "

        If classMySQL.Consultar(strSQL, Rst, True, True) Then
            Dim vLinha As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem

            If Rst.RecordCount > 0 Then

                While Not Rst.EOF
                    ' The id is zero-padded to five digits, e.g. 42 shows as 00042.
                    vLinha = lvListaContasPagar.Items.Add(Format(Rst.Fields("IdLancamento").Value, "00000"), 0)
                    vLinha.SubItems.Add(Format(Rst.Fields("Databaixa").Value, "dd/MM/yyyy"))
                    vLinha.SubItems.Add(Rst!NumeroDocumento.Value.ToString)
                    vLinha.SubItems.Add(Rst!Descricao.Value.ToString)
                    ' The "Standard" format gives thousand separators and two decimals.
                    vLinha.SubItems.Add(Format(Rst!ValorDocumento.Value, "Standard"))

                    If Not IsDBNull(Rst!NomeFornecedor.Value.ToString) Then
                        vLinha.SubItems.Add(Rst!NomeFornecedor.Value.ToString)
                    Else
                        vLinha.SubItems.Add("")
                    End If

                    vLinha.ForeColor = Color.Blue
                    Rst.MoveNext()
                End While

            End If
        End If
        Rst.Close()

    End Sub

    Private Sub btLocalizarFornecedor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btLocalizarFornecedor.Click
        modPesquisa.PesquisarFornecedor(Me, "LocalizarFavorecido", "fornecedor=1 And ativo=1")
    End Sub

    Private Function LimpaListaContasAPagar()

        ' Iterates over a copied array so items can be removed without changing the collection
        ' being enumerated.
        For Each item In Me.lvListaContasPagar.Items.Cast(Of ListViewItem)().ToArray()
            item.Remove()
        Next

    End Function

    Private Sub btnPesquisa_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPesquisa.Click
        ' Cleared first because PreencherListaAdiantamento only appends rows.
        Call LimpaListaContasAPagar()
        Call PreencherListaAdiantamento()
    End Sub

    Private Sub btFechar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btFechar.Click
        Me.Close()
    End Sub


    Private Sub btPesquisar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btPesquisar.Click
        Call LimpaListaContasAPagar()
        Call PreencherListaAdiantamento()
    End Sub

End Class
End Namespace
