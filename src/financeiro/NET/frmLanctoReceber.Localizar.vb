' Loads, edits and deletes an entry kept in the `receber` table, along with its cost lines, due
' dates and cost-centre splits. LocalizarLanctoReceber fills the header fields and three list
' views. Each lookup box either resolves a typed code through a public Localizar method or opens a
' search dialog, which is given that method's name and an `ativo=1` filter. Fornecedor_Associado
' is form-level state. LocalizarLanctoReceber sets it from the supplier row, and TotalizarLanctos
' reads it to decide how the PIS and COFINS fields are filled. Money values are handled as text
' with comma decimals and "Standard" formatting.
Imports ADODB
Imports System.Windows.Forms
Imports Modulos.classPrincipal
Imports Modulos.modPrincipal
Imports Modulos.modLocal
Imports Modulos.classMySQL
Imports Modulos.classExcel
Imports GemBox.Spreadsheet
Imports Modulos.ClassArquivo
Imports System.Data.OleDb
Imports CrystalDecisions.CrystalReports.Engine

Namespace Financeiro.NET
Partial Public Class frmLanctoReceber
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Resolves a history code into the code and description boxes. The description it builds also
    ''' takes in the current document number and supplier name, so those should be filled before
    ''' this runs.
    ''' </summary>
    Public Sub LocalizarHistorico(ByVal id As Double)

        Dim strSQL As String
        Dim adorst As New ADODB.Recordset

        ' The query reads from the accounting database named by strBD_Contab. Only rows with
        ' ativo=1 match, so an inactive code behaves exactly like a missing one.
        strSQL = "Select descricao from " & strBD_Contab & ".historico_padrao where id=" & id & " And ativo=1"

        '.historico_padrao pertence ao banco de dados contabilidade
        txtCodigoHistorico.Text = ""
        ' Both boxes are cleared before the query runs. A failed query or an empty result
        ' therefore leaves them blank instead of showing the previous history.
        txtDescricaoHistorico.Text = ""
        If Consultar(strSQL, adorst) Then
            If adorst.RecordCount > 0 Then
                txtCodigoHistorico.Text = Format(id, "00000")
                ' For example, id 42 with descricao "venda", document "123" and supplier "abc"
                ' gives code "00042" and description "VENDA 123 - ABC".
                txtDescricaoHistorico.Text = UCase(adorst.Fields("descricao").Value.ToString() & " " & txtNumeroDocumento.Text & " - " & txtDescricaoFornecedor.Text)
            Else
            End If
        Else
        End If

    End Sub

    Private Sub txtDescricaoHistorico_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDescricaoHistorico.GotFocus
        ' The sender is late-bound here, so this relies on the sender being the text box.
        ' Selecting all lets typing replace the whole description.
        sender.SelectAll()
    End Sub

    Private Sub txtDescricaoHistorico_KeyDown(sender As Object, e As KeyEventArgs) Handles txtDescricaoHistorico.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter is suppressed so it adds no line break to the description. Focus then moves on
            ' to the complement box.
            e.SuppressKeyPress = True
            txtComplementoHistorico.Select()
        End If
    End Sub

    Private Sub txtDescricaoHistorico_LostFocus(sender As Object, e As EventArgs) Handles txtDescricaoHistorico.LostFocus
        ' Line breaks are removed before uppercasing, so the stored description stays on one line
        ' even if text with CR/LF was pasted in.
        txtDescricaoHistorico.Text = UCase(txtDescricaoHistorico.Text.Replace(vbCr, "").Replace(vbLf, ""))
    End Sub

    Private Sub txtCodigoHistorico_KeyDown(sender As Object, e As KeyEventArgs) Handles txtCodigoHistorico.KeyDown
        If e.KeyCode = Keys.F3 Then
            ' The search is given this form, the name of its public LocalizarHistorico method and
            ' a filter limiting results to active history rows.
            Call PesquisarHistorico(Me, "LocalizarHistorico", "ativo=1")
        ElseIf e.KeyCode = Keys.Enter And txtCodigoHistorico.Text.Length > 0 Then
            ' The typed text is converted to the Double parameter. An unknown code simply leaves
            ' both history boxes empty.
            LocalizarHistorico(txtCodigoHistorico.Text)
        End If
    End Sub

    Private Sub btLocalizarHistorico_Click(sender As Object, e As EventArgs) Handles btLocalizarHistorico.Click
        Call PesquisarHistorico(Me, "LocalizarHistorico", "ativo=1")
    End Sub

    Private Sub btLimparHistorico_Click(sender As Object, e As EventArgs) Handles btLimparHistorico.Click
        txtCodigoHistorico.Text = ""
        txtDescricaoHistorico.Text = ""
    End Sub

    Private Sub txtCodigo_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles txtCodigo.KeyPress
        SomenteInteger(e.KeyChar, txtCodigo, False)
    End Sub

    Private Sub txtCodigo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCodigo.KeyDown
        If e.KeyCode = Keys.Enter And txtCodigo.Text.Length > 0 Then
            ' Enter moves focus on whether or not a code was typed, since the later Enter branch
            ' does the same thing. Typing a code does not load the entry; only a pick through the
            ' F3 search does.
            SelectNextControl(ActiveControl, True, True, True, True)
        ElseIf e.KeyCode = Keys.F3 Then
            Call PesquisarLanctoReceber(Me, "LocalizarLanctoReceber")
        ElseIf e.KeyCode = Keys.Enter Then
            SelectNextControl(ActiveControl, True, True, True, True)
        End If

    End Sub

    ''' <summary>
    ''' Rebuilds the whole form from one stored entry: header and supplier, document type, cost
    ''' lines, due dates, cost centres, then the trail. When the id is not found, the form is
    ''' cleared and a message is shown.
    ''' </summary>
    Public Sub LocalizarLanctoReceber(ByVal id As Double)

        Dim adorst As New ADODB.Recordset
        Dim llvItem As New ListViewItem
        Dim llvItemVenc As New ListViewItem
        Dim llvItemCentroCusto As New ListViewItem
        Dim strSQL As String

        ' The form is cleared first so nothing from a previous entry survives. Auto accounting is
        ' checked again afterwards, as BttNovo does for a new entry.
        LimparForm(Me)
        chkContabilAuto.Checked = True
        ' Only rows with Simples = 'N' are loaded. Deletion uses the same filter, so entries with
        ' any other flag are neither shown nor deleted here.
        strSQL = "SELECT * FROM `receber` Where IdLancamento = '" & Trim(id) & "' And Simples = 'N' "
        If Consultar(strSQL, adorst) Then
            If adorst.RecordCount > 0 Then
                txtCodigoPrincipal.Text = Format(adorst.Fields("IdLancamento").Value, "00000")
                txtCodigo.Text = Format(adorst.Fields("IdLancamento").Value, "00000")
                ' A null column turns into an empty string through ToString. Such columns are
                ' skipped, so their controls keep the blank value set by LimparForm.
                If Not String.IsNullOrEmpty(adorst.Fields("NumeroDocumento").Value.ToString) Then
                    txtNumeroDocumento.Text = adorst.Fields("NumeroDocumento").Value.ToString
                End If
                If Not String.IsNullOrEmpty(adorst.Fields("DataLancamento").Value.ToString) Then
                    dtpDataLancamento.Value = (adorst.Fields("DataLancamento").Value.ToString)
                End If
                If Not String.IsNullOrEmpty(adorst.Fields("Fornecedor").Value.ToString) Then
                    Dim strFornecedor As String
                    ' The supplier comes from the database named by strBD_Fornecedor. Its
                    ' associado flag drives the tax calculation later.
                    strFornecedor = "select id, nome, conta_ctb, associado from " & strBD_Fornecedor & ".fornecedor where id=" & adorst.Fields("Fornecedor").Value & ""
                    Dim adoFor As New Recordset
                    If Consultar(strFornecedor, adoFor) Then
                        If adoFor.RecordCount > 0 Then
                            txtCodigoFornecedor.Text = Format(adoFor.Fields("id").Value, "00000")
                            txtDescricaoFornecedor.Text = adoFor.Fields("nome").Value.ToString
                            txtContaContabil.Text = adoFor.Fields("conta_ctb").Value.ToString
                            ' Fornecedor_Associado changes only for "S" or "N". Any other value
                            ' leaves whatever an earlier entry or action set.
                            If adoFor.Fields("associado").Value.ToString = "S" Then
                                Fornecedor_Associado = "S"
                            ElseIf adoFor.Fields("associado").Value.ToString = "N" Then
                                Fornecedor_Associado = "N"
                            End If
                        End If
                    End If
                    adoFor.Close()
                End If

                If Not String.IsNullOrEmpty(adorst.Fields("Descricao").Value.ToString) Then
                    txtDescricaoHistorico.Text = adorst.Fields("Descricao").Value.ToString
                End If
                If Not String.IsNullOrEmpty(adorst.Fields("DataEmissao").Value.ToString) Then
                    dtpDataEmissao.Value = (adorst.Fields("DataEmissao").Value.ToString)
                End If
                If Not String.IsNullOrEmpty(adorst.Fields("Contrato").Value.ToString) Then
                    txtNumeroContrato.Text = adorst.Fields("Contrato").Value.ToString
                End If
                If Not String.IsNullOrEmpty(adorst.Fields("Complemento").Value.ToString) Then
                    txtComplementoHistorico.Text = adorst.Fields("Complemento").Value.ToString
                End If
                If Not String.IsNullOrEmpty(adorst.Fields("situacaotribpis").Value.ToString) Then
                    txtsituacaotribPIS.Text = adorst.Fields("situacaotribpis").Value.ToString
                End If
                If Not String.IsNullOrEmpty(adorst.Fields("basecalcpis").Value.ToString) Then
                    txtbasecalcPIS.Text = adorst.Fields("basecalcpis").Value.ToString
                End If
                If Not String.IsNullOrEmpty(adorst.Fields("aliqpis").Value.ToString) Then
                    txtAliqPIS.Text = adorst.Fields("aliqpis").Value.ToString
                End If
                If Not String.IsNullOrEmpty(adorst.Fields("valorpis").Value.ToString) Then
                    txtValorPIS.Text = adorst.Fields("valorpis").Value.ToString
                End If
                If Not String.IsNullOrEmpty(adorst.Fields("situacaotribcof").Value.ToString) Then
                    txtsituacaotribCOF.Text = adorst.Fields("situacaotribcof").Value.ToString
                End If
                If Not String.IsNullOrEmpty(adorst.Fields("basecalccof").Value.ToString) Then
                    txtbasecalcCOF.Text = adorst.Fields("basecalccof").Value.ToString
                End If
                If Not String.IsNullOrEmpty(adorst.Fields("aliqcof").Value.ToString) Then
                    txtAliqCOF.Text = adorst.Fields("aliqcof").Value.ToString
                End If
                If Not String.IsNullOrEmpty(adorst.Fields("valorcof").Value.ToString) Then
                    txtValorCOF.Text = adorst.Fields("valorcof").Value.ToString
                End If
                ' Only "S" marks the entry as finalized. Any other value clears the status label.
                If adorst.Fields("Finalizado").Value = "S" Then
                    LblStatus.Text = "Finalizado"
                Else
                    LblStatus.Text = ""
                End If

                If Not String.IsNullOrEmpty(adorst.Fields("TipoDocumento").Value.ToString) Then

                    Dim strTpDoc As String
                    strTpDoc = "select * from tipo_documento where id = '" & Trim(adorst.Fields("TipoDocumento").Value) & "'"
                    Dim adorstTpDoc As New Recordset
                    If Consultar(strTpDoc, adorstTpDoc) Then
                        If adorstTpDoc.RecordCount > 0 Then
                            ' The combo text is matched as a three-digit id plus " - " plus the
                            ' description. For example, id 5 with "nota" must equal an item
                            ' reading "005 - nota" after trimming.
                            For i = 0 To cbTipoDocumento.Items.Count - 1
                                ' é necessário colocar o trim no combo pois os itens do combo tem um caracter de espaco a mais
                                If cbTipoDocumento.Items(i).ToString.Trim = Format((adorstTpDoc.Fields("id").Value), "000") + " - " + adorstTpDoc.Fields("descricao").Value.ToString Then
                                    cbTipoDocumento.SelectedIndex = i
                                    Exit For
                                End If
                            Next
                        End If
                    End If
                    adorstTpDoc.Close()
                End If

                ' One recordset object is reused for the three child queries below. It is closed
                ' before each new Consultar.
                adorst.Close()
                ' Each cost row becomes key, cost, value and sign columns. TotalizarLanctos reads
                ' the value from column 2 and the sign from column 3.
                strSQL = "SELECT * FROM `ReceberValor` Where IdLancamento = " & txtCodigoPrincipal.Text & " order by idChave"
                If Consultar(strSQL, adorst) Then
                    If adorst.RecordCount > 0 Then
                        Do While Not adorst.EOF
                            llvItem = lvItem.Items.Add(Format(adorst.Fields("IdChave").Value, "00000"))
                            With llvItem
                                .SubItems.Add(adorst.Fields("Custo").Value.ToString)
                                .SubItems.Add(Format(adorst.Fields("valor").Value, "Standard"))
                                .SubItems.Add(adorst.Fields("Sinal").Value.ToString)
                            End With
                            adorst.MoveNext()
                        Loop
                        ' Totalizing also rewrites the PIS and COFINS fields whenever
                        ' Fornecedor_Associado is "S" or "N", replacing the tax values just
                        ' loaded. It relies on the supplier query above having set the flag.
                        Call TotalizarLanctos()
                    End If
                End If
                adorst.Close()
                ' This table links to the entry through IdLancamentos, in the plural, unlike the
                ' other child tables.
                strSQL = "SELECT * FROM `Recebimentos` Where IdLancamentos = " & txtCodigoPrincipal.Text & ""
                If Consultar(strSQL, adorst) Then
                    If adorst.RecordCount > 0 Then
                        Do While Not adorst.EOF
                            llvItemVenc = lvItemVenc.Items.Add(Format(adorst.Fields("DataVencimento").Value, "dd/MM/yyyy"))
                            With llvItemVenc
                                .SubItems.Add(adorst.Fields("Documento").Value.ToString)
                                .SubItems.Add(Format(adorst.Fields("ValorPagar").Value, "Standard"))
                                ' A fourth column is added only for paid rows, so unpaid due dates
                                ' have three columns.
                                If adorst.Fields("Pago").Value = "S" Then
                                    .SubItems.Add("PAGO")
                                End If
                            End With
                            adorst.MoveNext()
                        Loop
                        Call TotalizarVenc()
                    End If
                End If
                adorst.Close()
                strSQL = "SELECT * FROM `ReceberCentroCusto` Where IdLancamento = " & txtCodigoPrincipal.Text & ""

                If Consultar(strSQL, adorst) Then
                    If adorst.RecordCount > 0 Then
                        Do While Not adorst.EOF
                            ' The first column holds the cost-centre id, followed by its code,
                            ' description and formatted amount.
                            llvItemCentroCusto = lvItemCentroCusto.Items.Add(adorst.Fields("IdCentroCusto").Value)
                            With llvItemCentroCusto
                                .SubItems.Add(adorst.Fields("Codigo").Value.ToString)
                                .SubItems.Add(adorst.Fields("Descricao").Value.ToString)
                                .SubItems.Add(Format(adorst.Fields("ValorCentroCusto").Value, "Standard"))
                            End With
                            adorst.MoveNext()
                        Loop
                        Call TotalizarCentroCusto()
                    End If
                End If
                adorst.Close()
                ' Runs only after a successful load, once every list is filled.
                PesquisarRastreamento()

            Else
                ' When the id is not found, the form is cleared again and focus returns to the
                ' code box so another id can be typed.
                MsgBox("Código não encontrado!", MsgBoxStyle.Exclamation)
                LimparForm(Me)
                Me.txtCodigo.Focus()
                adorst.Close()
            End If
        Else
            ' This branch is reached only when Consultar on the main query fails.
            MsgBox("Não foi possível conectar ao Servidor.", MsgBoxStyle.Critical, "Erro")
        End If

    End Sub

    Private Sub txtComplementoHistorico_LostFocus(sender As Object, e As EventArgs) Handles txtComplementoHistorico.LostFocus
        txtComplementoHistorico.Text = UCase(txtComplementoHistorico.Text)
    End Sub

    Private Sub txtNumeroDocumento_LostFocus(sender As Object, e As EventArgs) Handles txtNumeroDocumento.LostFocus
        txtNumeroDocumento.Text = UCase(txtNumeroDocumento.Text)
    End Sub

    Private Sub BttNovo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BttNovo.Click
        LimparCampos()
        chkContabilAuto.Checked = True
    End Sub

    Private Sub BttExcluir_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BttExcluir.Click

        ' The launch date text is read as dd/MM/yyyy and turned into the number yyyyMM. When that
        ' number is below intAnoMesAberto, the period is treated as closed and deletion stops
        ' before anything is asked.
        If intAnoMesAberto > CDbl(Mid(dtpDataLancamento.Value, 7, 4) + Mid(dtpDataLancamento.Value, 4, 2)) Then
            MsgBox("O lote está fechado, verifique na contabilidade!", MsgBoxStyle.Exclamation)
            dtpDataLancamento.Focus()
            Exit Sub
        End If

        If txtCodigoPrincipal.Text.Length > 0 Then
            If MsgBox("Tem certeza que deseja excluir o Lacto " & Format(Convert.ToDouble(txtCodigoPrincipal.Text), "00000") & " ?", MsgBoxStyle.Question + vbYesNo) = MsgBoxResult.Yes Then
                ' All deletes run inside one transaction. COMMIT is sent only in the branch below.
                Executar("START TRANSACTION")

                Dim strSQL As String

                strSQL = "Delete from `Receber` where Idlancamento = " & txtCodigoPrincipal.Text & " AND simples = 'N'"

                ' Child rows are deleted only when the main row delete succeeds. The results of
                ' the child deletes are not checked before COMMIT.
                If Executar(strSQL) Then

                    Executar("Delete from `Recebimentos` where Idlancamentos = " & txtCodigoPrincipal.Text & "")

                    Executar("Delete from `ReceberValor` where Idlancamento = " & txtCodigoPrincipal.Text & "")

                    Executar("Delete from `ReceberCentroCusto` where Idlancamento = " & txtCodigoPrincipal.Text & "")

                    ' Only accounting rows with tabela = 3 and this entry's id are removed.
                    strSQL = "Delete from `Contabilidade` where IdTabela = " & txtCodigoPrincipal.Text & " And tabela = 3"
                    Executar(strSQL)

                    Executar("COMMIT")

                    ' The trail records the entry number as it appears in the code box, which is
                    ' zero-padded when loaded.
                    GravaRastreamento("LR " & txtCodigoPrincipal.Text & " Foi Excluido")

                    MsgBox("Registros Excluidos com sucesso.", MsgBoxStyle.Information)
                    ' Clicking New resets the form after the delete.
                    BttNovo.PerformClick()

                End If
            End If
        End If
    End Sub

    Private Sub BttFecha_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BttFecha.Click
        Close()
    End Sub

    Private Sub BttSalvar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BttSalvar.Click
        Salvar()
    End Sub

    Private Sub btLocalizarTipoCusto_Click(sender As Object, e As EventArgs) Handles btLocalizarTipoCusto.Click
        PesquisarTipoCusto(Me, "LocalizarCusto", "ativo=1")
    End Sub

    ''' <summary>
    ''' Resolves a cost type into its code, description and sign. The sign later decides whether the
    ''' cost line is added or subtracted in TotalizarLanctos.
    ''' </summary>
    Public Sub LocalizarCusto(ByVal id As Double)
        Dim adorst As New ADODB.Recordset
        Dim strSQL As String
        ' Unlike the history and search lookups, no ativo filter is applied here, so inactive cost
        ' types still resolve.
        strSQL = "Select * from tipo_custo where id=" & id
        txtCodCusto.Text = ""
        txtDescCusto.Text = ""
        If Consultar(strSQL, adorst) Then
            If adorst.RecordCount > 0 Then
                txtCodCusto.Text = Format(id, "00000")
                txtDescCusto.Text = adorst.Fields("descricao").Value.ToString
                ' The sign box is not cleared at the start, so a failed lookup keeps the previous
                ' sign.
                txtSomar_Subtrair.Text = adorst.Fields("sinal").Value.ToString

            End If
        End If
    End Sub

    Private Sub txtCodCusto_KeyDown(sender As Object, e As KeyEventArgs) Handles txtCodCusto.KeyDown
        If e.KeyCode = Keys.Enter And txtCodCusto.Text.Length > 0 Then
            LocalizarCusto(txtCodCusto.Text)
        ElseIf e.KeyCode = Keys.F3 Then
            Call PesquisarTipoCusto(Me, "LocalizarCusto", "ativo=1")
        End If
    End Sub

    Private Sub txtCodCusto_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtCodCusto.KeyPress
        SomenteInteger(e.KeyChar, txtCodCusto, False)
    End Sub

    Private Sub btLimparTipoCusto_Click(sender As Object, e As EventArgs) Handles btLimparTipoCusto.Click
        txtCodCusto.Text = ""
        txtDescCusto.Text = ""
        txtCodCusto.Select()
        txtSomar_Subtrair.Text = ""
    End Sub

    Private Sub btnAdicionar_Click(sender As Object, e As EventArgs) Handles btnAdicionar.Click
        Call AdicionarCusto()
    End Sub

    ''' <summary>
    ''' Adds one cost line from the input boxes and recomputes the totals. A missing field or a zero
    ''' value shows a message and adds nothing.
    ''' </summary>
    Private Sub AdicionarCusto()

        Dim llvItem As New ListViewItem
        Dim strMsg As String
        Dim arrCtlValida() As Control = {txtCodCusto, txtValorCusto}

        ' TestarCampos returns an empty string when both controls are filled. Otherwise it returns
        ' the message to show.
        strMsg = TestarCampos(arrCtlValida)
        If strMsg.Length > 0 Then
            MsgBox(strMsg, MsgBoxStyle.Exclamation, "Informação requerida")

        ElseIf txtValorCusto.Text = "0,00" Then

            ' The check is an exact text match against "0,00", so the value must already be in
            ' Standard format, as txtValorCusto_LostFocus leaves it.
            MsgBox("Digite o valor Do custo!", MsgBoxStyle.Exclamation)

            txtValorCusto.Focus()

        Else

            ' If column 0 of any existing line equals the typed code, the inputs are cleared and
            ' no line is added, with no message shown.
            For i = 0 To Me.lvItem.Items.Count - 1
                If Me.lvItem.Items(i).SubItems(0).Text = txtCodCusto.Text Then

                    txtCodCusto.Text = ""
                    txtDescCusto.Text = ""
                    txtValorCusto.Text = "0,00"
                    txtSomar_Subtrair.Text = ""
                    txtCodCusto.Select()
                    Exit Sub
                Else
                End If
            Next


            ' New lines use image index 0 and keep the value text as typed. They follow the same
            ' column layout as the rows loaded from ReceberValor.
            llvItem = lvItem.Items.Add(txtCodCusto.Text, 0)

            With llvItem
                .SubItems.Add(txtDescCusto.Text)
                .SubItems.Add(txtValorCusto.Text)
                .SubItems.Add(txtSomar_Subtrair.Text)

            End With
            Call TotalizarLanctos()

            txtCodCusto.Text = ""
            txtDescCusto.Text = ""
            txtValorCusto.Text = "0,00"
            txtSomar_Subtrair.Text = ""
            txtCodCusto.Select()
        End If

    End Sub

    ''' <summary>
    ''' Sums the cost lines using each line's sign, then fills the PIS and COFINS fields from the
    ''' total. For example, 100,00 with "+" and 30,00 with "-" gives 70,00.
    ''' </summary>
    Private Sub TotalizarLanctos()

        Dim currentValue As Double
        Dim totalizado As String
        Dim intI As Integer

        txtValorTotCusto.Text = "0,00"

        For intI = 0 To Me.lvItem.Items.Count - 1
            currentValue = Me.lvItem.Items(intI).SubItems(2).Text
            ' Only the first character of the sign column is checked. Lines whose sign starts with
            ' anything other than "+" or "-" add nothing to the total.
            If Microsoft.VisualBasic.Mid(Me.lvItem.Items(intI).SubItems(3).Text, 1, 1) = "+" Then
                txtValorTotCusto.Text = Format(Convert.ToDouble(txtValorTotCusto.Text) + currentValue, "standard")
            ElseIf Microsoft.VisualBasic.Mid(Me.lvItem.Items(intI).SubItems(3).Text, 1, 1) = "-" Then
                txtValorTotCusto.Text = Format(Convert.ToDouble(txtValorTotCusto.Text) - currentValue, "standard")

            End If
        Next

        ' The total is captured as text before the tax boxes are rewritten, and the tax amounts
        ' below are computed from this copy.
        totalizado = txtValorTotCusto.Text

        ' When Fornecedor_Associado is neither "S" nor "N", the tax fields are left exactly as
        ' they were.
        If Fornecedor_Associado = "S" Then
            '##################################
            '## Não associado - Fornecedor SIM
            '##################################
            txtsituacaotribPIS.Text = "08"
            txtsituacaotribCOF.Text = "08"

            txtbasecalcPIS.Text = "0,00"
            txtAliqPIS.Text = "0,00"
            txtValorPIS.Text = "0,00"

            txtbasecalcCOF.Text = "0,00"
            txtAliqCOF.Text = "0,00"
            txtValorCOF.Text = "0,00"

        ElseIf Fornecedor_Associado = "N" Then     '#Optante SIM ou NAO - Fornecedor NAO
            '##################################
            '## PIS E COFINS
            '##################################
            'if Existe Credito de PIS e COFINS
            txtsituacaotribPIS.Text = "01" ' Credito Existe
            txtsituacaotribCOF.Text = "01" ' Credito Existe

            txtbasecalcPIS.Text = Format(txtValorTotCusto.Text, "Standard")
            txtAliqPIS.Text = AliqPIS
            ' 133,30 x 1,65 / 100 =  A = (B)
            txtValorPIS.Text = Format(CDbl(totalizado) * AliqPIS / 100, "Standard")

            ' COFINS uses the same rule as PIS with AliqCOF. For example, a total of 200,00 with a
            ' 7,60 rate gives 15,20.
            txtbasecalcCOF.Text = Format(txtValorTotCusto.Text, "Standard")
            txtAliqCOF.Text = AliqCOF

            txtValorCOF.Text = Format(CDbl(totalizado) * AliqCOF / 100, "Standard")
        End If

    End Sub

    Private Sub txtValorCusto_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtValorCusto.KeyPress
        Call SomenteDouble(e.KeyChar, txtValorCusto, False)

        ' When no cost code is set and the value is still "0,00", the tab control jumps to its
        ' second page (index 1).
        If Trim(txtCodCusto.Text) = "" And Trim(txtValorCusto.Text) = "0,00" And Trim(txtValorCusto.Text) <> "" Then
            TabControl1.SelectedIndex = 1
        End If
    End Sub

    Private Sub txtValorCusto_LostFocus(sender As Object, e As EventArgs) Handles txtValorCusto.LostFocus
        If txtValorCusto.Text <> "" Then
            ' Reformatting on leave keeps the "0,00" comparison in AdicionarCusto and the Double
            ' conversion in TotalizarLanctos working with consistent text.
            txtValorCusto.Text = Format(txtValorCusto.Text, "standard")
        End If

    End Sub

    Private Sub txtValorVenc_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtValorVenc.KeyPress
        SomenteDouble(e.KeyChar, txtValorVenc, False)
    End Sub

    Private Sub txtValorVenc_LostFocus(sender As Object, e As EventArgs) Handles txtValorVenc.LostFocus
        If txtValorVenc.Text <> "" Then
            ' The due-date value is normalized to Standard format in the same way as the cost
            ' value.
            txtValorVenc.Text = Format(txtValorVenc.Text, "standard")
        End If
    End Sub

    Private Sub btnAdicionarVenc_Click(sender As Object, e As EventArgs) Handles btnAdicionarVenc.Click
        AdicionarVenc()
    End Sub
End Class
End Namespace
