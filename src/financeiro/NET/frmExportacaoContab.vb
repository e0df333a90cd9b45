' Lists the accounting entries of the Contabilidade table for a chosen date range, checks them,
' and exports them into the `diario` and `diario_det` tables of the accounting database named by
' `strBD_Contab`. Pesquisar fills the list, totals credits and debits, and counts rows with blank
' account, flag or complement. It enables the export button only when the totals balance and no
' row is blank. Exportar_Contabil works inside one transaction. It removes earlier financial
' headers for the range, then for each entry finds or creates a `diario` header for its date and
' origin string and adds one `diario_det` line. The date pickers and the month/year text box are
' shared by both steps, along with the globals `intAnoMesAberto`, `strBD_Contab` and `usuario`.
Imports System.Windows.Forms.ListViewItem
Imports ADODB
Imports Modulos.classPrincipal
Imports Modulos.classMySQL
Imports Modulos

Namespace Financeiro.NET
Public Class frmExportacaoContab
    Private Sub btFechar_Click(sender As Object, e As EventArgs) Handles btFechar.Click
        Me.Close()
    End Sub

    Private Sub btNovo_Click(sender As Object, e As EventArgs) Handles btNovo.Click
        ' Clears the form's fields and returns focus to the start date so a new search can be
        ' typed.
        LimparForm(Me)
        Me.dtpInicio.Focus()
    End Sub

    Private Sub frmExportacaoContab_Load(sender As Object, e As EventArgs) Handles Me.Load
        Dim data_base As Date

        ' `intAnoMesAberto` is read as yyyyMM, with the year in the first four characters and the
        ' month in the last two, e.g. 202403 gives the string "01/03/2024", the first day of the
        ' open month.
        data_base = CDate("01/" & Microsoft.VisualBasic.Right(intAnoMesAberto, 2) & "/" & Microsoft.VisualBasic.Left(intAnoMesAberto, 4))
        With Me
            .dtpInicio.Value = data_base
            ' Adding one month and going back one day gives the last day of that month, e.g.
            ' 01/03/2024 becomes 31/03/2024.
            .dtpFim.Value = data_base.AddMonths(1).AddDays(-1)
            'Mês Ano da Contabilidade
            Dim sCompetencia As String = GetConfig("ano_mes", intAnoMesAberto, strBD_Contab, "")
            ' The `ano_mes` setting is also yyyyMM and is shown as MM/yyyy, e.g. 202403 becomes
            ' "03/2024"; Exportar_Contabil later parses this text back.
            .txtMesAnoContabil.Text = Microsoft.VisualBasic.Right(sCompetencia, 2) & "/" & Microsoft.VisualBasic.Left(sCompetencia, 4)
        End With

        ' Users with the consultation profile may look but cannot export or delete.
        If usuario.perfil_menus = (IdConsulta) Then
            Me.btExportar.Enabled = False
            Me.btExcluir.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' Loads the period's entries into `lvItem`, sums C and D values, and counts blank fields; its
    ''' result decides whether exporting is allowed.
    ''' </summary>
    Private Sub Pesquisar()
        Dim frm As New frmAguarde("Aguarde! Localizando lanctos do período...")
        frm.Show(Me)
        ' The form stays disabled while the wait window is shown, so every exit path must close
        ' `frm` and re-enable the form, as the zero-count branch does.
        Me.Enabled = False

        Dim strSQL As String
        Dim rs As New Recordset
        Dim dblCredito As Double
        Dim dblDebito As Double
        Dim dblDiferenca As Double
        Dim sIdTabela As String
        Dim lviItem As New ListViewItem
        Dim iErros As Double

        dblCredito = 0
        dblDebito = 0
        dblDiferenca = 0
        ' Totals are reset on screen first so an earlier search's figures never stay visible
        ' beside a new list.
        txtCredito.Text = Format(dblCredito, "standard")
        txtDebito.Text = Format(dblDebito, "standard")
        txtDiferenca.Text = Format(dblDiferenca, "standard")

        'Desabilitar botão exportar
        btExportar.Enabled = False

        lvItem.Items.Clear()

        'obter o número de registros da consulta' pegar a 1ª coluna valor na posição 0
        strSQL = "SELECT COUNT(ContaContabil) "
        strSQL &= "FROM Contabilidade "
        strSQL &= "WHERE Data Between '" & Format(dtpInicio.Value, "yyyy-MM-dd") & "' And '" & Format(dtpFim.Value, "yyyy-MM-dd") & "'"

        If Consultar(strSQL, rs, True, True) Then
            If rs.RecordCount > 0 Then
                If rs.Fields(0).Value <> 0 Then
                    pgb.Minimum = 0
                    pgb.Maximum = rs.Fields(0).Value + 1
                    pgb.Value = 0
                Else
                    frm.Close()
                    Me.Enabled = True
                    MsgBox("Nenhum lançamento encontrado no período informado. ", MsgBoxStyle.Critical, "Erro")
                    Exit Sub
                End If
            End If
        End If
        rs.Close()

        ' Same date range as the count, with the columns needed for display and checking.
        strSQL = "SELECT ContaContabil, Data, CentroCusto, Complemento, Valor, Flag, Tabela, IdTabela, lote, ContabSimples "
        strSQL &= "FROM Contabilidade "
        strSQL &= "WHERE Data Between '" & Format(dtpInicio.Value, "yyyy-MM-dd") & "' And '" & Format(dtpFim.Value, "yyyy-MM-dd") & "'"

        ' The checked radio button picks the sort; when none is checked the list is sorted by
        ' IdTabela.
        If RbtLacto.Checked Then
            strSQL &= "ORDER BY IdTabela"
        ElseIf RbtConta.Checked Then
            strSQL &= "ORDER BY ContaContabil"
        ElseIf RbtData.Checked Then
            strSQL &= "ORDER BY Data"
        ElseIf RbtValor.Checked Then
            strSQL &= "ORDER BY Valor"
        Else
            strSQL &= "ORDER BY IdTabela"
        End If

        If Consultar(strSQL, rs, True, True) Then
            If rs.RecordCount > 0 Then
                Do While Not rs.EOF
                    ' The first column holds the raw Tabela code; lvItem_DoubleClick reads it to
                    ' choose which document form to open.
                    lviItem = lvItem.Items.Add(rs.Fields("Tabela").Value)

                    ' Codes 1 to 7 map to a suffix appended to the IdTabela padded to five digits,
                    ' e.g. Tabela 3 and IdTabela 42 give "00042 LR".
                    If rs.Fields("Tabela").Value = 1 Then
                        lviItem.SubItems.Add(Format(rs.Fields("IdTabela").Value, "00000") & " LP")
                    ElseIf rs.Fields("Tabela").Value = 2 Then
                        lviItem.SubItems.Add(Format(rs.Fields("IdTabela").Value, "00000") & " PS")
                    ElseIf rs.Fields("Tabela").Value = 3 Then
                        lviItem.SubItems.Add(Format(rs.Fields("IdTabela").Value, "00000") & " LR")
                    ElseIf rs.Fields("Tabela").Value = 4 Then
                        lviItem.SubItems.Add(Format(rs.Fields("IdTabela").Value, "00000") & " RS")
                    ElseIf rs.Fields("Tabela").Value = 5 Then
                        lviItem.SubItems.Add(Format(rs.Fields("IdTabela").Value, "00000") & " P")
                    ElseIf rs.Fields("Tabela").Value = 6 Then
                        lviItem.SubItems.Add(Format(rs.Fields("IdTabela").Value, "00000") & " R")
                    ElseIf rs.Fields("Tabela").Value = 7 Then
                        lviItem.SubItems.Add(Format(rs.Fields("IdTabela").Value, "00000") & " AD")
                    End If

                    ' Each blank account, flag or complement adds one error and paints the row
                    ' red, so a row with all three blank counts as three errors.
                    If rs.Fields("ContaContabil").Value = "" Then
                        iErros += 1
                        lviItem.ForeColor = Color.Red
                    End If
                    lviItem.SubItems.Add(rs.Fields("ContaContabil").Value.ToString)

                    If rs.Fields("Flag").Value = "" Then
                        iErros += 1
                        lviItem.ForeColor = Color.Red
                    End If
                    lviItem.SubItems.Add(rs.Fields("Flag").Value.ToString)


                    If rs.Fields("Complemento").Value = "" Then
                        iErros += 1
                        lviItem.ForeColor = Color.Red
                    End If
                    lviItem.SubItems.Add(rs.Fields("Complemento").Value.ToString)

                    lviItem.SubItems.Add(Format(rs.Fields("Data").Value, "dd/MM/yyyy"))
                    lviItem.SubItems.Add(Format(rs.Fields("Valor").Value, "standard"))
                    ' Only flags "C" and "D" feed the totals; a row with any other flag is listed
                    ' but not summed.
                    If rs.Fields("Flag").Value = "C" Then
                        dblCredito += rs.Fields("Valor").Value
                    ElseIf rs.Fields("Flag").Value = "D" Then
                        dblDebito += rs.Fields("Valor").Value
                    End If
                    rs.MoveNext()
                Loop
            End If
        End If
        rs.Close()

        ' Credit minus debit, e.g. credits 150.00 and debits 100.00 give 50.00, which keeps export
        ' disabled.
        dblDiferenca = dblCredito - dblDebito
        txtCredito.Text = Format(dblCredito, "standard")
        txtDebito.Text = Format(dblDebito, "standard")
        txtDiferenca.Text = Format(dblDiferenca, "standard")
        txtErros.Text = iErros

        frm.Close()
        Me.Enabled = True

        ' Export is allowed only when credits equal debits and no field is blank, and never for
        ' the consultation profile.
        If txtDiferenca.Text <> 0 Or iErros > 0 Then
            'Desabilitar botão exportar
            btExportar.Enabled = False
        Else
            'Se existirem dados na ListView habilita Botão exportar
            btExportar.Enabled = (usuario.perfil_menus <> (IdConsulta))
        End If

    End Sub
    Private Sub btPesquisar_Click(sender As Object, e As EventArgs) Handles btPesquisar.Click
        Call Pesquisar()
    End Sub

    Private Sub dtpFim_LostFocus(sender As Object, e As EventArgs) Handles dtpFim.LostFocus
        ' `Mid` takes characters 4–5 and 7–10 of each date's text, which in dd/MM/yyyy form is the
        ' month and year, e.g. 15/03/2024 gives "03/2024". When both dates fall in the same month,
        ' that month fills the field; otherwise the field is cleared.
        If Mid(dtpInicio.Value, 4, 2) & "/" & Mid(dtpInicio.Value, 7, 4) = Mid(dtpFim.Value, 4, 2) & "/" & Mid(dtpFim.Value, 7, 4) Then
            txtMesAnoContabil.Text = Mid(dtpFim.Value, 4, 2) & "/" & Mid(dtpFim.Value, 7, 4)
        Else
            txtMesAnoContabil.Text = ""
        End If
    End Sub

    Private Sub frmExportacaoContab_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            ' Lets Enter move to the next control like Tab.
            Case Keys.Enter : SendKeys.Send("{Tab}") 'faz o enter funcionar como TAB
        End Select
    End Sub

    ''' <summary>
    ''' Opens the source document of the double-clicked entry in the form that matches its Tabela
    ''' code.
    ''' </summary>
    Private Sub lvItem_DoubleClick(sender As Object, e As EventArgs) Handles lvItem.DoubleClick
        Dim Itm As ListViewItem
        For Each Itm In lvItem.SelectedItems
            ' The form type comes from the first selected item's code, while the id comes from
            ' each item in the loop. The id is the first six characters of the origin column, e.g.
            ' "00042 " from "00042 LR".
            If lvItem.SelectedItems.Item(0).Text = 1 Then
                Dim frm As New frmLanctoPagar
                frm.Show(Me)
                frm.LocalizarLanctoPagar(Mid(Itm.SubItems(1).Text, 1, 6))
                frm.BringToFront()
            ElseIf lvItem.SelectedItems.Item(0).Text = 2 Then
                Dim frm As New frmLanctoPagarSimples
                frm.Show(Me)
                frm.LocalizarLancto(Mid(Itm.SubItems(1).Text, 1, 6))
                frm.BringToFront()
            ElseIf lvItem.SelectedItems.Item(0).Text = 3 Then
                Dim frm As New frmLanctoReceber
                frm.Show(Me)
                frm.LocalizarLanctoReceber(Mid(Itm.SubItems(1).Text, 1, 6))
                frm.BringToFront()
            ElseIf lvItem.SelectedItems.Item(0).Text = 4 Then
                Dim frm As New frmLanctoReceberSimples
                frm.Show(Me)
                frm.LocalizarLancto(Mid(Itm.SubItems(1).Text, 1, 6))
                frm.BringToFront()
            ElseIf lvItem.SelectedItems.Item(0).Text = 5 Then
                Dim frm As New frmPagamento
                frm.Show(Me)
                frm.LocalizarPagto(Mid(Itm.SubItems(1).Text, 1, 6))
                frm.BringToFront()
            ElseIf lvItem.SelectedItems.Item(0).Text = 6 Then
                Dim frm As New frmRecebimento
                frm.Show(Me)
                frm.LocalizarReceb(Mid(Itm.SubItems(1).Text, 1, 6))
                frm.BringToFront()
            ElseIf lvItem.SelectedItems.Item(0).Text = 7 Then
                Dim frm As New frmBaixarAdiantamento
                frm.Show(Me)
                frm.LocalizarLanctoAdiantamento(Mid(Itm.SubItems(1).Text, 1, 6))
                frm.BringToFront()
            End If
        Next
    End Sub

    ''' <summary>
    ''' Prepares a value for a single-quoted SQL literal. Nothing or DBNull becomes an empty string,
    ''' and backslashes and quotes are doubled, e.g. O'Brien becomes O''Brien and a\b becomes a\\b.
    ''' </summary>
    Private Function EscaparSQL(ByVal valor As Object) As String
        If valor Is Nothing OrElse IsDBNull(valor) Then
            Return ""
        End If
        Return CStr(valor).Replace("\", "\\").Replace("'", "''")
    End Function

    ''' <summary>
    ''' Writes the period's Contabilidade rows into the accounting journal as headers with detail
    ''' lines, committing or rolling back everything at once.
    ''' </summary>
    Private Sub Exportar_Contabil()
        Dim sSQL As String
        Dim rs As New Recordset
        Dim rc As New Recordset
        Dim rsDiario As New Recordset


        Dim iID As Integer = 0
        Dim str_id_origem As String = ""
        ' Turns MM/yyyy back into yyyyMM, e.g. "03/2024" gives "202403".
        Dim anomes As String = Mid(txtMesAnoContabil.Text, 4, 4) & Mid(txtMesAnoContabil.Text, 1, 2)
        ' With Resume Next, a failing statement sets `Err` and the run continues. The `Err.Number`
        ' check at the end then decides between COMMIT and ROLLBACK.
        On Error Resume Next

        ' Exporting into a month before the open one is refused, e.g. open month 202404 against
        ' 03/2024 compares "202404" > "202403" and stops before anything is written.
        If intAnoMesAberto > Mid(Me.txtMesAnoContabil.Text, 4, 4) & Mid(Me.txtMesAnoContabil.Text, 1, 2) Then
            MsgBox("O lote está fechado, verifique na contabilidade!", vbExclamation)
            Exit Sub
        End If


        ' The transaction starts before the delete, so the removal and all inserts are kept or
        ' undone together.
        Executar("START TRANSACTION", True, True, 0)

        ' Removes earlier financial headers (`id_origem` 1) in the range, so exporting a period
        ' again replaces that period's headers rather than adding a second set.
        Executar("Delete from " & strBD_Contab & ".`diario` WHERE id_origem = '1' AND DATA between '" & Format(dtpInicio.Value, "yyyy-MM-dd") & "' AND '" & Format(dtpFim.Value, "yyyy-MM-dd") & "'", True, True, 0)

        sSQL = "SELECT idcontabil, tabela, idtabela, contacontabil, descricao, data, flag, complemento, valor FROM Contabilidade "
        sSQL &= " WHERE Data Between '" & Format(dtpInicio.Value, "yyyy-MM-dd") & "' And '" & Format(dtpFim.Value, "yyyy-MM-dd") & "'"
        sSQL &= " ORDER BY IdTabela"

        If Consultar(sSQL, rs, True, True) Then
            If rs.RecordCount > 0 Then

                pgb.Minimum = 0
                pgb.Value = pgb.Minimum
                ' One step per entry, advanced once per row in the loop below.
                pgb.Maximum = rs.RecordCount

                Do While Not rs.EOF

                    ' Builds the same origin string shown in Pesquisar's second column; it groups
                    ' detail lines under one header.
                    If rs.Fields("Tabela").Value = 1 Then
                        str_id_origem = Format(rs.Fields("IdTabela").Value, "00000") & " LP"
                    ElseIf rs.Fields("Tabela").Value = 2 Then
                        str_id_origem = Format(rs.Fields("IdTabela").Value, "00000") & " PS"
                    ElseIf rs.Fields("Tabela").Value = 3 Then
                        str_id_origem = Format(rs.Fields("IdTabela").Value, "00000") & " LR"
                    ElseIf rs.Fields("Tabela").Value = 4 Then
                        str_id_origem = Format(rs.Fields("IdTabela").Value, "00000") & " RS"
                    ElseIf rs.Fields("Tabela").Value = 5 Then
                        str_id_origem = Format(rs.Fields("IdTabela").Value, "00000") & " P"
                    ElseIf rs.Fields("Tabela").Value = 6 Then
                        str_id_origem = Format(rs.Fields("IdTabela").Value, "00000") & " R"
                    ElseIf rs.Fields("Tabela").Value = 7 Then
                        str_id_origem = Format(rs.Fields("IdTabela").Value, "00000") & " AD"
                    End If

                    pgb.Value += 1 'incrementa progress bar

                    sSQL = ""
                    ' Looks for a header with the same date and origin string. Entries of one
                    ' document on one date share a header, e.g. two "00042 LR" rows on 05/03/2024
                    ' give one header with two detail lines.
                    sSQL = "SELECT `id` "
                    sSQL &= "FROM `" & strBD_Contab & "`.`diario` "
                    sSQL &= "WHERE `data` = '" & Format(rs.Fields("Data").Value, "yyyy-MM-dd") & "'"
                    sSQL &= "AND `id_origem` = 1 "
                    sSQL &= "AND `descricao_origem` = 'FINANCEIRO' "
                    sSQL &= "AND `string_origem` = '" & str_id_origem & "' "
                    If Consultar(sSQL, rsDiario, True, True) Then
                        If rsDiario.RecordCount = 0 Then
                            sSQL = "INSERT INTO `" & strBD_Contab & "`.`diario` SET "
                            sSQL &= "`data` = '" & Format(rs.Fields("Data").Value, "yyyy-MM-dd") & "', "
                            sSQL &= "`tipo` = 'R', "
                            sSQL &= "`partida` = 'S', "
                            ' `anomes` is written unquoted as a number.
                            sSQL &= "`anomes` = " & anomes & ", "
                            sSQL &= "`id_lote` = 0, "
                            ' The lot label is "FIN " followed by the MM/yyyy text, e.g. "FIN
                            ' 03/2024".
                            sSQL &= "`id_string_lote` = 'FIN " & txtMesAnoContabil.Text & "', "
                            sSQL &= "`conciliado` = 0, "
                            sSQL &= "`obs` = '', "
                            sSQL &= "`id_origem` = 1, "
                            sSQL &= "`descricao_origem` = 'FINANCEIRO', "
                            sSQL &= "`string_origem` = '" & str_id_origem & "',"
                            sSQL &= "`id_usuario` = " & usuario.id & ", "
                            sSQL &= "`nome_usuario` = '" & EscaparSQL(usuario.nome) & "', "
                            sSQL &= "`data_hora_usuario` = '" & Format(GetDataHoraMySQL(), "yyyy-MM-dd HH:mm:ss") & "' "
                            ' The new header's id is read right after the insert so the detail
                            ' line below can point to it.
                            Executar(sSQL, True, True, 0)
                            'grava o ultimo id do comando de insert
                            iID = GetLastInsertID("`" & strBD_Contab & "`.`diario`")

                        Else
                            ' An existing header is reused, so later entries of the same document
                            ' and date join it.
                            iID = rsDiario.Fields("Id").Value
                        End If
                    End If
                    rsDiario.Close()


                    sSQL = ""
                    ' Each Contabilidade row becomes one detail line. It carries the account id,
                    ' description, formatted account, value, complement as history text and the
                    ' C/D flag, linked by `iID` to the header found or created above.
                    sSQL = "INSERT INTO `" & strBD_Contab & "`.`diario_det` SET "
                    sSQL &= "`id_diario` = " & iID & ", "
                    sSQL &= "`id_conta` = " & rs.Fields("IdContabil").Value & ", "
                    sSQL &= "`descricao_conta` = '" & EscaparSQL(rs.Fields("Descricao").Value) & "', "
                    sSQL &= "`conta_formatada` = '" & EscaparSQL(rs.Fields("ContaContabil").Value) & "', "
                    sSQL &= "`valor` = '" & SetDoubleMySql(rs.Fields("valor").Value) & "', "
                    sSQL &= "`id_historico_padrao` = 0, "
                    sSQL &= "`descricao_historico_padrao` = '" & EscaparSQL(rs.Fields("Complemento").Value) & "', "
                    sSQL &= "`deb_cred` = '" & EscaparSQL(rs.Fields("Flag").Value) & "' "

                    Executar(sSQL, True, True, 0)

                    rs.MoveNext()
                Loop

            End If
        End If
        rs.Close()
        ' Any failure since Resume Next leaves `Err.Number` non-zero and undoes the delete and all
        ' inserts; otherwise the whole export is committed.
        If Err.Number = 0 Then
            Executar("COMMIT", True, True, 0)
            MsgBox("Dados Exportados com sucesso.", vbInformation)
        Else
            MsgBox("Não foi possível completar: Mensagem N°: " & Err.Number & " (" & Err.Description & ")", vbCritical, "Erro")
            Executar("ROLLBACK", True, True, 0)
        End If

    End Sub
    Private Sub btExportar_Click(sender As Object, e As EventArgs) Handles btExportar.Click

        ' No checks run again here; the button is turned on only by Pesquisar once its checks
        ' pass.
        Call Exportar_Contabil()
    End Sub

    ''' <summary>
    ''' Changing the sort option runs the search again so the list follows the new order.
    ''' </summary>
    Private Sub RbtLacto_Click(sender As Object, e As EventArgs) Handles RbtLacto.Click
        Pesquisar()
    End Sub

    Private Sub RbtValor_Click(sender As Object, e As EventArgs) Handles RbtValor.Click
        Pesquisar()
    End Sub

    Private Sub RbtData_Click(sender As Object, e As EventArgs) Handles RbtData.Click
        Pesquisar()
    End Sub

    Private Sub RbtConta_Click(sender As Object, e As EventArgs) Handles RbtConta.Click
        Pesquisar()
    End Sub
End Class
End Namespace
