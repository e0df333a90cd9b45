' Lets the user create, load, update and delete forecast entries in the orcamento table, with
' supplier and cost-center lookups filling code/description pairs on the form. SalvarOrcamento
' turns the fields into one MySQL INSERT or UPDATE, chosen by whether txtCodigo holds a key.
' LocalizarOrcamento reloads a record and calls the supplier and cost-center lookups to refill
' related fields. After a load, a save or a delete, the form is reset and its defaults restored:
' value "0,00" and chkEfetivar checked. The public Localizar* methods are named as strings in the
' search calls, so renaming one means updating those strings too.
Imports System.Windows.Forms.Form
Imports Modulos.classPrincipal
Imports Modulos.classMySQL
Imports Modulos.classVariaveisGlobais
Imports Modulos.modPesquisa
Imports Modulos.modLocal
Imports ADODB
Imports Modulos.constantes


Namespace Financeiro.NET
Public Class frmLanctoOrcamentoPagto


    Private Sub btFechar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btFechar.Click

        Me.Close()

    End Sub

    Private Sub btSalvar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btSalvar.Click

        Call SalvarOrcamento()

    End Sub

    ''' <summary>
    ''' Doubles backslashes and single quotes so the text can sit inside a quoted MySQL literal,
    ''' e.g. O'Neil\A becomes O''Neil\\A.
    ''' </summary>
    Private Function EscaparSql(ByVal valor As String) As String

        Return Replace(Replace(valor, "\", "\\"), "'", "''")

    End Function

    ''' <summary>
    ''' Validates the history, cost-center description and value, then sends one statement through
    ''' Executar; the trace and the form reset happen only when Executar reports success.
    ''' </summary>
    Private Sub SalvarOrcamento()

        If Trim(txtHistorico.Text) = "" Then

            MsgBox("Informe o histórico do lançamento!", vbExclamation)
            txtHistorico.Focus()
            Return

        End If

        If Trim(txtDescCentroCusto.Text) = "" Then

            MsgBox("Informe o Centro de Custo!", vbExclamation)
            txtDescCentroCusto.Focus()
            Return

        End If

        ' Only the exact text "0,00", the default the form resets to, counts as a missing value.
        If txtValor.Text = "0,00" Then

            MsgBox("Informe o valor do lançamento!", vbExclamation)
            txtValor.Focus()
            Return

        End If

        Dim Sql As String = ""
        Dim Rst As ADODB.Recordset = New ADODB.RecordsetClass

        ' A non-empty txtCodigo means the record already exists, so the same SET list is reused
        ' for an UPDATE with a WHERE clause added at the end.
        If txtCodigo.Text.Length > 0 Then

            Sql = "UPDATE orcamento set "

        Else

            ' MySQL accepts INSERT ... SET, so both branches share the column assignments below.
            Sql = "INSERT orcamento SET "

        End If

        Sql &= " Data = '" & Format(dtDataLancamento.Value, "yyyy-MM-dd") & "', "
        Sql &= " Descricao = '" & EscaparSql(Trim(txtHistorico.Text)) & "', "

        ' When the supplier code is blank, both supplier columns are left out, so an UPDATE keeps
        ' whatever supplier was stored before.
        If Trim(txtCodigoFornecedor.Text) <> "" Then
            Sql &= " Fornecedor = '" & EscaparSql(Trim(txtCodigoFornecedor.Text)) & "', "
            Sql &= " DescricaoForn = '" & EscaparSql(Trim(txtDescricaoFornecedor.Text)) & "', "
        End If

        Sql &= " CentroCusto = '" & EscaparSql(Trim(txtCodigoStringCentroCusto.Text)) & "', "
        Sql &= " DescricaoCC = '" & EscaparSql(Trim(txtDescCentroCusto.Text)) & "', "

        Sql &= " Parcela = '" & EscaparSql(txtParcela.Text) & "', "

        If chkEfetivar.Checked Then
            Sql &= " Efetivo = 'S', "
        Else
            Sql &= " Efetivo = 'N', "
        End If

        ' If neither radio button is checked, Tipo is not written: on INSERT the column gets its
        ' table default, and on UPDATE it keeps its old value.
        If RbtEntrada.Checked = True Then
            Sql &= " Tipo = 'E', "
        End If

        If RbtSaida.Checked = True Then
            Sql &= " Tipo = 'S', "
        End If

        ' CDbl parses the text under the current culture, so "1.234,56" gives 1234.56 before
        ' SetDoubleMySql renders it for the SQL text.
        Sql &= " Valor = '" & SetDoubleMySql(CDbl(txtValor.Text)) & "', "
        Sql &= " DataInclusao = Now(), "
        ' This is the only assignment without a trailing comma, so it must stay last for the
        ' optional WHERE to follow cleanly.
        Sql &= " IdUsuario = " & usuario.id & " "

        If txtCodigo.Text.Length > 0 Then

            Sql &= " WHERE IdOrc = '" & EscaparSql(txtCodigo.Text) & "'"

        End If

        If Executar(Sql, True, True, 0) = True Then

            ' An empty code here means an INSERT just ran, so the new key is fetched and padded to
            ' five digits (42 becomes "00042") for the trace message.
            If txtCodigo.Text.Length = 0 Then

                txtCodigo.Text = Format(GetLastInsertID("orcamento"), "00000")
                Call GravaRastreamento("Cadastrou Previsao " & txtCodigo.Text)

            Else

                Call GravaRastreamento("Alterou Previsao " & txtCodigo.Text)

            End If

            ' The form is reset right after the trace is recorded, so the padded code shown above
            ' does not stay on screen.
            Call LimparForm(Me)
            txtValor.Text = "0,00"
            chkEfetivar.Checked = True
            MsgBox("Registro salvo com sucesso.", vbInformation, "Salvo.")

        End If

    End Sub

    Private Sub btLocalizarFornecedor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btLocalizarFornecedor.Click

        PesquisarFornecedor(Me, "LocalizarFavorecido", "fornecedor=1 And ativo=1")

    End Sub

    Private Sub txtCodigoFornecedor_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCodigoFornecedor.KeyDown

        ' Enter with a numeric code looks the supplier up directly; F3 opens the search, limited
        ' to active suppliers.
        If e.KeyCode = Keys.Enter And txtCodigoFornecedor.Text.Length > 0 Then

            If IsNumeric(txtCodigoFornecedor.Text) Then Call LocalizarFavorecido(CDbl(txtCodigoFornecedor.Text))

        ElseIf e.KeyCode = Keys.F3 Then

            PesquisarFornecedor(Me, "LocalizarFavorecido", "fornecedor=1 And ativo=1")

        End If

    End Sub

    ''' <summary>
    ''' Clears both supplier fields first, so an id with no match leaves them blank. On a match the
    ''' code is padded to five digits, e.g. 7 becomes "00007".
    ''' </summary>
    Public Sub LocalizarFavorecido(ByVal id As Double)

        Dim Sql As String = "select nome, conta_ctb from " & strBD_Fornecedor & ".fornecedor where id=" & id
        Dim Rst As ADODB.Recordset = New ADODB.RecordsetClass

        txtCodigoFornecedor.Text = ""
        txtDescricaoFornecedor.Text = ""

        If Consultar(Sql, Rst, True, True) = True Then

            If Rst.RecordCount > 0 Then

                txtCodigoFornecedor.Text = Format(id, "00000")
                txtDescricaoFornecedor.Text = Rst("nome").Value.ToString

            End If

            Rst.Close()

        End If

    End Sub

    ''' <summary>
    ''' The button search filters on ativo=1, while F3 in the code box passes no filter.
    ''' </summary>
    Private Sub btLocalizarTipoCusto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btLocalizarCentroCusto.Click

        PesquisarCentroCusto(Me, "LocalizarCentroCusto", "ativo=1")

    End Sub

    Private Sub txtCodigoStringCentroCusto_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCodigoStringCentroCusto.KeyDown

        If e.KeyCode = Keys.Enter And txtCodigoStringCentroCusto.Text.Length > 0 Then

            ' The typed cost-center code is reshaped with the configured mask "conta.Mascara"
            ' before the lookup, so it matches the stored id_string format.
            Dim CodMascaraConta As String = CStr(GetConfig("conta.Mascara", Nothing, "", ""))

            txtCodigoStringCentroCusto.Text = FormatConta(txtCodigoStringCentroCusto.Text, CodMascaraConta)

            Call LocalizarCentroCustoString(txtCodigoStringCentroCusto.Text)

        ElseIf e.KeyCode = Keys.F3 Then

            PesquisarCentroCusto(Me, "LocalizarCentroCusto", "")

        End If

    End Sub

    ''' <summary>
    ''' All three cost-center fields are cleared first, and the typed code is restored only on a
    ''' match, so an unknown code empties the box.
    ''' </summary>
    Public Sub LocalizarCentroCustoString(ByVal id_string As String)

        Dim Sql As String = "Select * from centro_custo where id_string = '" & EscaparSql(id_string) & "' "
        Dim Rst As ADODB.Recordset = New ADODB.RecordsetClass

        txtCodigoCentroCusto.Text = ""
        txtCodigoStringCentroCusto.Text = ""
        txtDescCentroCusto.Text = ""

        If Consultar(Sql, Rst, True, True) Then

            If Rst.RecordCount > 0 Then

                txtCodigoCentroCusto.Text = Format(Rst("id").Value, "00000")
                txtCodigoStringCentroCusto.Text = id_string

                txtDescCentroCusto.Text = Rst("descricao").Value.ToString

            End If

            Rst.Close()

        End If

    End Sub

    ''' <summary>
    ''' Looks up by numeric id and fills the string code and description. The numeric box is not
    ''' cleared first, so on a miss it keeps its previous text.
    ''' </summary>
    Public Sub LocalizarCentroCusto(ByVal id As Double)

        Dim Sql As String = "Select * from centro_custo where ID = " & id
        Dim Rst As ADODB.Recordset = New ADODB.RecordsetClass

        txtCodigoStringCentroCusto.Text = ""
        txtDescCentroCusto.Text = ""

        If Consultar(Sql, Rst, True, True) Then

            If Rst.RecordCount > 0 Then

                txtCodigoCentroCusto.Text = Format(id, "00000")
                txtCodigoStringCentroCusto.Text = Rst("id_string").Value.ToString
                txtDescCentroCusto.Text = Rst("descricao").Value.ToString

            End If

            Rst.Close()

        End If

    End Sub

    ''' <summary>
    ''' Enter with text loads the record. Enter on an empty box moves focus only when KeyPreview is
    ''' off, because otherwise the form-level KeyDown already turns Enter into Tab.
    ''' </summary>
    Private Sub txtCodigo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCodigo.KeyDown

        If e.KeyCode = Keys.Enter And txtCodigo.Text.Length > 0 Then

            'F3 nao pesquisa conta

            If IsNumeric(txtCodigo.Text) Then
                LocalizarOrcamento(CDbl(txtCodigo.Text))
            End If

        ElseIf e.KeyCode = Keys.Enter And Not Me.KeyPreview Then

            SelectNextControl(Me.ActiveControl, True, True, True, True)

        End If

    End Sub

    Private Sub txtCodigo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCodigo.KeyPress

        SomenteInteger(e.KeyChar, txtCodigo, False)

    End Sub

    ''' <summary>
    ''' Leaving the box with a numeric code reloads the record. LocalizarOrcamento clears the form
    ''' first, so anything typed before is replaced.
    ''' </summary>
    Private Sub txtCodigo_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodigo.LostFocus

        If IsNumeric(txtCodigo.Text) Then
            LocalizarOrcamento(CDbl(Trim(txtCodigo.Text)))
        End If

    End Sub

    Private Sub txtValor_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtValor.KeyPress

        SomenteDouble(e.KeyChar, txtValor, False)

    End Sub

    ''' <summary>
    ''' Fires only when KeyPreview is on; it makes Enter act as Tab across the form.
    ''' </summary>
    Private Sub frmLctoOrcamentoPagto_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown

        Select Case e.KeyCode

            Case Keys.Enter

                SendKeys.Send("{Tab}")

        End Select

    End Sub

    ''' <summary>
    ''' Resets the form and then fills it from the matching row. When there is no match, the form
    ''' stays blank with its defaults.
    ''' </summary>
    Public Sub LocalizarOrcamento(ByVal id As Double)

        Dim Sql As String
        Dim Rst As ADODB.Recordset = New ADODB.RecordsetClass

        LimparForm(Me)
        txtValor.Text = "0,00"
        chkEfetivar.Checked = True

        Sql = "SELECT * FROM `orcamento` Where IdOrc = '" & Trim(CStr(id)) & "' "

        If Consultar(Sql, Rst, True, True) Then

            If Rst.RecordCount > 0 Then

                txtCodigo.Text = Format(Rst("IdOrc").Value, "00000")   'Campo chave -> apenas para Leitura

                If Not String.IsNullOrEmpty(Rst("Data").Value.ToString) Then
                    dtDataLancamento.Value = CDate(Rst("Data").Value.ToString)
                End If

                If Not String.IsNullOrEmpty(Rst("Descricao").Value.ToString) Then txtHistorico.Text = Rst("Descricao").Value.ToString

                ' The supplier name is refreshed from the supplier table through
                ' LocalizarFavorecido, not taken from the stored DescricaoForn.
                If Not String.IsNullOrEmpty(Rst("Fornecedor").Value.ToString) Then LocalizarFavorecido(CDbl(Rst("Fornecedor").Value.ToString))

                ' The cost center is likewise looked up by its stored id_string, so the
                ' description shown comes from centro_custo.
                If Not String.IsNullOrEmpty(Rst("CentroCusto").Value.ToString) Then LocalizarCentroCustoString(Rst("CentroCusto").Value.ToString)

                If Not String.IsNullOrEmpty(Rst("Parcela").Value.ToString) Then txtParcela.Text = Rst("Parcela").Value.ToString

                ' The box is checked only when the stored value is exactly "S"; any other value,
                ' or an empty one, unchecks it.
                If Not String.IsNullOrEmpty(Rst("Efetivo").Value.ToString) And Rst("Efetivo").Value.ToString = "S" Then
                    chkEfetivar.Checked = True
                Else
                    chkEfetivar.Checked = False
                End If

                ' A Tipo other than "E" or "S" sets neither radio button here.
                If Rst("Tipo").Value.ToString = "E" Then

                    RbtEntrada.Checked = True

                End If

                If Rst("Tipo").Value.ToString = "S" Then

                    RbtSaida.Checked = True

                End If
                ' Valor is copied as the recordset returns it, without the Standard formatting
                ' that txtValor_LostFocus applies.
                If Not String.IsNullOrEmpty(Rst("Valor").Value.ToString) Then txtValor.Text = Rst("Valor").Value.ToString

            End If

            Rst.Close()

        End If

    End Sub

    ''' <summary>
    ''' Asks for confirmation, showing the code padded to five digits, then deletes inside a
    ''' transaction.
    ''' </summary>
    Private Sub btExcluir_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btExcluir.Click

        If txtCodigo.Text.Length > 0 Then

            If MsgBox("Tem certeza que deseja excluir o Orçamento " & Format(Convert.ToDouble(txtCodigo.Text), "00000") & " ?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question) = MsgBoxResult.Yes Then

                Executar("START TRANSACTION", True, True, 0)
                ' If the DELETE fails, the transaction is rolled back and the method returns
                ' early, so no trace is written and the form keeps its data.
                If Not Executar("Delete from `orcamento` where IdOrc = '" & EscaparSql(txtCodigo.Text) & "'", True, True, 0) Then
                    Executar("ROLLBACK", True, True, 0)
                    Return
                End If
                Executar("COMMIT", True, True, 0)

                Call GravaRastreamento("Excluiu a Previsao " & txtCodigo.Text)

                Call LimparForm(Me)
                txtValor.Text = "0,00"
                chkEfetivar.Checked = True

                MsgBox("Registro Excluido com sucesso.", MsgBoxStyle.Information)

            End If

        End If

    End Sub

    ''' <summary>
    ''' Opens the averages form without blocking, owned by this form.
    ''' </summary>
    Private Sub btnLctoMedia_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnLctoMedia.Click

        Dim Frm As New frmOrcamentoMedia

        Frm.Show(Me)

    End Sub

    Private Sub btLimparCentroCusto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btLimparCentroCusto.Click

        txtCodigoCentroCusto.Text = ""
        txtCodigoStringCentroCusto.Text = ""
        txtDescCentroCusto.Text = ""
        txtCodigoStringCentroCusto.Focus()

    End Sub

    Private Sub btLimparFornecedor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btLimparFornecedor.Click

        txtCodigoFornecedor.Text = ""
        txtDescricaoFornecedor.Text = ""
        txtCodigoFornecedor.Focus()

    End Sub

    ''' <summary>
    ''' Reformats the typed value with the Standard named format, which shows two decimal places.
    ''' </summary>
    Private Sub txtValor_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtValor.LostFocus

        If txtValor.Text <> "" Then txtValor.Text = Format(txtValor.Text, "standard")

    End Sub

    ''' <summary>
    ''' Opens the import form without blocking, owned by this form.
    ''' </summary>
    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click

        Dim Frm As New frmImportarOrcamento

        Frm.Show(Me)

    End Sub

    ''' <summary>
    ''' Users whose menu profile equals IdConsulta can view records but cannot save or delete them.
    ''' </summary>
    Private Sub frmLctoOrcamentoPagto_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        If usuario.perfil_menus = IdConsulta Then

            btSalvar.Enabled = False
            btExcluir.Enabled = False

        End If

    End Sub

    Private Sub btPesquisar_Click(sender As Object, e As EventArgs) Handles btPesquisar.Click

        PesquisarOrcamento(Me, "LocalizarOrcamento", "")

    End Sub

    ''' <summary>
    ''' Unlike the other reset points, this one leaves chkEfetivar as LimparForm sets it.
    ''' </summary>
    Private Sub btNovo_Click(sender As Object, e As EventArgs) Handles btNovo.Click

        Call LimparForm(Me)
        txtValor.Text = "0,00"

    End Sub

End Class
End Namespace
