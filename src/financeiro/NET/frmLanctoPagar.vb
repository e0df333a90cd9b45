Imports Modulos.classPrincipal
Imports Modulos.classMySQL
Imports Modulos.classPublicas
Imports Apoio.UI
Imports Modulos.classFTPPublicas
Imports System.Data.SqlClient
Imports System.Data.OleDb
Namespace Financeiro.NET
Partial Public Class frmLanctoPagar
    Inherits Form

    ''' <summary>
    ''' Loads one payable entry by id into the form. It reads the header row from `pagar`, matching
    ''' only rows with Simples = 'N', then the supplier and the document type, then the cost items,
    ''' due dates and cost centres. After that it refreshes files and tracking, and finally enables
    ''' or locks editing by comparing the entry's month with intAnoMesAberto. LimparForm runs first
    ''' so that nothing from the previously shown entry is left on screen.
    ''' </summary>
    Sub LocalizarLanctoPagar(id As Double)
        Dim sql As String
        Dim rst As New ADODB.Recordset
        Dim objItem As New ListViewItem
        Dim objsubitem As New ListViewItem
        Dim objsubitemCc As New ListViewItem
        LimparForm(Me)
        ' Checked here as a default, but the period check near the end sets this box again, so
        ' that check decides its final state.
        chkContabilAuto.Checked = True

        ' The id passes through Trim, so a Double such as 42 becomes the text "42" and is compared
        ' as a quoted value against IdLancamento.
        sql = "Select * FROM `pagar` " _
       & "Where IdLancamento = '" & Trim(id) & "' And Simples = 'N' "
        If Consultar(sql, rst, True, True) Then
            If rst.RecordCount > 0 Then

                ' Both code boxes get the id padded to five digits, e.g. 42 becomes "00042". Later
                ' queries reuse txtCodigoPrincipal unquoted, where MySQL reads 00042 as the number
                ' 42.
                txtCodigoPrincipal.Text = Format(rst!IdLancamento.Value, "00000")
                txtCodigo.Text = Format(rst!IdLancamento.Value, "00000")
                If Not String.IsNullOrEmpty(rst!NumeroDocumento.Value.ToString) Then txtNumeroDocumento.Text = rst!NumeroDocumento.Value.ToString
                ' The date is assigned from its string form, so it relies on an implicit
                ' string-to-date conversion in the current culture.
                If Not String.IsNullOrEmpty(rst!DataLancamento.Value.ToString) Then dtpDataLancamento.Value = rst!DataLancamento.Value.ToString
                '-------------- busca fornecedor ----------------------
                If Not String.IsNullOrEmpty(rst!Fornecedor.Value.ToString) Then

                    ' Supplier data comes from the database named in strBD_Fornecedor. Code, name
                    ' and accounting account fill the three supplier boxes.
                    Dim sql1 As String = "select id, nome, conta_ctb from " & strBD_Fornecedor & ".fornecedor where id=" & rst!Fornecedor.Value & ""
                    Dim rstF As New ADODB.Recordset
                    If Consultar(sql1, rstF, True, True) Then
                        If rstF.RecordCount > 0 Then
                            txtCodigoFornecedor.Text = Format(rstF!id.Value, "00000")
                            txtDescricaoFornecedor.Text = rstF!nome.Value.ToString
                            txtContaContabil.Text = rstF!conta_ctb.Value.ToString
                        End If
                    End If
                    rstF.Close()
                End If
                If Not String.IsNullOrEmpty(rst!Descricao.Value.ToString) Then txtDescricaoHistorico.Text = rst!Descricao.Value.ToString
                If Not String.IsNullOrEmpty(rst!DataEmissao.Value.ToString) Then dtpDataEmissao.Value = rst!DataEmissao.Value.ToString
                If Not String.IsNullOrEmpty(rst!Contrato.Value.ToString) Then txtNumeroContrato.Text = rst!Contrato.Value.ToString
                If Not String.IsNullOrEmpty(rst!Complemento.Value.ToString) Then txtComplementoHistorico.Text = rst!Complemento.Value.ToString
                If Not String.IsNullOrEmpty(rst!serie.Value.ToString) Then txtserie.Text = rst!serie.Value.ToString

                If Not String.IsNullOrEmpty(rst!chave.Value.ToString) Then txtchave.Text = rst!chave.Value.ToString
                ' Unlike the neighbouring fields, cfop is assigned without a check; a null value
                ' becomes an empty string through ToString.
                txtcfop.Text = rst!cfop.Value.ToString

                ' The "Standard" format gives two decimals with thousand separators in the current
                ' culture, e.g. 1234.5 shows as "1.234,50" under a comma-decimal culture.
                If Not String.IsNullOrEmpty(rst!icms.Value.ToString) Then txticms.Text = Format(rst!icms.Value, "Standard")
                If Not String.IsNullOrEmpty(rst!descicms.Value.ToString) Then txtdescicms.Text = Format(rst!descicms.Value, "Standard")
                If Not String.IsNullOrEmpty(rst!difaliquota.Value.ToString) Then txtDifAliq.Text = Format(rst!difaliquota.Value, "Standard")
                If Not String.IsNullOrEmpty(rst!valordif.Value.ToString) Then txtValorDif.Text = Format(rst!valordif.Value, "Standard")

                ' Any value other than "S" clears the status label.
                If rst!Finalizado.Value = "S" Then
                    LblStatus.Text = "Finalizado"
                Else
                    LblStatus.Text = ""
                End If
                LblOrigem.Text = rst!Origem.Value.ToString
                ' Entries whose origin is "Compras" get the cost list disabled. The period check
                ' further down sets these same two controls again, so its outcome is what finally
                ' remains.
                If LblOrigem.Text = "Compras" Then
                    btnAdicionar.Enabled = False
                    lvItem.Enabled = False

                Else
                    btnAdicionar.Enabled = True
                    lvItem.Enabled = True


                End If
                If Not String.IsNullOrEmpty(rst!TipoDocumento.Value.ToString) Then
                    Dim strSQ As String
                    strSQ = "select * from tipo_documento where id = '" & Trim(rst!TipoDocumento.Value) & "'"
                    Dim rstTp As New ADODB.Recordset
                    If Consultar(strSQ, rstTp, True, True) Then
                        If rstTp.RecordCount > 0 Then
                            'Tenta localizar o item na combobox
                            For o As Integer = 0 To cbTipoDocumento.Items.Count - 1
                                ' Picks the combo item whose trimmed text is the id padded to
                                ' three digits, then " - ", then the description; e.g. id 5 with
                                ' description "NOTA" must read "005 - NOTA". If nothing matches,
                                ' the selection stays as LimparForm left it.
                                If cbTipoDocumento.Items(o).ToString.Trim = Format(rstTp!id.Value, "000") & " - " & rstTp!descricao.Value.ToString Then
                                    cbTipoDocumento.SelectedIndex = o
                                    Exit For
                                End If
                            Next
                        End If
                    End If
                    rstTp.Close()
                End If
                ' The same recordset object is reused for each of the following queries, so it is
                ' closed before each new one.
                rst.Close()

                '---------- pega Itens ---
                sql = "SELECT * FROM `PagarValor` " _
       & "Where IdLancamento = " & txtCodigoPrincipal.Text & ""
                If Consultar(sql, rst, True, True) Then
                    If rst.RecordCount > 0 Then
                        While Not rst.EOF
                            ' Column order is code (padded to five digits), description, value,
                            ' sign. TotalizarLanctos reads SubItems(2) and SubItems(3), and
                            ' AdicionarCusto compares SubItems(0) with the padded text in
                            ' txtCodCusto, so this order must match AdicionarCusto.
                            objItem = lvItem.Items.Add(Format(rst!IdChave.Value, "00000"))

                            objItem.SubItems.Add(rst!Custo.Value.ToString)

                            ' Stored as formatted text; TotalizarLanctos and LocalizarCusto
                            ' convert it back to a number in the current culture.
                            objItem.SubItems.Add(Format(rst!valor.Value, "Standard"))
                            objItem.SubItems.Add(rst!Sinal.Value.ToString)
                            rst.MoveNext()
                        End While
                        ' Totals are recalculated only when at least one item row was found.
                        TotalizarLanctos()
                    End If
                End If
                rst.Close()
                '-------------- pegar Vencimentos ----------------
                sql = "SELECT * FROM `Vencimentos` " _
      & "Where IdLancamentos = " & txtCodigoPrincipal.Text & ""
                If Consultar(sql, rst, True, True) Then
                    If rst.RecordCount > 0 Then
                        While Not rst.EOF
                            ' Vencimentos links to the entry through IdLancamentos, plural, unlike
                            ' the other tables queried here.
                            objsubitem = lvItemVenc.Items.Add(Format(rst!DataVencimento.Value, "dd/MM/yyyy"))
                            objsubitem.SubItems.Add(rst!Documento.Value.ToString)
                            objsubitem.SubItems.Add(Format(rst!ValorPagar.Value, "Standard"))
                            ' The fourth column shows "PAGO" only when Pago is "S".
                            If rst!Pago.Value = "S" Then
                                objsubitem.SubItems.Add("PAGO")
                            Else
                                objsubitem.SubItems.Add("")
                            End If
                            ' The fifth column is the approval flag: "SIM" for Status "Aprovado",
                            ' "NÃO" for any other non-null status and "." for null. BttExcluir
                            ' reads this flag from SubItems(4).
                            If Not IsDBNull(rst!Status.Value) Then
                                If rst!Status.Value = "Aprovado" Then
                                    objsubitem.SubItems.Add("SIM")
                                Else
                                    objsubitem.SubItems.Add("NÃO")
                                End If
                            Else
                                objsubitem.SubItems.Add(".")
                            End If
                            rst.MoveNext()
                        End While
                        TotalizarVenc()
                    End If
                End If
                rst.Close()
                '-------------- pegar Centro de custos ----------------
                sql = "SELECT * FROM `PagarCentroCusto` " _
      & "Where IdLancamento = " & txtCodigoPrincipal.Text & ""
                If Consultar(sql, rst, True, True) Then
                    If rst.RecordCount > 0 Then
                        While Not rst.EOF
                            ' Cost-centre rows are keyed by IdCentroCusto, followed by code,
                            ' description and formatted value.
                            objsubitemCc = lvItemCentroCusto.Items.Add(rst!IdCentroCusto.Value)
                            objsubitemCc.SubItems.Add(rst!Codigo.Value.ToString)
                            objsubitemCc.SubItems.Add(rst!Descricao.Value.ToString)
                            objsubitemCc.SubItems.Add(Format(rst!ValorCentroCusto.Value, "Standard"))
                            rst.MoveNext()
                        End While
                        TotalizarCentroCusto()
                    End If
                End If
                rst.Close()
                ' Attached files and tracking history are refreshed only after an entry has been
                ' found.
                ProcuraArquivos()
                PesquisarRastreamento()

                ' Builds a year-and-month number from the date's text by taking characters 7 to 10
                ' as the year and 4 to 5 as the month, which assumes a day/month/year rendering.
                ' For year Y and month 03 this gives Y*100+3. If intAnoMesAberto is greater, the
                ' month is closed, so cost editing and automatic accounting are switched off.
                If intAnoMesAberto > CDbl(Mid(dtpDataLancamento.Value, 7, 4) & Mid(dtpDataLancamento.Value, 4, 2)) Then
                    btnAdicionar.Enabled = False
                    lvItem.Enabled = False
                    chkContabilAuto.Checked = False
                    chkContabilAuto.Enabled = False
                Else

                    btnAdicionar.Enabled = True
                    lvItem.Enabled = True
                    chkContabilAuto.Checked = True
                    chkContabilAuto.Enabled = True
                End If
            Else
                ' When the id is not found, the form is cleared and focus returns to the code box.
                MsgBox("Código não encontrado!", MsgBoxStyle.Exclamation)
                LimparForm(Me)
                txtCodigo.Focus()
                rst.Close()
            End If
        Else
            ' Any False from Consultar is reported as a failure to reach the server.
            MsgBox("Não foi possível conectar ao Servidor.", MsgBoxStyle.Critical, "Erro")
        End If
    End Sub

    ''' <summary>
    ''' Free-text fields are uppercased when they lose focus.
    ''' </summary>
    Private Sub txtComplementoHistorico_LostFocus(sender As Object, e As EventArgs) Handles txtComplementoHistorico.LostFocus
        txtComplementoHistorico.Text = UCase(txtComplementoHistorico.Text)
    End Sub

    Private Sub txtNumeroDocumento_LostFocus(sender As Object, e As EventArgs) Handles txtNumeroDocumento.LostFocus
        txtNumeroDocumento.Text = UCase(txtNumeroDocumento.Text)
    End Sub

    Private Sub BttNovo_Click(sender As Object, e As EventArgs) Handles BttNovo.Click
        ' The confirmation and clearing happen only when cost items exist; with an empty cost list
        ' the button does nothing.
        If lvItem.Items.Count > 0 Then
            If MsgBox("Tem certeza que deseja fazer um novo ? ", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.Yes Then
                LimparCampos()
                chkContabilAuto.Checked = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Deletes the loaded entry. It refuses when the entry's month is closed or the first due date
    ''' is approved. After confirmation it also refuses when payments exist in VencimentosBaixa or
    ''' taxes exist in lacto_tributos. Only then does it delete the header and its child rows inside
    ''' a transaction.
    ''' </summary>
    Private Sub BttExcluir_Click(sender As Object, e As EventArgs) Handles BttExcluir.Click
        Dim sql As String = ""
        Dim svd As String = ""
        Dim rst, rst1 As New ADODB.Recordset
        ' Uses the same year-and-month test as LocalizarLanctoPagar.
        If intAnoMesAberto > CDbl(Mid(dtpDataLancamento.Value, 7, 4) & Mid(dtpDataLancamento.Value, 4, 2)) Then
            MsgBox("O lote está fechado, verifique na contabilidade!", MsgBoxStyle.Exclamation)
            dtpDataLancamento.Focus()
            Exit Sub
        End If
        If txtCodigoPrincipal.Text.Length > 0 Then
            If lvItemVenc.Items.Count > 0 Then
                ' svd keeps the first non-empty flag it meets. Every loaded row carries "SIM",
                ' "NÃO" or ".", so only the first due-date row decides the check below.
                For i As Integer = 0 To lvItemVenc.Items.Count - 1
                    If svd = "" Then svd = lvItemVenc.Items(i).SubItems(4).Text
                Next i
                If svd = "SIM" Then
                    MsgBox("Vencimento já Aprovado, verifique!", MsgBoxStyle.Information)
                    Exit Sub
                End If
            End If
            If MsgBox("Tem certeza que deseja excluir o Lacto " & Format(CDbl(txtCodigoPrincipal.Text), "00000") & " ?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.Yes Then
                ' CLng removes the zero padding, e.g. "00042" becomes "42" for the queries and
                ' deletes.
                Dim idLancto As String = CStr(CLng(txtCodigoPrincipal.Text))
                'verifica se já existe baixa 
                sql = "Select * from `VencimentosBaixa` where IdLancamentos = " & idLancto & ""
                If Consultar(sql, rst, True, True) Then
                    If rst.RecordCount > 0 Then
                        MsgBox("Não podemos excluir esse lançamento porque já existe pagamento!", MsgBoxStyle.Exclamation)
                        Exit Sub
                    End If
                End If
                rst.Close()
                'verifica se já tem tributos 
                sql = "Select * from `lacto_tributos` where IdLanc_nf = " & idLancto & ""
                If Consultar(sql, rst, True, True) Then
                    If rst.RecordCount > 0 Then
                        MsgBox("Não podemos excluir esse lançamento porque existe tributos gerados!", MsgBoxStyle.Exclamation)
                        Exit Sub
                    End If
                End If
                rst.Close()
                ' The transaction starts only after all the refusal checks, so none of the early
                ' Exit Sub paths above leave it open.
                Executar("START TRANSACTION", True, True, 0)
                sql = "SELECT * FROM `Pagar`"
                sql = sql & " Where IdLancamento = " & idLancto
                ' Only when the header has tipodocumento 52 are the lacto_tributos rows whose
                ' IdLanc_trib equals this id deleted as well.
                sql = sql & " And tipodocumento = 52"
                sql = sql & " And simples = 'N'"
                If Consultar(sql, rst1, True, True) Then
                    If rst1.RecordCount > 0 Then
                        Executar("Delete from `lacto_tributos` where IdLanc_trib = " & idLancto, True, True, 0)
                    End If
                End If
                rst1.Close()
                ' The child rows are deleted and COMMIT is issued only if deleting the header
                ' returns True. Otherwise ROLLBACK also undoes the tax deletion made just above.
                If Executar("Delete from `Pagar` where Idlancamento = " & idLancto & " AND simples = 'N'", True, True, 0) = True Then
                    Executar("Delete from `Vencimentos` where Idlancamentos = " & idLancto & "", True, True, 0)
                    Executar("Delete from `PagarValor` where Idlancamento = " & idLancto & "", True, True, 0)
                    Executar("Delete from `PagarCentroCusto` where Idlancamento = " & idLancto & "", True, True, 0)
                    ' Accounting rows are matched by IdTabela together with tabela = 1.
                    Executar("Delete from `Contabilidade` where IdTabela = " & idLancto & " And tabela = 1", True, True, 0)
                    Executar("COMMIT", True, True, 0)
                    ' The tracking entry is written after the commit and uses the padded code
                    ' text.
                    GravaRastreamento("LP " & txtCodigoPrincipal.Text & " Foi Excluido")


                    MsgBox("Registros Excluidos com sucesso.", MsgBoxStyle.Information)
                    LimparCampos()
                Else
                    Executar("ROLLBACK", True, True, 0)
                End If
            End If
        End If
    End Sub

    Private Sub BttFecha_Click(sender As Object, e As EventArgs) Handles BttFecha.Click
        Me.Close()
    End Sub

    Private Sub BttSalvar_Click(sender As Object, e As EventArgs) Handles BttSalvar.Click
        Salvar()
    End Sub

    Private Sub btLocalizarTipoCusto_Click(sender As Object, e As EventArgs) Handles btLocalizarTipoCusto.Click
        ' Passes this form, the name LocalizarCusto and the filter "ativo=1" to the cost-type
        ' search.
        PesquisarTipoCusto(Me, "LocalizarCusto", "ativo=1")
    End Sub

    ''' <summary>
    ''' Loads a cost type by id into the entry boxes and proposes its value as the type's percentage
    ''' of the value of the item with code 1.
    ''' </summary>
    Sub LocalizarCusto(id As Double)
        Dim sql As String = "Select * from tipo_custo where id=" & id
        Dim rst As New ADODB.Recordset
        Dim perc As Double = 0
        Dim valor As Double = 0
        txtCodCusto.Text = ""
        txtDescCusto.Text = ""
        txtValorCusto.Text = ""
        If Consultar(sql, rst, True, True) Then
            If rst.RecordCount > 0 Then
                txtCodCusto.Text = Format(id, "00000")
                txtDescCusto.Text = rst!descricao.Value.ToString
                txtSomar_Subtrair.Text = rst!sinal.Value.ToString
                ' If the cost type is not found, perc stays 0, so any proposed value is 0,00.
                perc = CType(rst!percentual.Value, Double)
            End If
        End If
        '--------------- Extrai novamente o valor ---------------
        For i As Integer = 0 To lvItem.Items.Count - 1
            ' Only the row whose code converts to 1 (shown as "00001") is used as the base. For
            ' example, a base of 1.000,00 with perc 12 gives 1000 / 100 * 12 = 120, shown as
            ' "120,00". Without that row the value box stays empty.
            If CDbl(lvItem.Items(i).SubItems(0).Text) = 1 Then
                valor = CDbl(lvItem.Items(i).SubItems(2).Text)
                txtValorCusto.Text = FormatNumber(valor / 100 * perc, 2)
                txtValorCusto.Focus()
            End If
        Next

    End Sub


    Private Sub txtCodCusto_KeyDown(sender As Object, e As KeyEventArgs) Handles txtCodCusto.KeyDown

        ' Enter loads the typed code. F3 opens the same search as the button.
        If e.KeyCode = Keys.Enter And txtCodCusto.Text.Length > 0 Then
            LocalizarCusto(CDbl(txtCodCusto.Text))
        ElseIf e.KeyCode = Keys.F3 Then
            PesquisarTipoCusto(Me, "LocalizarCusto", "ativo=1")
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
        AdicionarCusto()
    End Sub

    ''' <summary>
    ''' Adds the cost in the entry boxes as a new row in lvItem, recalculates the total, may prefill
    ''' the cost-centre value, and then clears the entry boxes.
    ''' </summary>
    Private Sub AdicionarCusto()
        Dim objSubItem As New ListViewItem
        Dim sm As String
        ' Once the list has rows, an empty code only switches to the second tab. On an empty list,
        ' TestarCampos reports the missing code instead.
        If lvItem.Items.Count > 0 Then
            If txtCodCusto.Text.Length <= 0 Then
                TabControl1.SelectedIndex = 1
                Exit Sub
            End If
        End If
        Dim campos(1) As Control
        campos(0) = txtCodCusto
        campos(1) = txtValorCusto
        sm = TestarCampos(campos)
        If sm.Length > 0 Then
            MsgBox(sm, MsgBoxStyle.Exclamation, "Informação requerida")
        Else
            ' Compares with the literal "0,00", the comma-decimal text produced by the Standard
            ' format. Other ways of writing zero get past this check.
            If txtValorCusto.Text = "0,00" Then
                MsgBox("Digite o valor Do custo!", MsgBoxStyle.Exclamation)
                txtValorCusto.Focus()
                Exit Sub
            End If

            'Verifica registro existente no listview
            For i As Integer = 0 To lvItem.Items.Count - 1
                ' A code already in the list is not added a second time; the entry boxes are
                ' simply cleared.
                If lvItem.Items(i).SubItems(0).Text = txtCodCusto.Text Then
                    txtCodCusto.Text = ""
                    txtDescCusto.Text = ""
                    txtValorCusto.Text = "0,00"
                    txtSomar_Subtrair.Text = ""
                    txtCodCusto.Select()
                    Exit Sub
                End If
            Next

            ' The second argument is image index 0. The subitems follow the same order as the rows
            ' loaded by LocalizarLanctoPagar.
            objSubItem = lvItem.Items.Add(txtCodCusto.Text, 0)
            objSubItem.SubItems.Add(txtDescCusto.Text)
            objSubItem.SubItems.Add(txtValorCusto.Text)
            objSubItem.SubItems.Add(txtSomar_Subtrair.Text)
            TotalizarLanctos()

            ' se marcar que o valor liquido for igual ao total, sempre joga o valor total 
            If mascara_cc_liquido = "SIM" Then
                txtValorCentroCusto.Text = txtValorTotCusto.Text
            Else
                If CDbl(txtCodCusto.Text) = 1 Then
                    txtValorCentroCusto.Text = txtValorCusto.Text
                End If
            End If

            txtCodCusto.Text = ""
            txtDescCusto.Text = ""
            txtValorCusto.Text = "0,00"
            txtSomar_Subtrair.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Recomputes the total from every row. A sign column starting with "+" adds the value, and any
    ''' other sign, including an empty one, subtracts it. For example, 1.000,00 "+" and 150,00 "-"
    ''' give 850,00. The result is also copied into the due-date value box.
    ''' </summary>
    Private Sub TotalizarLanctos()
        Dim vl As Double
        txtValorTotCusto.Text = "0,00"
        For i As Integer = 0 To lvItem.Items.Count - 1
            ' Implicit conversion from the formatted text to Double, in the current culture.
            vl = lvItem.Items(i).SubItems(2).Text
            If Mid(lvItem.Items(i).SubItems(3).Text, 1, 1) = "+" Then
                txtValorTotCusto.Text = Format(CDbl(txtValorTotCusto.Text) + vl, "standard")
            Else
                txtValorTotCusto.Text = Format(CDbl(txtValorTotCusto.Text) - vl, "standard")
            End If
        Next
        txtValorVenc.Text = txtValorTotCusto.Text
    End Sub

    Private Sub txtValorCusto_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtValorCusto.KeyPress
    End Sub

    Private Sub txtValorCusto_LostFocus(sender As Object, e As EventArgs) Handles txtValorCusto.LostFocus
        ' Re-formats a non-empty value as Standard, e.g. "12,5" becomes "12,50".
        If txtValorCusto.Text <> "" Then txtValorCusto.Text = Format(txtValorCusto.Text, "standard")
    End Sub

    Private Sub txtValorVenc_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtValorVenc.KeyPress
        ' SomenteDouble filters the keystrokes for the due-date value.
        SomenteDouble(e.KeyChar, txtValorVenc, False)
    End Sub

    Private Sub txtValorVenc_LostFocus(sender As Object, e As EventArgs) Handles txtValorVenc.LostFocus
    End Sub

    Private Sub btnAdicionarVenc_Click(sender As Object, e As EventArgs) Handles btnAdicionarVenc.Click
        ' The due-date row is added by AdicionarVenc.
        AdicionarVenc()
    End Sub


End Class
End Namespace
