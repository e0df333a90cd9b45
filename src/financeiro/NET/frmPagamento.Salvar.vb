' Holds the payment form's list-building and save logic. AdicionarVariosPagto appends one entry to
' lvItem and re-totals. The Save button runs Salvar, which checks its conditions in order and
' calls SalvarPagamento only when all of them pass.
Imports Modulos
Imports Modulos.classPrincipal

Namespace Financeiro.NET
Partial Public Class frmPagamento
    Inherits System.Windows.Forms.Form

    Public Sub AdicionarVariosPagto(ByVal IdLan As Integer,
                                    ByVal IdVenc As Integer,
                                    ByVal DataVenc As String,
                                    ByVal Documento As String,
                                    ByVal Historico As String,
                                    ByVal ValorPagto As Double,
                                    ByVal CodForn As Integer,
                                    ByVal Origem As String,
                                    ByVal Juros As Double,
                                    ByVal Desconto As Double,
                                    ByVal Taxa As Double)

        Dim itmX As New ListViewItem()

        itmX = lvItem.Items.Add(IdLan)
        itmX.SubItems.Add(IdVenc)
        itmX.SubItems.Add(DataVenc)
        itmX.SubItems.Add(Documento)

        ' The history column is built from txtDescricaoFavorecido as it stands after this lookup
        ' with CodForn.
        LocalizarFavorecido(CodForn)

        itmX.SubItems.Add(GetConfig("historico.pagto") & Documento & " - " & UCase(txtDescricaoFavorecido.Text))
        ' The payment value fills two adjacent columns, each formatted as "Standard", meaning
        ' thousands separators and two decimals.
        itmX.SubItems.Add(Format(ValorPagto, "Standard"))
        itmX.SubItems.Add(Format(ValorPagto, "Standard"))
        itmX.SubItems.Add(Format(Juros, "Standard"))
        itmX.SubItems.Add(Format(Desconto, "Standard"))
        itmX.SubItems.Add(Format(Taxa, "Standard"))

        FrmOrigem = Origem

        ' Totals are recomputed after every added row, so they always include the new entry.
        TotalizarPagto()

    End Sub

    Private Sub BttSalvar_Click(sender As Object, e As System.EventArgs) Handles BttSalvar.Click
        Salvar()
    End Sub

    Private Sub Salvar()

        Dim strTeste As String

        strTeste = TestarCampos((New Control() {txtCodigoBanco, txtAgencia, txtContaCorrente, dtpData, cmbTipoPagamento}))

        If strTeste.Length > 0 Then

            MsgBox(strTeste, MsgBoxStyle.Exclamation, "Informação requerida")

        Else

            ' Characters 7–10 and 4–5 of the date text give year then month (yyyyMM) when the text
            ' is day/month/year. Saving stops if the open period is later than that month.
            If intAnoMesAberto > CStr(Mid(dtpData.Value, 7, 4) & Mid(dtpData.Value, 4, 2)) Then
                MsgBox("O lote está fechado, verifique na contabilidade!", MsgBoxStyle.Exclamation)
                dtpData.Focus()
                Exit Sub
            End If

            ' Any text in LblStatus marks the payment as reconciled and blocks saving.
            If LblStatus.Text <> "" Then
                MsgBox("Pagto já conciliado, verifique!", MsgBoxStyle.Exclamation)
            Else
                If lvItem.Items.Count = 0 Then
                    MsgBox("Adicione um Lançamento na lista!", MsgBoxStyle.Exclamation)
                Else
                    ' An empty payee code becomes 0 before saving.
                    If txtCodFavorecido.Text = "" Then txtCodFavorecido.Text = 0

                    SalvarPagamento()

                End If
            End If

        End If

    End Sub

End Class
End Namespace
