Imports Modulos
Imports ADODB

Namespace Financeiro.NET
Partial Public Class frmPagamento
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Saves the payment on the form inside one database transaction. It resolves the bank account,
    ''' then totals the grid. Next it either inserts a new Outros record and settles each grid row,
    ''' splitting partial payments, or updates the existing record and settles each row in full. It
    ''' commits only if every statement succeeded, then opens frmContabilizacao with the saved id.
    ''' </summary>
    Private Sub SalvarPagamento()
        Dim strSQL As String = ""
        ' rs is reused, first for the account lookup and then for the Outros lookup; RsVenc is
        ' reused for every per-row query and closed after each one, so it can be opened again on
        ' the next pass.
        Dim rs As Recordset = New Recordset, RsVenc As Recordset = New Recordset
        Dim MTipoOperacao As String = ""
        Dim QtdCusto As Double = 0
        Dim MTipo As String = ""
        Dim MValorCus As Double = 0, MValorVencido As Double = 0, ValorLiquidoPagar As Double = 0
        Dim IdPagamentoSalvo As Double = 0
        Dim MDataLanc As String = ""
        Dim IdLancamentoItem As Integer
        ' Each Executar result is And-ed into this flag. Later statements still run after a
        ' failure, but one False anywhere sends the save to ROLLBACK at the end instead of COMMIT.
        Dim MSucesso As Boolean = True
        ' The transaction opens before any read, so every early exit below issues ROLLBACK first
        ' to avoid leaving it open.
        Executar("START TRANSACTION", True, True, 0)

        ' The account is looked up only when all three bank fields are filled. Otherwise MIdBanco,
        ' MIdAgencia and MIdConta keep the values they already held, and those go into the insert
        ' or update.
        If (Trim(txtCodigoBanco.Text) <> "" And Trim(txtAgencia.Text) <> "" And Trim(txtContaCorrente.Text) <> "") Then
            strSQL = "SELECT * FROM `Conta_Corrente`"
            strSQL = strSQL & " WHERE Id_Banco = '" & TextoSql(Trim(txtCodigoBanco.Text)) & "'"
            strSQL = strSQL & " And Agencia = '" & TextoSql(Trim(txtAgencia.Text)) & "' "
            strSQL = strSQL & " And conta_corrente = '" & TextoSql(Trim(txtContaCorrente.Text)) & "' "

            ' If the query itself fails, neither branch runs, and the save goes on with the
            ' account values held before.
            If Consultar(strSQL, rs, True, True) Then
                If rs.RecordCount > 0 Then
                    ' These fields feed the IdBanco, IdAgencia and IdConta columns written to
                    ' Outros below.
                    MIdBanco = rs.Fields("Numero_Banco").Value
                    MIdAgencia = rs.Fields("Id_Agencia").Value
                    MIdConta = rs.Fields("Id").Value
                    MContaIdC = rs.Fields("Id_Conta_Contabil").Value
                    MContaC = rs.Fields("Conta_Contabil").Value
                    MContaDescC = rs.Fields("Descricao_Conta_Contabil").Value
                Else
                    MsgBox("Banco/Agência/Conta não cadastrada.", MsgBoxStyle.Critical, "Erro")
                    txtCodigoBanco.Focus()
                    rs.Close()
                    Executar("ROLLBACK", True, True, 0)
                    Return
                End If
            End If
            rs.Close()
        End If

        ' Grid columns by index: 0 is the lancamento id, 1 the vencimento id, 3 the document, 4
        ' the description, 5 the amount paid now and 6 the amount due. With two rows paying 100
        ' and 50, MValorCus becomes 150, and the descriptions are joined with two spaces, later
        ' trimmed and upper-cased.
        For i As Integer = 0 To lvItem.Items.Count - 1
            MTipoOperacao = MTipoOperacao & "  " & lvItem.Items(i).SubItems(4).Text
            MValorCus = MValorCus + lvItem.Items(i).SubItems(5).Text
        Next i

        ' The lookup by txtCodigo picks the path. No row leads to the insert branch, a found row
        ' to the update branch, and a failed query to the message and ROLLBACK at the end.
        strSQL = "SELECT * FROM `Outros` Where IdOutro = '" & Trim(txtCodigo.Text) & "'"
        If Consultar(strSQL, rs, True, True) Then
            If rs.RecordCount <= 0 Then
                ' This probes for the NumCheque column. If the select fails, the column is added
                ' and NDocTipoPagamentos is dropped before the insert that names NumCheque. MySQL
                ' commits ALTER TABLE implicitly, so this schema change stays even if the save
                ' later rolls back.
                Dim retorno As Boolean = Executar("select NumCheque from Outros", True, True, 0)
                If Not retorno Then
                    strSQL = ""
                    strSQL = "ALTER TABLE outros ADD COLUMN NumCheque VARCHAR(45) NULL DEFAULT NULL AFTER IdTipoPagamentos"
                    Executar(strSQL, True, True, 0)
                    strSQL = "ALTER TABLE `outros` DROP COLUMN `NDocTipoPagamentos`"
                    Executar(strSQL, True, True, 0)
                End If

                ' IdTipoPagamentos is the first three characters of the combo text, so a text
                ' starting "003" gives 003. Data and CBData both take the picker value and IdDesp
                ' is 0. ValorTotal is the grid sum, while ValorExtenso is built from
                ' txtValorTotPagto.
                strSQL = "INSERT INTO outros (IdTipoPagamentos, NumCheque, Documento, Data, CBData, IdBanco, IdAgencia, "
                strSQL += "IdConta, Favorecido, IdDesp, ValorTotal, ValorExtenso, Finalizado, Simples, Observacoes, IdUsuario, DataInclusao) VALUES "
                strSQL = strSQL & "(" & Mid(cmbTipoPagamento.Text, 1, 3) & ", '" & TextoSql(Trim(txtNDocTipoPgto.Text)) & "', '" & TextoSql(Trim(txtNChequeDoc.Text)) & "', '" & Format(dtpData.Value, "yyyy-MM-dd HH:mm:ss") & "', '" & Format(dtpData.Value, "yyyy-MM-dd HH:mm:ss") & "',"
                strSQL = strSQL & Trim(MIdBanco) & "," & Trim(MIdAgencia) & ", " & Trim(MIdConta) & ","
                strSQL = strSQL & Trim(txtCodFavorecido.Text) & ","
                strSQL = strSQL & "0" & ", '" & SetDoubleMySql(Trim(MValorCus)) & "',"
                strSQL = strSQL & "'" & ValorPorExtenso(Trim(txtValorTotPagto.Text)) & "','" & "S" & "', '" & "N" & "', '" & UCase(Trim(MTipoOperacao)) & "', "
                strSQL = strSQL & usuario.id & ", NOW())"

                MSucesso = Executar(strSQL, True, True, 0) And MSucesso
                ' A blank principal code is filled with the new id padded to five digits, so 42
                ' becomes "00042". All later statements use this text as IdOutros.
                If (txtCodigoPrincipal.Text.Length = 0) Then
                    txtCodigoPrincipal.Text = Format(classPrincipal.GetLastInsertID("outros"), "00000")
                End If

                ' Settlement rows linked to this payment are cleared so that the loop can write
                ' exactly one per grid row.
                strSQL = " DELETE FROM vencimentosbaixa "
                strSQL = strSQL & " WHERE IdOutros = " & Trim(txtCodigoPrincipal.Text)

                MSucesso = Executar(strSQL, True, True, 0) And MSucesso

                For i As Integer = 0 To lvItem.Items.Count - 1
                    ' The grid text converts implicitly to Double. The remainder is due minus
                    ' paid: 500 due and 300 paid leave 200.
                    MValorVencido = lvItem.Items(i).SubItems(6).Text
                    ValorLiquidoPagar = MValorVencido - lvItem.Items(i).SubItems(5).Text
                    IdLancamentoItem = lvItem.Items(i).SubItems(0).Text
                    ' Full payment: the vencimento is closed, and the Pagar record of the whole
                    ' lancamento is marked finalized.
                    If MValorVencido = lvItem.Items(i).SubItems(5).Text Then
                        strSQL = " UPDATE Vencimentos "
                        strSQL = strSQL & " SET Finalizado = " & "'" & "S" & "', "
                        strSQL = strSQL & "     Pago = " & "'" & "S" & "'"
                        strSQL = strSQL & " WHERE  IdLancamentos = " & lvItem.Items(i).SubItems(0).Text
                        strSQL = strSQL & " AND  IdVencimentos = " & lvItem.Items(i).SubItems(1).Text
                        MSucesso = Executar(strSQL, True, True, 0) And MSucesso

                        strSQL = " UPDATE Pagar "
                        strSQL = strSQL & " SET Finalizado = " & "'" & "S" & "' "
                        strSQL = strSQL & " WHERE  IdLancamento = " & lvItem.Items(i).SubItems(0).Text
                        MSucesso = Executar(strSQL, True, True, 0) And MSucesso

                    Else
                        ' Partial payment: the current vencimento is closed, but its value fields
                        ' are rewritten to the paid amount, 300 in the example. Pagar is left open
                        ' in this branch.
                        strSQL = " UPDATE Vencimentos "
                        strSQL = strSQL & " SET Finalizado = " & "'" & "S" & "', "
                        strSQL = strSQL & "     Pago = " & "'" & "S" & "',"
                        strSQL = strSQL & "     ValorDocumento = '" & SetDoubleMySql(CDbl(lvItem.Items(i).SubItems(5).Text)) & "', "
                        strSQL = strSQL & "     ValorTotal = '" & SetDoubleMySql(CDbl(lvItem.Items(i).SubItems(5).Text)) & "', "
                        strSQL = strSQL & "     ValorPagar = '" & SetDoubleMySql(CDbl(lvItem.Items(i).SubItems(5).Text)) & "',"
                        strSQL = strSQL & "     ValorSemAcres = '" & SetDoubleMySql(CDbl(lvItem.Items(i).SubItems(5).Text)) & "'"
                        strSQL = strSQL & " WHERE  IdLancamentos = " & lvItem.Items(i).SubItems(0).Text
                        strSQL = strSQL & " AND  IdVencimentos = " & lvItem.Items(i).SubItems(1).Text
                        MSucesso = Executar(strSQL, True, True, 0) And MSucesso

                        ' A new vencimento for the remainder is created: 200 in the example, due
                        ' on the payment date, with Tipo 31 and Status Aprovado, carrying the
                        ' row's document.
                        strSQL = "INSERT INTO Vencimentos (IdLancamentos, DataVencimento, Documento, ValorDocumento, Tipo, "
                        strSQL += "ValorTotal, ValorPagar, IdUsuario, DataInclusao, Status) VALUES "
                        strSQL = strSQL & "('" & lvItem.Items(i).SubItems(0).Text & "', '" & Format(dtpData.Value, "yyyy-MM-dd") & "', '" & lvItem.Items(i).SubItems(3).Text & "', "
                        strSQL = strSQL & "'" & SetDoubleMySql(ValorLiquidoPagar) & "', 31 , '" & SetDoubleMySql(ValorLiquidoPagar) & "', '" & SetDoubleMySql(ValorLiquidoPagar) & "', " & usuario.id & ", NOW(), '" & "Aprovado" & "')"
                        MSucesso = Executar(strSQL, True, True, 0) And MSucesso
                    End If

                    ' One settlement row per grid line records the paid amount, the payment date,
                    ' the payment type code, this payment as IdOutros, Tipo 5 and the column 4
                    ' description.
                    strSQL = "INSERT INTO vencimentosbaixa (IdLancamentos, IdVencimentos, ValorBaixa, DataBaixa, TipoPagamento, IdOutros, Tipo, Finalizado, IdUsuario, DataInclusao, Descricao) VALUES "
                    strSQL = strSQL & "(" & lvItem.Items(i).SubItems(0).Text & ", " & lvItem.Items(i).SubItems(1).Text & ", '" & SetDoubleMySql(CDbl(Trim(lvItem.Items(i).SubItems(5).Text))) & "', '" & Format(dtpData.Value, "yyyy-MM-dd") & "'," & Mid(cmbTipoPagamento.Text, 1, 3) & ","
                    strSQL = strSQL & txtCodigoPrincipal.Text & ", 5, '" & "S" & "',"
                    strSQL = strSQL & usuario.id & ", NOW(), '" & lvItem.Items(i).SubItems(4).Text & "')"
                    MSucesso = Executar(strSQL, True, True, 0) And MSucesso

                    ' Only lancamentos whose Pagar row has tipodocumento 52 update lacto_tributos.
                    ' The match uses Id equal to the lancamento id.
                    strSQL = "SELECT IdLancamento, tipodocumento FROM `Pagar`"
                    strSQL = strSQL & " Where IdLancamento = " & lvItem.Items(i).SubItems(0).Text
                    strSQL = strSQL & " And tipodocumento = 52"

                    If Consultar(strSQL, RsVenc, True, True) Then
                        If RsVenc.RecordCount > 0 Then
                            strSQL = " UPDATE lacto_tributos"
                            strSQL = strSQL & " SET datapagamento = '" & Format(dtpData.Value, "yyyy-MM-dd") & "', "
                            strSQL = strSQL & "     Pago = " & "'" & "S" & "',"
                            strSQL = strSQL & "     Observacoes = '" & UCase(Trim(MTipoOperacao)) & "'"
                            strSQL = strSQL & " WHERE Id = " & lvItem.Items(i).SubItems(0).Text
                            MSucesso = Executar(strSQL, True, True, 0) And MSucesso
                        End If
                    End If
                    RsVenc.Close()
                    ' Tax postings run only when contabiliza_pcc_pagamento is "S". A count of 1 is
                    ' treated as 3, so a single matching row is posted as one combined
                    ' "PIS/COFINS/CSLL" entry with VlrTotal. For example, PIS 6.50, COFINS 30 and
                    ' CSLL 10 give one entry of 46.50.
                    If (contabiliza_pcc_pagamento = "S") Then
                        strSQL = "SELECT COUNT(custo) as QtdCusto, sum(Valor) as VlrTotal FROM `Pagarvalor`"
                        strSQL = strSQL & " Where IdLancamento = " & lvItem.Items(i).SubItems(0).Text
                        strSQL = strSQL & " and custo IN ('PIS', 'COFINS' , 'CSLL', 'PIS/COFINS/CSLL')"
                        If Consultar(strSQL, RsVenc, True, True) Then
                            If RsVenc.RecordCount > 0 Then
                                QtdCusto = RsVenc.Fields("QtdCusto").Value
                                If QtdCusto = 1 Then
                                    QtdCusto = 3
                                End If
                                If QtdCusto = 3 Then
                                    SalvarLancamento_tributos("PIS/COFINS/CSLL", _
                                                              RsVenc.Fields("VlrTotal").Value, _
                                                              lvItem.Items(i).SubItems(0).Text, _
                                                              lvItem.Items(i).SubItems(3).Text)
                                End If
                            End If
                        End If
                        RsVenc.Close()

                        ' For any other count, such as two rows, each row is posted with its own
                        ' custo and valor. Because COUNT returns a row even with no matches,
                        ' QtdCusto is set on every pass where the query succeeds.
                        If QtdCusto <> 3 Then
                            strSQL = "SELECT IdLancamento, Custo, Valor FROM `Pagarvalor`"
                            strSQL = strSQL & " Where IdLancamento = " & lvItem.Items(i).SubItems(0).Text
                            strSQL = strSQL & " and custo IN ('PIS', 'COFINS' , 'CSLL', 'PIS/COFINS/CSLL')"
                            If Consultar(strSQL, RsVenc, True, True) Then
                                If RsVenc.RecordCount > 0 Then
                                    Do While Not RsVenc.EOF
                                        SalvarLancamento_tributos(RsVenc.Fields("custo").Value, _
                                                                  RsVenc.Fields("valor").Value, _
                                                                  lvItem.Items(i).SubItems(0).Text, _
                                                                  lvItem.Items(i).SubItems(3).Text)
                                        RsVenc.MoveNext()
                                    Loop
                                End If
                            End If
                            RsVenc.Close()
                        End If
                    End If
                    ' In the insert path, accounting is saved for every grid row.
                    SalvarContabil(IdLancamentoItem)
                Next i

                ' MTipo decides the audit message, and whether a rolled-back insert clears the
                ' principal code.
                MTipo = "INSERT"
            Else
                ' The update rewrites every Outros column from the form. Unlike the insert,
                ' ValorTotal here comes from txtValorTotPagto, not the grid sum. The WHERE uses
                ' txtCodigoPrincipal, while the existence check above used txtCodigo.
                strSQL = "UPDATE Outros "
                strSQL = strSQL & " SET IdTipoPagamentos = " & Mid(cmbTipoPagamento.Text, 1, 3) & ", "
                strSQL = strSQL & " NumCheque = '" & TextoSql(Trim(txtNDocTipoPgto.Text)) & "', "
                strSQL = strSQL & " Documento = '" & TextoSql(Trim(txtNChequeDoc.Text)) & "', "
                strSQL = strSQL & " Data = '" & Format(dtpData.Value, "yyyy-MM-dd HH:mm:ss") & "', "
                strSQL = strSQL & " CBData = '" & Format(dtpData.Value, "yyyy-MM-dd HH:mm:ss") & "', "
                strSQL = strSQL & " IdBanco = " & Trim(MIdBanco) & ", "
                strSQL = strSQL & " IdAgencia = " & Trim(MIdAgencia) & ", "
                strSQL = strSQL & " IdConta = " & Trim(MIdConta) & ", "
                strSQL = strSQL & " Favorecido = " & Trim(txtCodFavorecido.Text) & ", "
                strSQL = strSQL & " ValorTotal = '" & SetDoubleMySql(CDbl(Trim(txtValorTotPagto.Text))) & "', "
                strSQL = strSQL & " ValorExtenso = '" & ValorPorExtenso(Trim(txtValorTotPagto.Text)) & "',"
                strSQL = strSQL & " Finalizado = 'S', "
                strSQL = strSQL & " Simples = 'N', "
                strSQL = strSQL & " Observacoes = '" & UCase(Trim(MTipoOperacao)) & "', "
                strSQL = strSQL & " IdUsuario = " & usuario.id & ", "
                strSQL = strSQL & " DataInclusao = NOW() "
                strSQL = strSQL & " WHERE IdOutro = " & Trim(txtCodigoPrincipal.Text)

                MSucesso = Executar(strSQL, True, True, 0) And MSucesso

                ' Old settlement rows are removed so that the loop below replaces them rather than
                ' adding duplicates.
                strSQL = " DELETE FROM vencimentosbaixa "
                strSQL = strSQL & " WHERE IdOutros = " & Trim(txtCodigoPrincipal.Text)
                MSucesso = Executar(strSQL, True, True, 0) And MSucesso

                ' The update path does not split partial payments. Every row's vencimento is
                ' closed and its Pagar finalized, whether or not column 5 equals column 6.
                For i As Integer = 0 To lvItem.Items.Count - 1
                    IdLancamentoItem = lvItem.Items(i).SubItems(0).Text
                    strSQL = " UPDATE Vencimentos "
                    strSQL = strSQL & " SET Finalizado = " & "'" & "S" & "', "
                    strSQL = strSQL & "     Pago = " & "'" & "S" & "'"
                    strSQL = strSQL & " WHERE  IdLancamentos = " & lvItem.Items(i).SubItems(0).Text
                    strSQL = strSQL & " AND  IdVencimentos = " & lvItem.Items(i).SubItems(1).Text
                    MSucesso = Executar(strSQL, True, True, 0) And MSucesso

                    strSQL = " UPDATE Pagar "
                    strSQL = strSQL & " SET Finalizado = " & "'" & "S" & "' "
                    strSQL = strSQL & " WHERE  IdLancamento = " & lvItem.Items(i).SubItems(0).Text
                    MSucesso = Executar(strSQL, True, True, 0) And MSucesso

                    ' The same settlement row as the insert path is written, here with the type
                    ' code, IdOutros and Tipo quoted as strings.
                    strSQL = "INSERT INTO vencimentosbaixa (IdLancamentos, IdVencimentos, ValorBaixa, DataBaixa, TipoPagamento, IdOutros, Tipo, Finalizado, IdUsuario, DataInclusao, Descricao) VALUES "
                    strSQL = strSQL & "(" & lvItem.Items(i).SubItems(0).Text & ", " & lvItem.Items(i).SubItems(1).Text & ", '" & SetDoubleMySql(CDbl(Trim(lvItem.Items(i).SubItems(5).Text))) & "', '" & Format(dtpData.Value, "yyyy-MM-dd") & "','" & Mid(cmbTipoPagamento.Text, 1, 3) & "',"
                    strSQL = strSQL & "'" & txtCodigoPrincipal.Text & "', '5', '" & "S" & "',"
                    strSQL = strSQL & usuario.id & ", NOW(), '" & lvItem.Items(i).SubItems(4).Text & "')"
                    MSucesso = Executar(strSQL, True, True, 0) And MSucesso

                    ' As in the insert path, lacto_tributos is updated only for lancamentos whose
                    ' Pagar tipodocumento is 52.
                    strSQL = "SELECT * FROM `Pagar`"
                    strSQL = strSQL & " Where IdLancamento = " & lvItem.Items(i).SubItems(0).Text
                    strSQL = strSQL & " And tipodocumento = 52"

                    If Consultar(strSQL, RsVenc, True, True) Then
                        If RsVenc.RecordCount > 0 Then
                            strSQL = " UPDATE lacto_tributos"
                            strSQL = strSQL & " SET datapagamento = '" & Format(dtpData.Value, "yyyy-MM-dd") & "', "
                            strSQL = strSQL & "     Pago = " & "'" & "S" & "',"
                            strSQL = strSQL & "     Observacoes = '" & UCase(Trim(MTipoOperacao)) & "'"
                            strSQL = strSQL & " WHERE Id = " & lvItem.Items(i).SubItems(0).Text
                            MSucesso = Executar(strSQL, True, True, 0) And MSucesso
                        End If
                    End If
                    RsVenc.Close()

                    ' This path does not check contabiliza_pcc_pagamento, does not match the
                    ' combined custo 'PIS/COFINS/CSLL', and has no count-1 rule. A combined entry
                    ' is posted only when exactly three rows match.
                    strSQL = "SELECT COUNT(custo) as QtdCusto, sum(Valor) as VlrTotal FROM `Pagarvalor`"
                    strSQL = strSQL & " Where IdLancamento = " & lvItem.Items(i).SubItems(0).Text
                    strSQL = strSQL & " and custo IN ('PIS', 'COFINS' , 'CSLL')"
                    If Consultar(strSQL, RsVenc, True, True) Then
                        If RsVenc.RecordCount > 0 Then
                            QtdCusto = RsVenc.Fields("QtdCusto").Value
                            If QtdCusto = 3 Then
                                SalvarLancamento_tributos("PIS/COFINS/CSLL", _
                                                          RsVenc.Fields("VlrTotal").Value, _
                                                          lvItem.Items(i).SubItems(0).Text, _
                                                          lvItem.Items(i).SubItems(3).Text)
                            End If
                        End If
                    End If
                    RsVenc.Close()

                    ' With zero, one or two matching rows, each is posted separately. With zero,
                    ' the loop does nothing.
                    If QtdCusto <> 3 Then
                        strSQL = "SELECT IdLancamento, Custo, Valor FROM `Pagarvalor`"
                        strSQL = strSQL & " Where IdLancamento = " & lvItem.Items(i).SubItems(0).Text
                        strSQL = strSQL & " and custo IN ('PIS', 'COFINS' , 'CSLL')"
                        If Consultar(strSQL, RsVenc, True, True) Then
                            If RsVenc.RecordCount > 0 Then
                                Do While Not RsVenc.EOF
                                    SalvarLancamento_tributos(RsVenc.Fields("custo").Value, _
                                                              RsVenc.Fields("valor").Value, _
                                                              lvItem.Items(i).SubItems(0).Text, _
                                                              lvItem.Items(i).SubItems(3).Text)
                                    RsVenc.MoveNext()
                                Loop
                            End If
                        End If
                        RsVenc.Close()
                    End If
                    ' Per-row accounting is skipped for company 204, and only in the update path.
                    If intIdEmpresa <> 204 Then SalvarContabil(IdLancamentoItem)
                Next i
                MTipo = "UPDATE"
            End If
        Else
            MsgBox("Lançamento não encontrado.", MsgBoxStyle.Exclamation, "Atenção")
            txtCodigo.Focus()
            Executar("ROLLBACK", True, True, 0)
            Exit Sub
        End If

        ' rs stays open through both branches and is closed only here. The failed-lookup path has
        ' already exited.
        rs.Close()

        ' ROLLBACK runs if any statement returned False. The message shows Err.Number and
        ' Err.Description, which can be 0 and empty when only MSucesso caused the failure.
        If Err.Number <> 0 Or Not MSucesso Then
            MsgBox("Não foi possível completar: Mensagem N°: " & Err.Number & " (" & Err.Description & ")", MsgBoxStyle.Critical, "Erro")
            Executar("ROLLBACK", True, True, 0)
            ' The id of a payment just inserted is rolled back with it.
            If MTipo = "INSERT" Then txtCodigoPrincipal.Text = ""
        Else
            ' After COMMIT, the audit trail records, for example, "P 00042 Foi Salvo" for an
            ' insert or "P 00042 Foi Alterado" for an update.
            Executar("COMMIT", True, True, 0)

            If MTipo = "INSERT" Then
                classPrincipal.GravaRastreamento("P " & txtCodigoPrincipal.Text & " Foi Salvo")
            Else
                classPrincipal.GravaRastreamento("P " & txtCodigoPrincipal.Text & " Foi Alterado")
            End If
            ' The id and date are captured before LimparForm clears the form, because the
            ' accounting form needs them. The text "00042" converts to 42.
            IdPagamentoSalvo = txtCodigoPrincipal.Text
            MDataLanc = dtpData.Value
            LimparForm(Me)
            MsgBox("Dados salvos com sucesso.", MsgBoxStyle.Information, "Salvo.")

            ' A positive id opens frmContabilizacao with the payment id, the grid total MValorCus,
            ' the payment date, this form's status text and Tag 5.
            If (IdPagamentoSalvo > 0) Then
                frmContabilizacao.txtCodigoPrincipal.Text = IdPagamentoSalvo
                frmContabilizacao.txtValorCusto.Text = MValorCus
                frmContabilizacao.dtDataLancamento.Value = MDataLanc
                frmContabilizacao.LblStatus.Text = LblStatus.Text
                frmContabilizacao.Tag = 5
                frmContabilizacao.Show()
            End If
        End If

    End Sub
End Class
End Namespace
