Imports GemBox.Spreadsheet
Imports ADODB
Imports Modulos
Namespace Financeiro.NET
''' <summary>
''' Form that imports payable or receivable entries from a spreadsheet. btLocalizar picks the file,
''' and btProcessar hands it to ProcessarCPagar or ProcessarCReceber depending on rbtCPagar. Both
''' routines send every insert for the file inside one MySQL transaction, which is committed only
''' after all non-skipped rows have passed validation.
''' </summary>
Public Class frmImportarLanctoPagar

    ''' <summary>
    ''' Closes the form. Processing runs directly inside the button click handler, so a started
    ''' import has already reached its COMMIT or ROLLBACK before this handler can run.
    ''' </summary>
    Private Sub btFechar_Click(sender As Object, e As System.EventArgs) Handles btFechar.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Shows the file dialog and copies ofd.FileName into txtCaminhoPlanilha. The process button is
    ''' switched on only when a path is present and the user's menu profile is not IdConsulta, so
    ''' that profile can browse for a file but cannot start an import from here.
    ''' </summary>
    Private Sub btLocalizar_Click(sender As Object, e As System.EventArgs) Handles btLocalizar.Click
        ofd.ShowDialog(Me)
        txtCaminhoPlanilha.Text = ofd.FileName
        ' Both conditions must hold. With an empty path or the IdConsulta profile, the button
        ' keeps whatever state it already had.
        If txtCaminhoPlanilha.Text <> "" AndAlso classPrincipal.usuario.perfil_menus <> IdConsulta Then
            btProcessar.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Disables processing at load for the IdConsulta profile. Together with the check in
    ''' btLocalizar_Click, this keeps that profile from reaching either import routine through
    ''' btProcessar.
    ''' </summary>
    Private Sub frmImportarLanctoPagar_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        If classPrincipal.usuario.perfil_menus = IdConsulta Then
            btProcessar.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Prepares text for a single-quoted MySQL literal by doubling backslashes first and then
    ''' doubling single quotes. For example, a\b'c becomes a\\b''c. The document number, supplier,
    ''' description and centre-of-cost texts from the sheet pass through here before being
    ''' concatenated into the statements below.
    ''' </summary>
    Private Function EscaparSQL(ByVal valor As String) As String
        Return Replace(Replace(valor, "\", "\\"), "'", "''")
    End Function

    Private Sub ProcessarCReceber()
        Dim vCampos() As Control, Msgs, SQL As String
        Dim rs As Recordset, Erro As Double
        Dim NovaLista As ListViewItem
        Dim oExcelFile As ExcelFile

        ' TestarCampos receives the controls that must be filled in. A non-empty returned message
        ' is shown, and the import stops before the file is opened or a transaction is begun.
        vCampos = New Control() {txtCaminhoPlanilha}
        Msgs = classPrincipal.TestarCampos(vCampos)

        If Msgs.Length > 0 Then
            MsgBox(Msgs, MsgBoxStyle.Exclamation, "Informação requerida")
            Exit Sub
        End If

        SQL = ""
        ' One recordset serves every lookup in the loop, which is why each Consultar below is
        ' followed by rs.Close before the next query reuses it.
        rs = New Recordset
        Erro = 0
        NovaLista = New ListViewItem
        oExcelFile = New ExcelFile

        ' Per-row working values. They are reset at the top of every loop pass so that nothing
        ' carries over between rows. For example, a centre-of-cost id found for row 2 must not be
        ' inserted for row 3 when row 3's code is unknown.
        Dim vIdLancto As Double = 0
        Dim vNumero_Documento As String = ""
        Dim vData_Lancamento As String = ""
        Dim vFornecedor As String = ""
        Dim vDescricao As String = ""
        Dim vData_Emissao As String = ""
        Dim vValor_Documento As Double = 0
        Dim vId_Centro_Custo As Double = 0
        Dim vCentro_Custo As String = ""
        Dim vDesCentro_Custo As String = ""
        Dim vIdVencimentos As Double = 0
        Dim vData_Vencimento As String = ""
        Dim vData_Baixa As String = ""
        Dim vIdOutros As Double = 0
        Dim vBanco As Double = 0
        Dim vId_Banco As Double = 0
        Dim vId_Agencia As Double = 0
        Dim vId_Conta As Double = 0

        ' Chooses the loader from the last character of the path. A path ending in .xlsx ends in x
        ' and goes to LoadXlsx; anything else, such as .xls, goes to LoadXls. The load runs before
        ' START TRANSACTION and outside the Try, so an unreadable file fails before any SQL is
        ' sent.
        If UCase(Microsoft.VisualBasic.Strings.Right(txtCaminhoPlanilha.Text, 1)) = "X" Then
            oExcelFile.LoadXlsx(txtCaminhoPlanilha.Text, XlsxOptions.None)
        Else
            oExcelFile.LoadXls(txtCaminhoPlanilha.Text)
        End If

        ' Opens the transaction that every later INSERT joins. Each way out of the Try below sends
        ' either ROLLBACK or COMMIT.
        SQL = "START TRANSACTION"
        classMySQL.Executar(SQL, True, True, 0)
        Try
            ' Rejects the workbook unless cell A1 of sheet PAGAR_PAGO holds the header
            ' Numero_Documento. The payable import checks the same sheet name and header, so one
            ' layout serves both directions.
            If oExcelFile.Worksheets("PAGAR_PAGO").Cells("A1").Value <> "Numero_Documento" Then
                MsgBox("Planilha não esta no padrão de importação de Lacto, verifique!", MsgBoxStyle.Exclamation)
                SQL = "ROLLBACK"
                classMySQL.Executar(SQL, True, True, Nothing)
                Exit Sub
            End If

            ' The bar's maximum is the sheet's row count, but the loop starts at row 2. After the
            ' loop the bar therefore sits one step short, and it is set to Maximum explicitly.
            pgb.Maximum = oExcelFile.Worksheets("PAGAR_PAGO").Rows.Count
            pgb.Value = 0
            pgb.Minimum = 0

            For r = 2 To oExcelFile.Worksheets("PAGAR_PAGO").Rows.Count
                vIdLancto = 0
                vNumero_Documento = ""
                vData_Lancamento = ""
                vFornecedor = ""
                vDescricao = ""
                vData_Emissao = ""
                vValor_Documento = 0
                vId_Centro_Custo = 0
                vCentro_Custo = ""
                vDesCentro_Custo = ""
                vIdVencimentos = 0
                vData_Vencimento = ""
                vData_Baixa = ""
                vIdOutros = 0
                vBanco = 0
                vId_Banco = 0
                vId_Agencia = 0
                vId_Conta = 0

                ' A row whose column A is empty or holds the text FIM is skipped: it is neither
                ' validated nor inserted, but it still advances the progress bar. Rows after a FIM
                ' row are still read.
                If Not ((oExcelFile.Worksheets("PAGAR_PAGO").Cells("A" & r).Value = "FIM") Or (oExcelFile.Worksheets("PAGAR_PAGO").Cells("A" & r).Value = "")) Then

                    ' Reading into typed variables can fail by itself, for example when text in
                    ' column F or J cannot become a Double. The Catch below counts such a failure
                    ' as one error for the row.
                    Try
                        vNumero_Documento = oExcelFile.Worksheets("PAGAR_PAGO").Cells("A" & r).Value
                        vData_Lancamento = oExcelFile.Worksheets("PAGAR_PAGO").Cells("B" & r).Value
                        vFornecedor = oExcelFile.Worksheets("PAGAR_PAGO").Cells("C" & r).Value
                        vDescricao = oExcelFile.Worksheets("PAGAR_PAGO").Cells("D" & r).Value
                        vData_Emissao = oExcelFile.Worksheets("PAGAR_PAGO").Cells("E" & r).Value
                        vValor_Documento = oExcelFile.Worksheets("PAGAR_PAGO").Cells("F" & r).Value
                        vCentro_Custo = oExcelFile.Worksheets("PAGAR_PAGO").Cells("G" & r).Value
                        vData_Vencimento = oExcelFile.Worksheets("PAGAR_PAGO").Cells("H" & r).Value
                        vData_Baixa = oExcelFile.Worksheets("PAGAR_PAGO").Cells("I" & r).Value
                        vBanco = oExcelFile.Worksheets("PAGAR_PAGO").Cells("J" & r).Value

                        ' Every failed check adds one to Erro, so one row can add several errors.
                        ' For instance, a blank description together with an amount of 0 adds 2.
                        ' Columns B and E are only checked for being non-blank, while column H
                        ' must parse as a date.
                        If Trim(vNumero_Documento) = "" Then
                            Erro = Erro + 1
                        End If
                        If Trim(vData_Lancamento) = "" Then
                            Erro = Erro + 1
                        End If

                        If Not IsNumeric(vFornecedor) Then
                            Erro = Erro + 1
                        End If

                        If Trim(vDescricao) = "" Then
                            Erro = Erro + 1
                        End If

                        If Trim(vData_Emissao) = "" Then
                            Erro = Erro + 1
                        End If

                        ' vValor_Documento is already a Double, so the effective test is the lower
                        ' bound. Any amount below 0.01, including zero and negative values, counts
                        ' as an error.
                        If Not IsNumeric(vValor_Documento) Then
                            Erro = Erro + 1
                        Else
                            If vValor_Documento < 0.01 Then
                                Erro = Erro + 1
                            End If
                        End If

                        If Trim(vCentro_Custo) = "" Then
                            Erro = Erro + 1
                        End If

                        If Not IsDate(vData_Vencimento) Then
                            Erro = Erro + 1
                        End If

                    Catch ex As Exception
                        Erro = Erro + 1
                    End Try

                    ' Statements are built only while no error has been counted. Since any row
                    ' with errors ends the import below, reaching this point means the current row
                    ' passed every check.
                    If Erro = 0 Then
                        SQL = ""
                        SQL = "INSERT receber set "
                        SQL = SQL & " NumeroDocumento = '" & EscaparSQL(Trim(vNumero_Documento)) & "', "
                        ' Dates are rebuilt from fixed character positions of the cell text in
                        ' DD/MM/YYYY form. Characters 7–10 give the year, 4–5 the month and 1–2
                        ' the day, producing YYYY-MM-DD. The cell text must therefore follow that
                        ' exact layout.
                        SQL = SQL & " DataLancamento = '" & EscaparSQL(Mid(vData_Lancamento, 7, 4) & "-" & Mid(vData_Lancamento, 4, 2) & "-" & Mid(vData_Lancamento, 1, 2)) & "', "
                        SQL = SQL & " Fornecedor = '" & EscaparSQL(Trim(vFornecedor)) & "', "
                        SQL = SQL & " Descricao = '" & EscaparSQL(Trim(vDescricao)) & "', "
                        SQL = SQL & " DataEmissao = '" & EscaparSQL(Mid(vData_Emissao, 7, 4) & "-" & Mid(vData_Emissao, 4, 2) & "-" & Mid(vData_Emissao, 1, 2)) & "', "
                        SQL = SQL & " Tipo = 1, "
                        SQL = SQL & " ValorDocumento = '" & classPrincipal.SetDoubleMySql(vValor_Documento) & "', "
                        If IsDate(vData_Baixa) Then
                            SQL = SQL & " Finalizado = 'S', "
                        End If
                        SQL = SQL & " Tipodocumento = 31, "
                        SQL = SQL & " IdUsuario=" & classPrincipal.usuario.id & ","
                        ' Each insert in this loop stamps the importing user's id and the time
                        ' returned by GetDataHoraMySQL, formatted as yyyy-MM-dd HH:mm:ss.
                        SQL = SQL & " Datainclusao='" & Format(classPrincipal.GetDataHoraMySQL(), "yyyy-MM-dd HH:mm:ss") & "'"

                        classMySQL.Executar(SQL, True, True, Nothing)

                        ' The header id comes from GetLastInsertID("receber"). Formatting with
                        ' "00000" and converting back leaves a whole number unchanged: 42 becomes
                        ' "00042" and then 42 again. This id links every child row written for the
                        ' current sheet row.
                        vIdLancto = CDbl(Format(classPrincipal.GetLastInsertID("receber"), "00000"))
                        SQL = ""
                        ' Each entry gets one value line: key 1, label VALOR DOCUMENTO, sign +,
                        ' carrying the whole document amount.
                        SQL = "INSERT recebervalor set "
                        SQL = SQL & " IdChave = 1, "
                        SQL = SQL & " Custo = 'VALOR DOCUMENTO', "

                        SQL = SQL & " Sinal = '+', "
                        SQL = SQL & " IdLancamento = " & vIdLancto & ", "
                        SQL = SQL & " Valor = '" & classPrincipal.SetDoubleMySql(vValor_Documento) & "', "
                        SQL = SQL & " IdUsuario=" & classPrincipal.usuario.id & ","
                        SQL = SQL & " Datainclusao='" & Format(classPrincipal.GetDataHoraMySQL(), "yyyy-MM-dd HH:mm:ss") & "'"

                        classMySQL.Executar(SQL, True, True, Nothing)

                        ' CENTRO DE CUSTO
                        SQL = ""
                        ' Looks up the column G code in centro_custo by id_string. The matching
                        ' row's id and description are copied into the split record inserted next.
                        SQL = "Select * from centro_custo where id_string = '" & EscaparSQL(vCentro_Custo) & "'"
                        If classMySQL.Consultar(SQL, rs, True, True) Then
                            If rs.RecordCount > 0 Then
                                vId_Centro_Custo = rs.Fields("id").Value
                                vDesCentro_Custo = rs.Fields("descricao").Value.ToString
                            End If
                        End If
                        rs.Close()

                        ' An unknown code leaves vId_Centro_Custo at 0. The entry is then imported
                        ' without a centre-of-cost row rather than rejected. A known code receives
                        ' the full document amount.
                        If vId_Centro_Custo > 0 Then
                            SQL = ""
                            SQL = "INSERT recebercentrocusto set "
                            SQL = SQL & " IdCentrocusto = " & vId_Centro_Custo & ", "
                            SQL = SQL & " Codigo = '" & EscaparSQL(vCentro_Custo) & "', "
                            SQL = SQL & " Descricao = '" & EscaparSQL(Trim(vDesCentro_Custo)) & "', "
                            SQL = SQL & " IdLancamento = " & Trim(vIdLancto) & ", "
                            SQL = SQL & " ValorCentroCusto = '" & classPrincipal.SetDoubleMySql(vValor_Documento) & "', "
                            SQL = SQL & " IdUsuario=" & classPrincipal.usuario.id & ","
                            SQL = SQL & " Datainclusao='" & Format(classPrincipal.GetDataHoraMySQL(), "yyyy-MM-dd HH:mm:ss") & "'"

                            classMySQL.Executar(SQL, True, True, Nothing)
                        End If

                        'VENCIMENTOS
                        SQL = ""
                        ' Each entry gets a single instalment due on the column H date. Its
                        ' ValorDocumento, ValorTotal and ValorPagar all carry the full amount.
                        ' When a settlement date exists, the instalment is also flagged finished,
                        ' paid and Aprovado.
                        SQL = "INSERT recebimentos set "
                        SQL = SQL & " IdLancamentos = " & Trim(vIdLancto) & ", "

                        SQL = SQL & " DataVencimento = '" & Mid(vData_Vencimento, 7, 4) & "-" & Mid(vData_Vencimento, 4, 2) & "-" & Mid(vData_Vencimento, 1, 2) & "', "

                        SQL = SQL & " Documento = '" & EscaparSQL(Trim(vNumero_Documento)) & "', "
                        SQL = SQL & " ValorDocumento = '" & classPrincipal.SetDoubleMySql(vValor_Documento) & "', "

                        If IsDate(vData_Baixa) Then
                            SQL = SQL & " FInalizado = 'S', "
                            SQL = SQL & " Pago = 'S', "
                            SQL = SQL & " Status = 'Aprovado', "
                        End If


                        SQL = SQL & " Tipo = 31, "

                        SQL = SQL & " ValorTotal = '" & classPrincipal.SetDoubleMySql(vValor_Documento) & "', "
                        SQL = SQL & " ValorPagar = '" & classPrincipal.SetDoubleMySql(vValor_Documento) & "', "
                        SQL = SQL & " IdUsuario=" & classPrincipal.usuario.id & ","
                        SQL = SQL & " Datainclusao='" & Format(classPrincipal.GetDataHoraMySQL(), "yyyy-MM-dd HH:mm:ss") & "'"

                        classMySQL.Executar(SQL, True, True, Nothing)

                        'SE CONSTAR DATA BAIXA, INSERIR A BAIXA DESSE LANCAMENTO

                        If IsDate(vData_Baixa) Then

                            ' Settlement path. Column J is used as the Conta_Corrente id, and that
                            ' row supplies the bank, agency and account ids for the payment. If
                            ' Consultar returns False, the ids stay 0 and the inserts continue.
                            SQL = "SELECT * FROM `Conta_Corrente`"
                            SQL = SQL & " WHERE Id = " & vBanco & ""
                            If classMySQL.Consultar(SQL, rs, True, True) Then
                                If rs.RecordCount > 0 Then
                                    vId_Banco = rs("Id_Banco").Value
                                    vId_Agencia = rs("Id_Agencia").Value
                                    vId_Conta = rs("Id").Value

                                Else
                                    ' When the account id matches no row, a ROLLBACK is sent for
                                    ' everything inserted in this run and the routine exits
                                    ' without updating the summary labels.
                                    MsgBox("Banco/Agência/Conta Corrente de origem não cadastrada, verifique na linha ", MsgBoxStyle.Critical, "Erro")
                                    SQL = "ROLLBACK"
                                    classMySQL.Executar(SQL, True, True, Nothing)
                                    Exit Sub
                                End If
                            End If
                            rs.Close()

                            SQL = ""
                            ' Records the payment in outras with payment type 21. The settlement
                            ' date is stored as both Data and CBData, the description as the
                            ' notes, and the amount both as ValorTotal and as ValorPorExtenso's
                            ' text.
                            SQL = "INSERT outras set "
                            SQL = SQL & " idTipoPagamentos = 21, "
                            SQL = SQL & " Documento = '" & EscaparSQL(Trim(vNumero_Documento)) & "', "
                            SQL = SQL & " Data = '" & Mid(vData_Baixa, 7, 4) & "-" & Mid(vData_Baixa, 4, 2) & "-" & Mid(vData_Baixa, 1, 2) & "', "
                            SQL = SQL & " Observacoes = '" & EscaparSQL(Trim(vDescricao)) & "', "

                            ' Trim turns the Double into its string form, and CDec parses that
                            ' string back into the Decimal passed to ValorPorExtenso.
                            SQL = SQL & " valorExtenso = '" & ValorPorExtenso(CDec(Trim(vValor_Documento))) & "', "

                            SQL = SQL & " ValorTotal = '" & classPrincipal.SetDoubleMySql(vValor_Documento) & "', "

                            SQL = SQL & " Finalizado = 'S', "

                            SQL = SQL & " Idbanco = " & vId_Banco & ", "
                            SQL = SQL & " IdAgencia = " & vId_Agencia & ", "
                            SQL = SQL & " IdConta = " & vId_Conta & ", "

                            SQL = SQL & " Favorecido = 0, "
                            SQL = SQL & " CBData = '" & Mid(vData_Baixa, 7, 4) & "-" & Mid(vData_Baixa, 4, 2) & "-" & Mid(vData_Baixa, 1, 2) & "', "

                            SQL = SQL & " IdUsuario=" & classPrincipal.usuario.id & ","
                            SQL = SQL & " Datainclusao='" & Format(classPrincipal.GetDataHoraMySQL(), "yyyy-MM-dd HH:mm:ss") & "'"

                            classMySQL.Executar(SQL, True, True, Nothing)

                            ' Id of the outras row just inserted, read the same way as the header
                            ' id. It is stored on the settlement row so the settlement points at
                            ' its payment.
                            vIdOutros = CDbl(Format(classPrincipal.GetLastInsertID("outras"), "00000"))

                            ' pegando o ID do pagamento inserido
                            SQL = ""
                            ' Finds the instalment created above by taking the highest
                            ' IdVencimentos for this entry. This routine inserts exactly one
                            ' instalment per entry, so that is the instalment being settled.
                            SQL = "SELECT MAX(COALESCE(IdVencimentos)) AS `novo_id` "
                            SQL = SQL & "FROM recebimentos WHERE IdLancamentos = " & vIdLancto
                            If classMySQL.Consultar(SQL, rs, True, True) Then
                                vIdVencimentos = rs.Fields("novo_id").Value
                            End If
                            rs.Close()

                            SQL = ""
                            SQL = "INSERT recebimentosBaixa set "
                            SQL = SQL & " IdLancamentos = " & vIdLancto & ", "
                            SQL = SQL & " IdVencimentos = " & vIdVencimentos & ", "
                            SQL = SQL & " ValorBaixa = '" & classPrincipal.SetDoubleMySql(vValor_Documento) & "', "
                            SQL = SQL & " DataBaixa = '" & Mid(vData_Baixa, 7, 4) & "-" & Mid(vData_Baixa, 4, 2) & "-" & Mid(vData_Baixa, 1, 2) & "', "

                            SQL = SQL & " TipoPagamento = 21, "
                            SQL = SQL & " IdOutros = " & vIdOutros & ", "

                            SQL = SQL & " FInalizado = 'S', "
                            SQL = SQL & " Tipo = 5, "

                            SQL = SQL & " IdUsuario=" & classPrincipal.usuario.id & ","
                            SQL = SQL & " Datainclusao='" & Format(classPrincipal.GetDataHoraMySQL(), "yyyy-MM-dd HH:mm:ss") & "'"


                            classMySQL.Executar(SQL, True, True, Nothing)

                        End If

                    End If

                    ' A row that added errors stops the import at once. The labels show the rows
                    ' scanned so far and the error count, then ROLLBACK is sent for all inserts of
                    ' earlier rows before the routine exits.
                    If Erro > 0 Then
                        MsgBox("Este arquivo contém erros. Favor verificar.", MsgBoxStyle.Critical, "Atenção")
                        lblTotalRegistros.Text = pgb.Value
                        lblTotalErros.Text = Erro

                        SQL = "ROLLBACK"
                        classMySQL.Executar(SQL, True, True, Nothing)
                        Exit Sub
                    End If

                End If

                ' Counts every row visited, including skipped empty and FIM rows.
                ' lblTotalRegistros therefore reports rows scanned, not entries inserted.
                pgb.Value += 1

            Next
            ' The summary labels are filled and the bar completed before the final decision. On
            ' success, the single COMMIT makes the inserts for all rows permanent together.
            lblTotalRegistros.Text = pgb.Value
            lblTotalErros.Text = Erro
            pgb.Value = pgb.Maximum

            If Erro > 0 Then
                MsgBox("Este arquivo contém erros. Favor verificar.", MsgBoxStyle.Critical, "Atenção")
                SQL = "ROLLBACK"
                classMySQL.Executar(SQL, True, True, Nothing)
                Exit Sub
            Else

                MsgBox("Importação concluída com sucesso.", MsgBoxStyle.Information)

                SQL = "COMMIT"
                classMySQL.Executar(SQL, True, True, Nothing)

            End If

        Catch ex As Exception
            ' Any exception raised inside the Try is handled here: it is shown to the user, passed
            ' to GravaErro together with the file path, and followed by a ROLLBACK.
            MsgBox("Ocorreram erros na importação." & vbNewLine & vbNewLine & "Mensagem: " & ex.Message, MsgBoxStyle.Exclamation, "Atenção")
            classPrincipal.GravaErro(ex.Message, txtCaminhoPlanilha.Text)
            SQL = "ROLLBACK"
            classMySQL.Executar(SQL, True, True, Nothing)
        End Try

    End Sub


    ''' <summary>
    ''' Payable counterpart of ProcessarCReceber, reading the same PAGAR_PAGO layout under one
    ''' transaction. It writes pagar, pagarvalor, pagarcentrocusto, vencimentos, Outros and
    ''' vencimentosBaixa. Two differences stand out: rows are skipped when column A is Nothing or
    ''' empty rather than FIM, and the instalment also stores ValorSemAcres.
    ''' </summary>
    Private Sub ProcessarCPagar()
        Dim vCampos() As Control, Msgs, SQL As String
        Dim rs As Recordset, Erro As Double
        Dim NovaLista As ListViewItem
        Dim oExcelFile As ExcelFile

        vCampos = New Control() {txtCaminhoPlanilha}
        Msgs = classPrincipal.TestarCampos(vCampos)

        If Msgs.Length > 0 Then
            MsgBox(Msgs, MsgBoxStyle.Exclamation, "Informação requerida")
            Exit Sub
        End If

        SQL = ""
        rs = New Recordset
        Erro = 0
        NovaLista = New ListViewItem
        oExcelFile = New ExcelFile

        Dim vIdLancto As Double = 0
        Dim vNumero_Documento As String = ""
        Dim vData_Lancamento As String = ""
        Dim vFornecedor As String = ""
        Dim vDescricao As String = ""
        Dim vData_Emissao As String = ""
        Dim vValor_Documento As Double = 0
        Dim vId_Centro_Custo As Double = 0
        Dim vCentro_Custo As String = ""
        Dim vDesCentro_Custo As String = ""
        Dim vIdVencimentos As Double = 0
        Dim vData_Vencimento As String = ""
        Dim vData_Baixa As String = ""
        Dim vIdOutros As Double = 0
        Dim vBanco As Double = 0
        Dim vId_Banco As Double = 0
        Dim vId_Agencia As Double = 0
        Dim vId_Conta As Double = 0

        ' Same loader choice as the receivable import: a final x selects LoadXlsx, anything else
        ' LoadXls. The load happens before any SQL is sent.
        If UCase(Microsoft.VisualBasic.Strings.Right(txtCaminhoPlanilha.Text, 1)) = "X" Then
            oExcelFile.LoadXlsx(txtCaminhoPlanilha.Text, XlsxOptions.None)
        Else
            oExcelFile.LoadXls(txtCaminhoPlanilha.Text)
        End If

        ' Transaction shared by every statement of this import. The header check, the account
        ' lookup, the error branches and the Catch each end it with ROLLBACK; only the success
        ' branch sends COMMIT.
        SQL = "START TRANSACTION"
        classMySQL.Executar(SQL, True, True, 0)
        Try
            If oExcelFile.Worksheets("PAGAR_PAGO").Cells("A1").Value <> "Numero_Documento" Then
                MsgBox("Planilha não esta no padrão de importação de Lacto, verifique!", MsgBoxStyle.Exclamation)
                SQL = "ROLLBACK"
                classMySQL.Executar(SQL, True, True, Nothing)
                Exit Sub
            End If

            pgb.Maximum = oExcelFile.Worksheets("PAGAR_PAGO").Rows.Count
            pgb.Value = 0
            pgb.Minimum = 0

            ' Data starts at row 2 because row 1 holds the Numero_Documento header checked above.
            For r = 2 To oExcelFile.Worksheets("PAGAR_PAGO").Rows.Count
                vIdLancto = 0
                vNumero_Documento = ""
                vData_Lancamento = ""
                vFornecedor = ""
                vDescricao = ""
                vData_Emissao = ""
                vValor_Documento = 0
                vId_Centro_Custo = 0
                vCentro_Custo = ""
                vDesCentro_Custo = ""
                vIdVencimentos = 0
                vData_Vencimento = ""
                vData_Baixa = ""
                vIdOutros = 0
                vBanco = 0
                vId_Banco = 0
                vId_Agencia = 0
                vId_Conta = 0

                ' Only Nothing or an empty column A skips a row here. A FIM marker would be read
                ' as a document number and inserted like any other row.
                If Not ((oExcelFile.Worksheets("PAGAR_PAGO").Cells("A" & r).Value = Nothing) Or (oExcelFile.Worksheets("PAGAR_PAGO").Cells("A" & r).Value = "")) Then

                    Try
                        vNumero_Documento = oExcelFile.Worksheets("PAGAR_PAGO").Cells("A" & r).Value
                        vData_Lancamento = oExcelFile.Worksheets("PAGAR_PAGO").Cells("B" & r).Value
                        vFornecedor = oExcelFile.Worksheets("PAGAR_PAGO").Cells("C" & r).Value
                        vDescricao = oExcelFile.Worksheets("PAGAR_PAGO").Cells("D" & r).Value
                        vData_Emissao = oExcelFile.Worksheets("PAGAR_PAGO").Cells("E" & r).Value
                        ' Converting columns F and J to Double can throw for non-numeric text. The
                        ' Catch counts this as one error instead of aborting the whole import
                        ' through the outer handler.
                        vValor_Documento = oExcelFile.Worksheets("PAGAR_PAGO").Cells("F" & r).Value
                        vCentro_Custo = oExcelFile.Worksheets("PAGAR_PAGO").Cells("G" & r).Value
                        vData_Vencimento = oExcelFile.Worksheets("PAGAR_PAGO").Cells("H" & r).Value
                        vData_Baixa = oExcelFile.Worksheets("PAGAR_PAGO").Cells("I" & r).Value
                        vBanco = oExcelFile.Worksheets("PAGAR_PAGO").Cells("J" & r).Value

                        If Trim(vNumero_Documento) = "" Then
                            Erro = Erro + 1
                        End If
                        If Trim(vData_Lancamento) = "" Then
                            Erro = Erro + 1
                        End If

                        If Not IsNumeric(vFornecedor) Then
                            Erro = Erro + 1
                        End If

                        If Trim(vDescricao) = "" Then
                            Erro = Erro + 1
                        End If

                        If Trim(vData_Emissao) = "" Then
                            Erro = Erro + 1
                        End If

                        ' Amounts below 0.01, including zero and negatives, count as an error,
                        ' just as in the receivable import.
                        If Not IsNumeric(vValor_Documento) Then
                            Erro = Erro + 1
                        Else
                            If vValor_Documento < 0.01 Then
                                Erro = Erro + 1
                            End If
                        End If

                        If Trim(vCentro_Custo) = "" Then
                            Erro = Erro + 1
                        End If

                        If Not IsDate(vData_Vencimento) Then
                            Erro = Erro + 1
                        End If

                    Catch ex As Exception
                        Erro = Erro + 1
                    End Try

                    ' Reached only while Erro is still 0; any earlier bad row has already rolled
                    ' back and exited.
                    If Erro = 0 Then
                        SQL = ""
                        SQL = "INSERT pagar set "
                        SQL = SQL & " NumeroDocumento = '" & EscaparSQL(Trim(vNumero_Documento)) & "', "
                        ' Converts DD/MM/YYYY text to YYYY-MM-DD by character position: year from
                        ' 7–10, month from 4–5, day from 1–2.
                        SQL = SQL & " DataLancamento = '" & EscaparSQL(Mid(vData_Lancamento, 7, 4) & "-" & Mid(vData_Lancamento, 4, 2) & "-" & Mid(vData_Lancamento, 1, 2)) & "', "
                        SQL = SQL & " Fornecedor = '" & EscaparSQL(Trim(vFornecedor)) & "', "
                        SQL = SQL & " Descricao = '" & EscaparSQL(Trim(vDescricao)) & "', "
                        SQL = SQL & " DataEmissao = '" & EscaparSQL(Mid(vData_Emissao, 7, 4) & "-" & Mid(vData_Emissao, 4, 2) & "-" & Mid(vData_Emissao, 1, 2)) & "', "
                        SQL = SQL & " Tipo = 1, "
                        SQL = SQL & " ValorDocumento = '" & classPrincipal.SetDoubleMySql(vValor_Documento) & "', "
                        If IsDate(vData_Baixa) Then
                            SQL = SQL & " Finalizado = 'S', "
                        End If
                        SQL = SQL & " Tipodocumento = 31, "
                        SQL = SQL & " IdUsuario=" & classPrincipal.usuario.id & ","
                        SQL = SQL & " Datainclusao='" & Format(classPrincipal.GetDataHoraMySQL(), "yyyy-MM-dd HH:mm:ss") & "'"

                        classMySQL.Executar(SQL, True, True, Nothing)

                        ' Header id read back from GetLastInsertID("pagar"). The "00000" round
                        ' trip keeps the same number, and the id links pagarvalor,
                        ' pagarcentrocusto, vencimentos and vencimentosBaixa to this entry.
                        vIdLancto = CDbl(Format(classPrincipal.GetLastInsertID("pagar"), "00000"))
                        SQL = ""
                        SQL = "INSERT pagarvalor set "
                        SQL = SQL & " IdChave = 1, "
                        SQL = SQL & " Custo = 'VALOR DOCUMENTO', "

                        SQL = SQL & " Sinal = '+', "
                        SQL = SQL & " IdLancamento = " & vIdLancto & ", "
                        SQL = SQL & " Valor = '" & classPrincipal.SetDoubleMySql(vValor_Documento) & "', "
                        SQL = SQL & " IdUsuario=" & classPrincipal.usuario.id & ","
                        SQL = SQL & " Datainclusao='" & Format(classPrincipal.GetDataHoraMySQL(), "yyyy-MM-dd HH:mm:ss") & "'"

                        classMySQL.Executar(SQL, True, True, Nothing)

                        ' CENTRO DE CUSTO
                        SQL = ""
                        SQL = "Select * from centro_custo where id_string = '" & EscaparSQL(vCentro_Custo) & "'"
                        If classMySQL.Consultar(SQL, rs, True, True) Then
                            If rs.RecordCount > 0 Then
                                vId_Centro_Custo = rs.Fields("id").Value
                                vDesCentro_Custo = rs.Fields("descricao").Value.ToString
                            End If
                        End If
                        rs.Close()

                        ' Only a centre-of-cost code found in centro_custo produces a
                        ' pagarcentrocusto row. An unknown code is silently left without one.
                        If vId_Centro_Custo > 0 Then
                            SQL = ""
                            SQL = "INSERT pagarcentrocusto set "
                            SQL = SQL & " IdCentrocusto = " & vId_Centro_Custo & ", "
                            SQL = SQL & " Codigo = '" & EscaparSQL(vCentro_Custo) & "', "
                            SQL = SQL & " Descricao = '" & EscaparSQL(Trim(vDesCentro_Custo)) & "', "
                            SQL = SQL & " IdLancamento = " & Trim(vIdLancto) & ", "
                            SQL = SQL & " ValorCentroCusto = '" & classPrincipal.SetDoubleMySql(vValor_Documento) & "', "
                            SQL = SQL & " IdUsuario=" & classPrincipal.usuario.id & ","
                            SQL = SQL & " Datainclusao='" & Format(classPrincipal.GetDataHoraMySQL(), "yyyy-MM-dd HH:mm:ss") & "'"

                            classMySQL.Executar(SQL, True, True, Nothing)
                        End If

                        'VENCIMENTOS
                        SQL = ""
                        ' One instalment per entry, due on the column H date. ValorSemAcres
                        ' receives the same full amount as ValorTotal and ValorPagar.
                        SQL = "INSERT vencimentos set "
                        SQL = SQL & " IdLancamentos = " & Trim(vIdLancto) & ", "

                        SQL = SQL & " DataVencimento = '" & Mid(vData_Vencimento, 7, 4) & "-" & Mid(vData_Vencimento, 4, 2) & "-" & Mid(vData_Vencimento, 1, 2) & "', "

                        SQL = SQL & " Documento = '" & EscaparSQL(Trim(vNumero_Documento)) & "', "
                        SQL = SQL & " ValorDocumento = '" & classPrincipal.SetDoubleMySql(vValor_Documento) & "', "

                        If IsDate(vData_Baixa) Then
                            SQL = SQL & " FInalizado = 'S', "
                            SQL = SQL & " Pago = 'S', "
                            SQL = SQL & " Status = 'Aprovado', "
                        End If


                        SQL = SQL & " Tipo = 31, "

                        SQL = SQL & " ValorTotal = '" & classPrincipal.SetDoubleMySql(vValor_Documento) & "', "
                        SQL = SQL & " ValorPagar = '" & classPrincipal.SetDoubleMySql(vValor_Documento) & "', "
                        SQL = SQL & " ValorSemAcres = '" & classPrincipal.SetDoubleMySql(vValor_Documento) & "', "
                        SQL = SQL & " IdUsuario=" & classPrincipal.usuario.id & ","
                        SQL = SQL & " Datainclusao='" & Format(classPrincipal.GetDataHoraMySQL(), "yyyy-MM-dd HH:mm:ss") & "'"

                        classMySQL.Executar(SQL, True, True, Nothing)

                        'SE CONSTAR DATA BAIXA, INSERIR A BAIXA DESSE LANCAMENTO

                        If IsDate(vData_Baixa) Then

                            ' The column J value is used as the Conta_Corrente id. A missing
                            ' account rolls back every row inserted in this run and exits; a
                            ' failed Consultar leaves the bank ids at 0.
                            SQL = "SELECT * FROM `Conta_Corrente`"
                            SQL = SQL & " WHERE Id = " & vBanco & ""
                            If classMySQL.Consultar(SQL, rs, True, True) Then
                                If rs.RecordCount > 0 Then
                                    vId_Banco = rs("Id_Banco").Value
                                    vId_Agencia = rs("Id_Agencia").Value
                                    vId_Conta = rs("Id").Value

                                Else
                                    MsgBox("Banco/Agência/Conta Corrente de origem não cadastrada, verifique na linha ", MsgBoxStyle.Critical, "Erro")
                                    SQL = "ROLLBACK"
                                    classMySQL.Executar(SQL, True, True, Nothing)
                                    Exit Sub
                                End If
                            End If
                            rs.Close()

                            SQL = ""
                            ' Payment record for the settlement in Outros, with type 21 and the
                            ' settlement date in both Data and CBData. GetLastInsertID below reads
                            ' its id under the same table name.
                            SQL = "INSERT Outros set "
                            SQL = SQL & " idTipoPagamentos = 21, "
                            SQL = SQL & " Documento = '" & EscaparSQL(Trim(vNumero_Documento)) & "', "
                            SQL = SQL & " Data = '" & Mid(vData_Baixa, 7, 4) & "-" & Mid(vData_Baixa, 4, 2) & "-" & Mid(vData_Baixa, 1, 2) & "', "
                            SQL = SQL & " Observacoes = '" & EscaparSQL(Trim(vDescricao)) & "', "

                            SQL = SQL & " valorExtenso = '" & ValorPorExtenso(CDec(Trim(vValor_Documento))) & "', "

                            SQL = SQL & " ValorTotal = '" & classPrincipal.SetDoubleMySql(vValor_Documento) & "', "

                            SQL = SQL & " Finalizado = 'S', "

                            SQL = SQL & " Idbanco = " & vId_Banco & ", "
                            SQL = SQL & " IdAgencia = " & vId_Agencia & ", "
                            SQL = SQL & " IdConta = " & vId_Conta & ", "

                            SQL = SQL & " Favorecido = 0, "
                            SQL = SQL & " CBData = '" & Mid(vData_Baixa, 7, 4) & "-" & Mid(vData_Baixa, 4, 2) & "-" & Mid(vData_Baixa, 1, 2) & "', "

                            SQL = SQL & " IdUsuario=" & classPrincipal.usuario.id & ","
                            SQL = SQL & " Datainclusao='" & Format(classPrincipal.GetDataHoraMySQL(), "yyyy-MM-dd HH:mm:ss") & "'"

                            classMySQL.Executar(SQL, True, True, Nothing)

                            vIdOutros = CDbl(Format(classPrincipal.GetLastInsertID("Outros"), "00000"))

                            ' pegando o ID do pagamento inserido
                            SQL = ""
                            ' The highest IdVencimentos for this entry is the instalment inserted
                            ' above, since only one is created per entry.
                            SQL = "SELECT MAX(COALESCE(IdVencimentos)) AS `novo_id` "
                            SQL = SQL & "FROM vencimentos WHERE IdLancamentos = " & vIdLancto
                            If classMySQL.Consultar(SQL, rs, True, True) Then
                                vIdVencimentos = rs.Fields("novo_id").Value
                            End If
                            rs.Close()

                            SQL = ""
                            SQL = "INSERT vencimentosBaixa set "
                            SQL = SQL & " IdLancamentos = " & vIdLancto & ", "
                            SQL = SQL & " IdVencimentos = " & vIdVencimentos & ", "
                            SQL = SQL & " ValorBaixa = '" & classPrincipal.SetDoubleMySql(vValor_Documento) & "', "
                            SQL = SQL & " DataBaixa = '" & Mid(vData_Baixa, 7, 4) & "-" & Mid(vData_Baixa, 4, 2) & "-" & Mid(vData_Baixa, 1, 2) & "', "

                            SQL = SQL & " TipoPagamento = 21, "
                            SQL = SQL & " IdOutros = " & vIdOutros & ", "

                            SQL = SQL & " FInalizado = 'S', "
                            SQL = SQL & " Tipo = 5, "

                            SQL = SQL & " IdUsuario=" & classPrincipal.usuario.id & ","
                            SQL = SQL & " Datainclusao='" & Format(classPrincipal.GetDataHoraMySQL(), "yyyy-MM-dd HH:mm:ss") & "'"


                            classMySQL.Executar(SQL, True, True, Nothing)

                        End If

                    End If

                    ' The first row with any error ends the import: the labels are updated,
                    ' ROLLBACK is sent and the routine exits.
                    If Erro > 0 Then
                        MsgBox("Este arquivo contém erros. Favor verificar.", MsgBoxStyle.Critical, "Atenção")
                        lblTotalRegistros.Text = pgb.Value
                        lblTotalErros.Text = Erro

                        SQL = "ROLLBACK"
                        classMySQL.Executar(SQL, True, True, Nothing)
                        Exit Sub
                    End If

                End If

                ' Advances once per scanned row, whether the row was skipped or inserted.
                pgb.Value += 1

            Next
            lblTotalRegistros.Text = pgb.Value
            lblTotalErros.Text = Erro
            pgb.Value = pgb.Maximum

            ' Same final decision as the receivable import: the summary labels are already filled,
            ' and the success branch sends the single COMMIT.
            If Erro > 0 Then
                MsgBox("Este arquivo contém erros. Favor verificar.", MsgBoxStyle.Critical, "Atenção")
                SQL = "ROLLBACK"
                classMySQL.Executar(SQL, True, True, Nothing)
                Exit Sub
            Else

                MsgBox("Importação concluída com sucesso.", MsgBoxStyle.Information)

                SQL = "COMMIT"
                classMySQL.Executar(SQL, True, True, Nothing)

            End If

        Catch ex As Exception
            ' Any exception inside the Try is shown, logged by GravaErro with the file path, and
            ' followed by a ROLLBACK of the whole import.
            MsgBox("Ocorreram erros na importação." & vbNewLine & vbNewLine & "Mensagem: " & ex.Message, MsgBoxStyle.Exclamation, "Atenção")
            classPrincipal.GravaErro(ex.Message, txtCaminhoPlanilha.Text)
            SQL = "ROLLBACK"
            classMySQL.Executar(SQL, True, True, Nothing)
        End Try

    End Sub

    ''' <summary>
    ''' Chooses the import from the radio buttons. With rbtCPagar checked the payable import runs;
    ''' in any other state the receivable one does.
    ''' </summary>
    Private Sub btProcessar_Click(sender As Object, e As System.EventArgs) Handles btProcessar.Click

        If rbtCPagar.Checked = True Then
            ProcessarCPagar()
        Else
            ProcessarCReceber()
        End If

    End Sub

End Class
End Namespace
