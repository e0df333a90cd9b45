' Generates monthly budget entries from the average of payables' cost-center allocations over a
' chosen date range, and deletes budget entries by date. Saving reads every allocation whose
' inclusion date falls in the range, scales each amount to a 30-day month and inserts one
' orcamento row per allocation, tagged with the range and the current user. Deleting counts the
' budget rows whose Data falls in the same range, asks for confirmation and removes them. Delete
' is enabled only while the period checkbox is ticked, and both action buttons stay disabled for
' the IdConsulta profile.
Imports Modulos

Namespace Financeiro.NET
Public Class frmOrcamentoMedia
    Private Sub btSalvar_Click(sender As Object, e As EventArgs) Handles btSalvar.Click
        Call SalvarOrcamento()
    End Sub

    Private Sub SalvarOrcamento()

        ' The history text is required because it becomes the Descricao of every inserted row, so
        ' blank or whitespace-only input stops before any query runs.
        If Trim(txtHistorico.Text) = "" Then
            MsgBox("Informe o histórico do lançamento!", MsgBoxStyle.Exclamation)
            txtHistorico.Focus()
            Exit Sub
        End If

        Dim strSql As String = ""

        Dim rsOrcamento As New ADODB.Recordset
        Dim rsPagar As New ADODB.Recordset

        ' DISTINCT collapses the repeated rows the join with PagarValor yields when a payable has
        ' several value rows, since no PagarValor column is selected. The filter uses the
        ' allocation's own DataInclusao.
        strSql = " SELECT DISTINCT centro_custo.id_string, centro_custo.Descricao , pagarcentrocusto.ValorCentroCusto AS Total, pagarcentrocusto.IdCentroCusto, Pagar.IdLancamento "
        strSql += "  FROM (Pagar INNER JOIN PagarValor ON Pagar.IdLancamento = PagarValor.IdLancamento) "
        strSql += "	INNER JOIN pagarcentrocusto  ON Pagar.IdLancamento = pagarcentrocusto.IdLancamento  "
        strSql += "	INNER JOIN centro_custo ON centro_custo.Id = pagarcentrocusto.IdCentroCusto	"
        strSql += " WHERE pagarcentrocusto.DataInclusao BETWEEN '" & Format(dtpInicioMedia.Value, "yyyy-MM-dd") & "' And '" & Format(dtpFimMedia.Value, "yyyy-MM-dd") & "'"

        If classMySQL.Consultar(strSql, rsPagar, True, True) Then
            If rsPagar.RecordCount > 0 Then

                Dim valor As Double
                ' The day count is inclusive: a range from the 1st to the 10th gives DateDiff 9,
                ' plus 1 is 10 days.
                Dim media As Double = DateDiff("d", dtpInicioMedia.Value, dtpFimMedia.Value)
                media = media + 1

                While Not rsPagar.EOF
                    ' Scales the allocation to a 30-day month, rounded to two decimals by Format:
                    ' a Total of 500 over 10 days gives 500 / 10 * 30 = 1500.00.
                    valor = Format(((rsPagar.Fields("Total").Value / media) * 30), "#,##0.00")

                    ' One row is inserted per allocation, so a cost center with several
                    ' allocations gets several budget rows, not one summed row. Backslashes and
                    ' single quotes are doubled so text values stay inside their SQL literals.
                    strSql = " INSERT orcamento set "
                    strSql += " Data = '" & Format(dtDataLancamento.Value, "yyyy-MM-dd") & "', "
                    strSql += " Descricao = '" & Replace(Replace(Trim(txtHistorico.Text), "\", "\\"), "'", "''") & "', "
                    strSql += " Fornecedor = '0', "
                    strSql += " CentroCusto = '" & Replace(Replace(Trim(rsPagar.Fields("id_string").Value.ToString), "\", "\\"), "'", "''") & "', "
                    strSql += " Media = 'S', "
                    strSql += " MediaData1 = '" & Format(dtpInicioMedia.Value, "yyyy-MM-dd") & "', "
                    strSql += " MediaData2 = '" & Format(dtpFimMedia.Value, "yyyy-MM-dd") & "', "
                    strSql += " Valor = '" & classPrincipal.SetDoubleMySql(valor) & "', "
                    strSql += " DataInclusao = Now(), "
                    strSql += " IdUsuario = " & classPrincipal.usuario.id & " "

                    classMySQL.Executar(strSql, True, True, 0)

                    rsPagar.MoveNext()

                End While


                ' Clearing the history forces new text before another save. When the query returns
                ' no rows, nothing is inserted and no message appears.
                txtHistorico.Text = ""
                MsgBox("Registro salvo com sucesso.", MsgBoxStyle.Information, "Salvo.")

            End If
        End If

    End Sub

    Private Sub ExcluirOrcamento()

        Dim strSql As String = ""

        Dim rsOrcamento As New ADODB.Recordset

        ' The count comes first so the user is told when nothing matches instead of confirming an
        ' empty delete. The range applies to the budget Data, not to the MediaData1/MediaData2
        ' values written on save.
        strSql = " SELECT * FROM Orcamento WHERE Data  BETWEEN '" & Format(dtpInicioMedia.Value, "yyyy-MM-dd") & "' And '" & Format(dtpFimMedia.Value, "yyyy-MM-dd") & "'"

        If classMySQL.Consultar(strSql, rsOrcamento, True, True) Then
            If rsOrcamento.RecordCount > 0 Then

                If MsgBox("Tem certeza que deseja excluir os Orçamentos no período De:" & Format(dtpInicioMedia.Value, "dd/MM/yyyy") & " até " & Format(dtpFimMedia.Value, "dd/MM/yyyy") & " ?", vbQuestion + vbYesNo) = vbYes Then

                    strSql = " DELETE FROM Orcamento WHERE Data  BETWEEN '" & Format(dtpInicioMedia.Value, "yyyy-MM-dd") & "' And '" & Format(dtpFimMedia.Value, "yyyy-MM-dd") & "'"

                    classMySQL.Executar(strSql, True, True, 0)

                    MsgBox("Registros excluídos com sucesso.", MsgBoxStyle.Information, "Exclusão")

                End If

            Else
                MsgBox("Não há registros para excluir.", MsgBoxStyle.Information, "Atenção")
            End If
        End If

    End Sub

    Private Sub btFechar_Click(sender As Object, e As EventArgs) Handles btFechar.Click
        Me.Close()
    End Sub

    Private Sub btExcluir_Click(sender As Object, e As EventArgs) Handles btExcluir.Click
        Call ExcluirOrcamento()
    End Sub

    Private Sub chkExcluirPeriodo_CheckedChanged(sender As Object, e As EventArgs) Handles chkExcluirPeriodo.CheckedChanged
        If chkExcluirPeriodo.Checked Then
            ' Ticking the box enables deletion only for profiles other than IdConsulta, and
            ' unticking always disables it.
            btExcluir.Enabled = (classPrincipal.usuario.perfil_menus <> IdConsulta)
        Else
            btExcluir.Enabled = False
        End If
    End Sub

    Private Sub frmOrcamentoMedia_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                ' Enter moves focus to the next control like Tab; for keys typed in child controls
                ' this handler runs only when the form's KeyPreview is on.
                SendKeys.Send("{Tab}")
        End Select
    End Sub

    Private Sub frmOrcamentoMedia_Load(sender As Object, e As EventArgs) Handles Me.Load
        If classPrincipal.usuario.perfil_menus = IdConsulta Then
            btSalvar.Enabled = False
            btExcluir.Enabled = False
        End If

    End Sub
End Class
End Namespace
