' Maintains cost-center records in the `centro_custo` table. The form loads a record by id,
' validates it and inserts or updates it, changes only its active flag, deletes it, links it to an
' account from the chart of accounts, and prints a report of all records. txtCodigoPrincipal holds
' the key of the loaded record and decides between INSERT and UPDATE; an empty value means a new
' record. Saving, changing and deleting first query pagarcentrocusto and recebercentrocusto for
' entries that reference the record. Save and delete are disabled when the user's menu profile
' equals IdConsulta.
Imports System.IO
Imports ADODB
Imports Modulos.classMySQL
Imports Modulos.classPrincipal
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared

Namespace Financeiro.NET
Public Class frmCadastroCentroCusto

    Private Sub BtFechar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btFechar.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Starts a blank record by clearing every field with LimparForm. With txtCodigoPrincipal
    ''' empty, the next Salvar builds an INSERT. New records start with Ativo checked, and Save and
    ''' Delete stay disabled for IdConsulta profiles.
    ''' </summary>
    Private Sub BtNovo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btNovo.Click
        LimparForm(Me)
        grpDados.Enabled = True
        btSalvar.Enabled = usuario.perfil_menus <> IdConsulta
        btExcluir.Enabled = usuario.perfil_menus <> IdConsulta
        chkAtivo.Checked = True
        txtCodigoString.Focus()
    End Sub

    Private Sub BtPesquisar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btPesquisar.Click
        PesquisarCentroCusto(Me, "Localizar", "")
    End Sub

    ''' <summary>
    ''' Doubles backslashes, then single quotes, so user text can sit inside a quoted MySQL literal,
    ''' where backslash is an escape character by default. For example, O'Neil\A becomes O''Neil\\A.
    ''' </summary>
    Private Function EscaparSql(ByVal valor As String) As String
        Return valor.Replace("\", "\\").Replace("'", "''")
    End Function

    ''' <summary>
    ''' Clears the form before querying, so an id with no matching row leaves empty fields instead
    ''' of the previous record's data. On a match the id fills both code boxes with five digits: 7
    ''' becomes "00007". Setting txtCodigoPrincipal here is what makes a later Salvar or Alterar
    ''' target this row.
    ''' </summary>
    Sub Localizar(ByVal id As Double)
        Dim Sql As String = "select * from `centro_custo` where id=" & id
        Dim RS As New Recordset

        LimparForm(Me)
        grpDados.Enabled = True
        btSalvar.Enabled = usuario.perfil_menus <> IdConsulta
        btExcluir.Enabled = usuario.perfil_menus <> IdConsulta
        If Consultar(Sql, RS, True, True) Then
            If RS.RecordCount > 0 Then
                txtCodigo.Text = Format(id, "00000")
                txtCodigoPrincipal.Text = Format(id, "00000")
                txtDescricao.Text = RS!descricao.Value.ToString()
                txtCodigoString.Text = RS!id_string.Value.ToString()
                ' The account fields are filled only when id_conta is positive. Salvar stores 0
                ' when no account is chosen, so 0 reads as "no account linked".
                If RS!id_conta.Value > 0 Then
                    txtCodigoConta.Text = RS!id_conta.Value.ToString()
                    txtDescricaoConta.Text = RS!descricao_conta.Value.ToString()
                    txtConta.Text = RS!conta_impressao.Value.ToString()
                End If
                chkAtivo.Checked = RS!ativo.Value
                chkAnalitico.Checked = RS!analitico.Value
                chkEntrada.Checked = RS!entrada.Value
                chkSaida.Checked = RS!saida.Value
            End If
        End If
    End Sub

    ''' <summary>
    ''' Enter loads the record only if the text parses as a number; non-numeric text is ignored.
    ''' Non-short-circuit And evaluates all three operands, but TryParse already fails on empty
    ''' text. F3 opens the search dialog instead.
    ''' </summary>
    Private Sub TxtCodigo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCodigo.KeyDown
        Dim idCodigo As Double
        If e.KeyCode = Keys.Enter And txtCodigo.Text.Length > 0 And Double.TryParse(txtCodigo.Text, idCodigo) Then
            ' The text is converted to Double before being passed.
            Localizar(idCodigo)
        ElseIf e.KeyCode = Keys.F3 Then
            PesquisarCentroCusto(Me, "Localizar", "")
        End If
    End Sub

    ''' <summary>
    ''' Validates in a fixed order: code, then description, then account. The first failure shows a
    ''' message, focuses the matching control and stops. Next it looks up id_string. If the code
    ''' exists and the user confirms, saving is refused when any payable or receivable entry
    ''' references the loaded key. Declining the prompt aborts without writing. Because the lookup
    ''' matches on id_string only, re-saving a loaded record with an unchanged code finds the record
    ''' itself and still prompts.
    ''' </summary>
    Sub Salvar()
        Dim strSQL As String = ""
        Dim RS As New Recordset
        Dim RS2 As New Recordset
        Dim Controles(0) As Control
        Dim Mensagem As String
        Controles(0) = txtCodigoString
        Mensagem = TestarCampos(Controles)
        If Mensagem.Length > 0 Then
            MsgBox(Mensagem, MsgBoxStyle.Exclamation, "Informação requerida")
            txtCodigoString.Focus()
        Else
            Controles(0) = txtDescricao
            Mensagem = TestarCampos(Controles)
            If Mensagem.Length > 0 Then
                MsgBox(Mensagem, MsgBoxStyle.Exclamation, "Informação requerida")
                txtDescricao.Focus()
            Else
                ' The account is judged present by its description, which only Localizar or
                ' LocalizarConta fill. Clearing the account with btLimparConta therefore blocks
                ' saving.
                Controles(0) = txtDescricaoConta
                Mensagem = TestarCampos(Controles)
                If Mensagem.Length > 0 Then
                    MsgBox("* O campo `Conta` não foi preenchido.", MsgBoxStyle.Exclamation, "Informação requerida")
                    btPesqConta.Focus()
                    Exit Sub
                End If

                'Verificar se Centro de Custo já existe no Banco de Dados
                strSQL = "Select * from `centro_custo` where id_string = '" & EscaparSql(txtCodigoString.Text) & "'"
                If Consultar(strSQL, RS, True, True) Then
                    If RS.RecordCount > 0 Then
                        If MsgBox("Centro de Custo já existe, deseja continuar ?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Atenção") = DialogResult.Yes Then
                            ' The link check uses txtCodigoPrincipal, not the row found by
                            ' id_string. For a new record the key is empty, so the query compares
                            ' against ''.
                            strSQL = "SELECT * FROM `pagarcentrocusto` Where Idcentrocusto = '" & EscaparSql(Trim(txtCodigoPrincipal.Text)) & "'"
                            If Consultar(strSQL, RS2, True, True) Then
                                If RS2.RecordCount > 0 Then
                                    MsgBox("Centro de Custo tem vinculo, não poder ser alterado.", MsgBoxStyle.Information)
                                    RS2.Close()
                                    RS.Close()
                                    Exit Sub
                                End If
                            End If
                            RS2.Close()

                            strSQL = "SELECT * FROM `Recebercentrocusto` Where Idcentrocusto = '" & EscaparSql(Trim(txtCodigoPrincipal.Text)) & "'"
                            If Consultar(strSQL, RS2, True, True) Then
                                If RS2.RecordCount > 0 Then
                                    MsgBox("Centro de Custo tem vinculo, não poder ser alterado.", MsgBoxStyle.Information)
                                    RS2.Close()
                                    RS.Close()
                                    Exit Sub
                                End If
                            End If
                            RS2.Close()
                        Else
                            RS.Close()
                            Exit Sub
                        End If
                    End If
                End If
                RS.Close()

                ' A non-empty key produces an UPDATE limited by "where id=" and appended below; an
                ' empty key produces MySQL's INSERT ... SET form. The audit entry is written
                ' before the statement runs, whether or not it succeeds.
                If txtCodigoPrincipal.Text.Length > 0 Then
                    strSQL = "UPDATE centro_custo set "
                    GravaRastreamento("Alterou Centro de Custo " & txtCodigoString.Text)
                Else
                    strSQL = "INSERT centro_custo SET "
                    GravaRastreamento("Cadastrou Centro de Custo " & txtCodigoString.Text)
                End If
                strSQL &= "id_string='" & EscaparSql(txtCodigoString.Text) & "',"
                strSQL &= "descricao='" & EscaparSql(txtDescricao.Text) & "',"
                ' With no account code, id_conta is stored as 0 and both account texts as NULL.
                ' This is the state Localizar treats as "no account".
                If txtCodigoConta.Text.Length > 0 Then
                    strSQL &= "id_conta=" & txtCodigoConta.Text & ","
                    strSQL &= "descricao_conta='" & EscaparSql(txtDescricaoConta.Text) & "',"
                    strSQL &= "conta_impressao='" & EscaparSql(txtConta.Text) & "',"
                Else
                    strSQL &= "id_conta=0,"
                    strSQL &= "descricao_conta=NULL,"
                    strSQL &= "conta_impressao=NULL,"
                End If
                ' Concatenating a Boolean inserts True or False, which MySQL reads as 1 or 0.
                strSQL &= "ativo=" & chkAtivo.Checked & ","
                strSQL &= "analitico=" & chkAnalitico.Checked & ","
                strSQL &= "entrada=" & chkEntrada.Checked & ","
                strSQL &= "saida=" & chkSaida.Checked & ","
                strSQL &= "id_usuario=" & usuario.id & ","
                ' The final assignment has no trailing comma, so the optional WHERE clause can
                ' follow it directly.
                strSQL &= "data_hora_usuario= CURRENT_TIMESTAMP()"
                If txtCodigoPrincipal.Text.Length > 0 Then
                    strSQL &= " where id=" & txtCodigoPrincipal.Text
                End If
                ' After a successful insert, the new id is read back and formatted, for example 12
                ' becomes "00012". From then on the form holds a key, so the next save becomes an
                ' UPDATE.
                If Executar(strSQL, True, True, 0) Then
                    If Not txtCodigoPrincipal.Text.Length > 0 Then
                        txtCodigoPrincipal.Text = Format(GetLastInsertID("centro_custo"), "00000")
                        txtCodigo.Text = txtCodigoPrincipal.Text
                    End If
                    MsgBox("Registro salvo com sucesso.", MsgBoxStyle.Information, "Salvo.")
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Changes only the active flag and the audit columns of the loaded record; description is the
    ''' only required field. The same id_string lookup runs as in Salvar. A code that is not found
    ''' falls through straight to the update. A found code needs confirmation, and then any linked
    ''' payable or receivable entry needs a second confirmation before jumping to Atualizar.
    ''' Declining any prompt writes nothing.
    ''' </summary>
    Sub Alterar()
        Dim strSQL As String = ""
        Dim RS As New Recordset
        Dim RS2 As New Recordset
        Dim Controles(0) As Control
        Dim Mensagem As String
        Controles(0) = txtDescricao
        Mensagem = TestarCampos(Controles)
        If Mensagem.Length > 0 Then
            MsgBox(Mensagem, MsgBoxStyle.Exclamation, "Informação requerida")
        Else
            'Verificar se Centro de Custo já existe no Banco de Dados
            strSQL = "Select * from `centro_custo` where id_string = '" & EscaparSql(txtCodigoString.Text) & "'"
            If Consultar(strSQL, RS, True, True) Then
                If RS.RecordCount > 0 Then
                    If MsgBox("Centro de Custo já existe, deseja continuar ?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Atenção") = DialogResult.Yes Then

                        'Verifica se já tem lançamentos vinculados
                        strSQL = "SELECT * FROM `pagarcentrocusto` Where Idcentrocusto = '" & EscaparSql(Trim(txtCodigoPrincipal.Text)) & "'"
                        If Consultar(strSQL, RS2, True, True) Then
                            If RS2.RecordCount > 0 Then
                                If MsgBox("Existe vinculo no Pagar, só pode alterar o campo ATIVO, deseja continuar ?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Atenção") = DialogResult.Yes Then
                                    RS2.Close()
                                    RS.Close()
                                    GoTo Atualizar
                                End If
                                RS2.Close()
                                RS.Close()
                                Exit Sub
                            End If
                        End If
                        RS2.Close()

                        strSQL = "SELECT * FROM `Recebercentrocusto` Where Idcentrocusto = '" & EscaparSql(Trim(txtCodigoPrincipal.Text)) & "'"
                        If Consultar(strSQL, RS2, True, True) Then
                            If RS2.RecordCount > 0 Then
                                If MsgBox("Existe vinculo no Receber, só pode alterar o campo ATIVO, deseja continuar ?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Atenção") = DialogResult.Yes Then
                                    RS2.Close()
                                    RS.Close()
                                    GoTo Atualizar
                                End If
                                RS2.Close()
                                RS.Close()
                                Exit Sub
                            End If
                        End If
                        RS2.Close()
                    Else
                        RS.Close()
                        Exit Sub
                    End If
                End If
            End If
            RS.Close()
' Reached either by falling through after RS.Close or by the GoTo branches, which close both
' recordsets before jumping.
Atualizar:
            strSQL = "UPDATE centro_custo set "
            GravaRastreamento("Alterou Centro de Custo " & txtCodigoString.Text)
            strSQL &= "ativo=" & chkAtivo.Checked & ","
            strSQL &= "id_usuario=" & usuario.id & ","
            strSQL &= "data_hora_usuario= CURRENT_TIMESTAMP()"
            ' Relies on txtCodigoPrincipal holding the id set by Localizar or by a prior insert.
            strSQL &= " where id=" & txtCodigoPrincipal.Text
            If Executar(strSQL, True, True, 0) Then
                MsgBox("Registro alterado com sucesso.", MsgBoxStyle.Information, "Salvo.")
            End If
        End If
    End Sub
    'Chama função salvar ao clicar botão salvar
    Private Sub BtSalvar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btSalvar.Click
        Salvar()
    End Sub

    ''' <summary>
    ''' Turns both Enter and Tab into a Tab keystroke, so Enter moves focus to the next control like
    ''' Tab.
    ''' </summary>
    Private Sub frmCadastroCentroCusto_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send("{Tab}")
        ElseIf e.KeyCode = Keys.Tab Then
            SendKeys.Send("{Tab}")
        End If
    End Sub
    ''' <summary>
    ''' Clears all three account fields together, which leaves the record with no linked account.
    ''' Salvar then stops with its account-required message.
    ''' </summary>
    Private Sub BtLimparContaInicial_Click(sender As System.Object, e As System.EventArgs) Handles btLimparConta.Click
        txtCodigoConta.Text = ""
        txtDescricaoConta.Text = ""
        txtConta.Text = ""
    End Sub

    ''' <summary>
    ''' Queries plano_contas in the database named by strBD_PlanoContas, matching the given id
    ''' against id_pc_antigo and limiting rows to intIdEmpresa. The fields are cleared first, so an
    ''' unmatched id leaves no account selected. The plan's own id, not the value passed in, is
    ''' stored in txtCodigoConta.
    ''' </summary>
    Sub LocalizarConta(ByVal id As Double)
        Dim Sql As String = "select id, conta_impressao,descricao from " & strBD_PlanoContas & ".`plano_contas` where id_pc_antigo=" & id & " And id_empresa = " & intIdEmpresa
        Dim RS As New Recordset
        txtCodigoConta.Text = ""
        txtDescricaoConta.Text = ""
        txtConta.Text = ""
        If Consultar(Sql, RS, True, True) Then
            If RS.RecordCount > 0 Then
                txtCodigoConta.Text = RS!id.Value.ToString()
                txtDescricaoConta.Text = Trim(RS!descricao.Value.ToString())
                txtConta.Text = RS!conta_impressao.Value.ToString()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Opens the account search with the filter "ativo=1", so only active accounts are offered.
    ''' LocalizarConta is named as the method to receive the choice.
    ''' </summary>
    Private Sub BtPesqConta_Click(sender As System.Object, e As System.EventArgs) Handles btPesqConta.Click
        PesquisarConta(Me, "LocalizarConta", "ativo=1")
    End Sub

    ''' <summary>
    ''' Deletion is offered only when a record is loaded, meaning txtCodigoPrincipal is non-empty,
    ''' and the user confirms.
    ''' </summary>
    Private Sub btExcluir_Click(sender As System.Object, e As System.EventArgs) Handles btExcluir.Click
        If txtCodigoPrincipal.Text.Length > 0 Then
            If MsgBox("Deseja excluir o registro atual?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Atenção") = DialogResult.Yes Then
                Excluir()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Refuses deletion when any payable or receivable entry references the key. Only then is the
    ''' row deleted. The audit entry is written and the form cleared only after the delete succeeds.
    ''' </summary>
    Private Sub Excluir()
        Dim strSQL As String = ""
        Dim RS As New Recordset

        strSQL = "SELECT * FROM `pagarcentrocusto` Where Idcentrocusto = '" & EscaparSql(Trim(txtCodigoPrincipal.Text)) & "'"
        If Consultar(strSQL, RS, True, True) Then
            If RS.RecordCount > 0 Then
                MsgBox("Centro de Custo não poder ser excluido.", MsgBoxStyle.Information)
                RS.Close()
                Exit Sub
            End If
        End If
        RS.Close()
        strSQL = "SELECT * FROM `recebercentrocusto` Where Idcentrocusto = '" & EscaparSql(Trim(txtCodigoPrincipal.Text)) & "'"
        If Consultar(strSQL, RS, True, True) Then
            If RS.RecordCount > 0 Then
                MsgBox("Centro de Custo não poder ser excluido.", MsgBoxStyle.Information)
                RS.Close()
                Exit Sub
            End If
        End If
        RS.Close()

        strSQL = "delete from centro_custo where id=" & txtCodigoPrincipal.Text
        If Executar(strSQL, True, True, 0) Then
            GravaRastreamento("Excluiu o Centro Custo " & txtCodigoString.Text)
            LimparForm(Me)
            MsgBox("Registro excluído com sucesso.", MsgBoxStyle.Information, "Concluído")
        End If
    End Sub

    Private Sub btImprimir_Click(sender As System.Object, e As System.EventArgs) Handles btImprimir.Click
        Imprimir()
    End Sub
    ''' <summary>
    ''' Loads every cost center ordered by description as the report's data source. The report file
    ''' is read from the Rel folder under the application directory. A missing file jumps to Fim so
    ''' the recordset and the wait window are still closed. An empty table shows a message instead.
    ''' The viewer form is opened non-modally and holds the loaded report.
    ''' </summary>
    Private Sub Imprimir()
        Dim frmAguarde1 As New frmAguarde("Aguarde! Imprimindo...")
        frmAguarde1.Show(Me)

        Const arquivo As String = "\Rel\relCadastroCentroCusto.rpt"
        Dim cryRpt As New ReportDocument
        Dim Mensagem As String = ""
        Dim rs As New Recordset
        Dim RS1 As New Recordset

        Dim paginas As String = "Página"
        Dim titulo As String = "Relatório Cadastro Centro de Custo"

        Mensagem = "select * from " & "centro_custo" & " order by Descricao"
        If Consultar(Mensagem, RS1, True, True) Then
            If RS1.RecordCount > 0 Then
                If File.Exists(My.Application.Info.DirectoryPath & arquivo) And RS1.RecordCount > 0 Then
                    cryRpt.Load(My.Application.Info.DirectoryPath & arquivo)
                Else
                    MsgBox("O arquivo `relCadastroCentroCusto.rpt` não foi encontrado!", MsgBoxStyle.Exclamation)
                    GoTo Fim
                End If
                cryRpt.SetDataSource(RS1)

                ' The header subreport cab_retrato.rpt gets its own data source built by
                ' GetCabecalhoRelatorio from the report title.
                cryRpt.Subreports("cab_retrato.rpt").SetDataSource(GetCabecalhoRelatorio(titulo, "", "Relatório Cadastro Centro de Custo"))
                cryRpt.SetParameterValue("pZebrado", 0)
                cryRpt.SetParameterValue("pImprimirRodape", 1)
                cryRpt.SetParameterValue("pPaginaFolha", paginas)
                cryRpt.SetParameterValue("pPagina", 0)

                Dim frmNewRelat As New frmRelatorio

                frmNewRelat.cryRpt = cryRpt
                frmNewRelat.Show(Me)
            Else
                MsgBox("Sem registros para imprimir.", MsgBoxStyle.Information, "Atenção")
                frmAguarde1.Close()
                Exit Sub
            End If
        End If
Fim:
        RS1.Close()
        frmAguarde1.Close()
    End Sub

    ''' <summary>
    ''' Applies at startup the same rule that BtNovo and Localizar reapply: read-only profiles
    ''' cannot save or delete.
    ''' </summary>
    Private Sub frmCadastroCentroCusto_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        If usuario.perfil_menus = IdConsulta Then
            btSalvar.Enabled = False
            btExcluir.Enabled = False
        End If
    End Sub

    Private Sub txtCodigoString_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtCodigoString.KeyDown

    End Sub

    Private Sub btAlterar_Click(sender As System.Object, e As System.EventArgs) Handles btAlterar.Click
        Alterar()
    End Sub

    ''' <summary>
    ''' Passes each typed character in the code box to SomenteDouble, together with the box, to
    ''' decide what is accepted.
    ''' </summary>
    Private Sub txtCodigoString_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtCodigoString.KeyPress
        SomenteDouble(e.KeyChar, txtCodigoString, False)
    End Sub

    ''' <summary>
    ''' Reformats a non-empty code with the mask read from the "conta.Mascaracentro" setting through
    ''' FormatConta, so the duplicate check in Salvar compares formatted codes. An empty box is left
    ''' untouched.
    ''' </summary>
    Private Sub txtCodigoString_Leave(sender As Object, e As System.EventArgs) Handles txtCodigoString.Leave
        Dim MascaraCentro As String
        If txtCodigoString.Text.Length > 0 Then
            MascaraCentro = GetConfig("conta.Mascaracentro", Nothing, "", "")
            txtCodigoString.Text = FormatConta(txtCodigoString.Text, MascaraCentro)
        End If
    End Sub

    Private Sub txtCodigo_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtCodigo.TextChanged

    End Sub


    Private Sub txtCodigoString_TextChanged(sender As Object, e As System.EventArgs) Handles txtCodigoString.TextChanged

    End Sub
End Class
End Namespace
