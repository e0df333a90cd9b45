' Shared helpers and session state for a financial desktop program that uses MySQL through
' classMySQL and ADODB recordsets. The query builders here read public fields such as intIdEmpresa
' and blnPlanoUnico to limit rows to one company. The routines fall into groups: proxy settings
' read from the current user's registry, SQL update scripts applied from text files and versioned
' through GetConfig/SetConfig, loaders that fill ComboBox and ListView controls, and rebuilds of
' accounting balances. ProcessarSaldoMensal writes the saldo rows that ProcessarBMP copies and
' rolls up, so for a given month and type the first must finish before the second runs. The other
' functions format account codes, validate CNPJ numbers and spell amounts in Portuguese words.
Imports System.IO
Imports ADODB
Imports Modulos

Namespace Financeiro.NET
Module modLocal

    Public launchedByLauncher As Boolean = False

    ''' <summary>
    ''' Company id that the query builders below add as a filter. ProcessarBMP and getIDConta use it
    ''' only when blnPlanoUnico is False, and pegaParametro always uses it. Left at its default of
    ''' 0, those filters match company 0.
    ''' </summary>
    Public intIdEmpresa As Integer
    Public senha_admin As String = "<ADMIN_PASSWORD>"
    Public senha_selteza As String = "selteza" & Now.Year & "*"
    Public nomeSistema As String = "Financeiro.NET"
    Public MContTranfContas As String = ""
    Public MDataTranfContas As String = ""
    Public MValorTranfContas As Decimal
    Public MComplementoTranfContas As String
    ''' <summary>
    ''' Shared result slot of pegaParametro. It keeps its value between calls.
    ''' </summary>
    Public RetornoDeParametro As String
    Public intAnoMesAberto As Integer
    Public gera_tributo As String = ""
    Public DataInicialAberto As Date
    Public DataFinalAberto As Date
    Public IdConsulta As Integer = 0
    ''' <summary>
    ''' When False, the plan-of-accounts queries in ProcessarBMP and getIDConta restrict rows to
    ''' intIdEmpresa. When True, all companies share one plan and no company filter is added.
    ''' </summary>
    Public blnPlanoUnico As Boolean
    Public IdADM As Integer = 0
    Public bAcessoRestrito As Boolean = False
    Public IdVenc_ContasPagar As Integer


    ''' <summary>
    ''' Builds the string one character per byte, in array order, through Chr. Bytes above 127
    ''' therefore map through the current code page the way Chr does; they are not decoded as a
    ''' multi-byte encoding. An empty array gives an empty result.
    ''' </summary>
    Public Function GetStringFromByteArray(pByteString As Byte()) As String
        GetStringFromByteArray = ""

        For c = 0 To pByteString.Length - 1
            GetStringFromByteArray = GetStringFromByteArray & Chr(pByteString(c))
        Next

    End Function

    ''' <summary>
    ''' Places pForm so its centre lies on pOwner's centre, using both forms' outer bounds in screen
    ''' coordinates. The / operator yields Double, and assigning it to Left and Top rounds to
    ''' Integer. Example: owner Left 100 and Width 800, form Width 200, gives Left = 400 - 100 + 100
    ''' = 400. A form larger than its owner gets a position left of or above the owner.
    ''' </summary>
    Public Sub CenterFormByOwner(ByRef pForm As Form, ByRef pOwner As Form)
        pForm.Left = (pOwner.Width / 2) - (pForm.Width / 2) + pOwner.Left
        pForm.Top = (pOwner.Height / 2) - (pForm.Height / 2) + pOwner.Top
    End Sub

    ''' <summary>
    ''' All the proxy getters read one registry key under HKEY_CURRENT_USER whose path ends in
    ''' nomeSistema and Proxy, so changing nomeSistema changes where they look. Registry.GetValue
    ''' returns the given default when the value name is absent, and Nothing when the key itself is
    ''' absent. The text "0" and Nothing both convert to False here, so proxy use stays off unless a
    ''' value converting to True is stored.
    ''' </summary>
    Public Function GetProxyStatus() As Boolean

        Return My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\CalvaBex\" & nomeSistema & "\Proxy",
                                                  "ProxyAtivo",
                                                  "0")
    End Function

    Public Function GetProxyHost() As String

        Return My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\CalvaBex\" & nomeSistema & "\Proxy",
                                             "ProxyHostname",
                                             "")
    End Function

    Public Function GetProxyPort() As String

        Return My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\CalvaBex\" & nomeSistema & "\Proxy",
                                             "ProxyPort",
                                             "")
    End Function

    Public Function GetProxyUser() As String

        Return My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\CalvaBex\" & nomeSistema & "\Proxy",
                                             "ProxyUsername",
                                             "")
    End Function

    ''' <summary>
    ''' The stored text passes through classPrincipal.Crypt before it is returned. Whatever writes
    ''' ProxyPassword must therefore store it in the form Crypt expects. A missing value sends the
    ''' "" default into Crypt.
    ''' </summary>
    Public Function GetProxyPass() As String

        Return classPrincipal.Crypt(My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\CalvaBex\" & nomeSistema & "\Proxy",
                                             "ProxyPassword",
                                             ""))
    End Function

    ''' <summary>
    ''' Runs the numbered SQL blocks in db_update.txt, in the executable's folder, that are newer
    ''' than the version kept in the sistema.versaoBancoDados setting. A block opens with a line
    ''' starting "--- BEG #" and closes with one starting "--- END". Inside a block, a line holding
    ''' only "/" runs the text gathered so far, and every other non-blank line is appended to it. A
    ''' wait form stays on screen until the file has been read.
    ''' </summary>
    Public Sub atualizaBancoDeDados(pFormOwner As Form)
        Dim f As New Apoio.UI.frmAguarde
        Dim intarq As Integer
        Dim strRegistro As String
        Dim pSql As String
        Dim pStatus As Boolean
        Dim sVersaoBd As String
        Dim v As Integer
        Dim intAcu As Integer

        ' Shows the wait form owned by pFormOwner. If that throws, frmPrincipal becomes the owner
        ' instead, so the form still appears.
        Try
            f.Show(pFormOwner)
        Catch ex As Exception
            f.Show(frmPrincipal)
        End Try

        pSql = ""

        ' strRegistro first holds the script path and is then reused for each trimmed line read
        ' from it.
        strRegistro = My.Application.Info.DirectoryPath & "\db_update.txt"
        intarq = FreeFile()

        pStatus = False

        ' A missing setting is created as "0", so on the first run every block numbered above 0 is
        ' applied.
        sVersaoBd = GetConfig("sistema.versaoBancoDados", "", "", "")

        If sVersaoBd = "" Then
            sVersaoBd = "0"
            SetConfig("sistema.versaoBancoDados", "String", "0", "Última atualização do banco de dados", "", 0, "", "")
        End If


        ' When the script file does not exist, nothing is executed and only the wait form is
        ' closed.
        If Dir(strRegistro, vbNormal) <> "" Then


            FileOpen(intarq, strRegistro, OpenMode.Input)
            Do While Not EOF(intarq)
                strRegistro = LineInput(intarq)

                strRegistro = Trim(strRegistro)
                If Len(strRegistro) > 0 Then
                    ' The block number comes from characters 11 to 14, one position after the #,
                    ' converted to Integer; a header "--- BEG # 0013" gives 13. Lines before the
                    ' first header see intAcu at 0 and are skipped.
                    If Left(strRegistro, 9) = "--- BEG #" Then
                        intAcu = Mid(strRegistro, 11, 4)
                    ElseIf intAcu > sVersaoBd Then
                        ' At the END marker, any pending text runs as one statement, and only in
                        ' that case is the block number saved. If the block's last statement was
                        ' already run by a "/" line, nothing is pending, so this step does not
                        ' save that block's number.
                        If Left(strRegistro, 7) = "--- END" Then

                            If Trim(pSql) <> "" Then

                                Try
                                    ' {contabil} is replaced with the schema named in
                                    ' integracao.bd.ContabSELTEZA, read at the moment the
                                    ' statement runs.
                                    If pSql.Contains("{contabil}") Then
                                        pSql = Replace(pSql, "{contabil}", GetConfig("integracao.bd.ContabSELTEZA", Nothing, "", ""))
                                    End If
                                    ' Errors from each statement are discarded and processing
                                    ' continues. A failing statement therefore neither stops the
                                    ' block nor keeps the version from advancing.
                                    classMySQL.Executar(pSql, True, True, 0)
                                Catch ex As Exception
                                End Try

                                ' sVersaoBd is updated in memory as well as in the setting, so
                                ' later headers compare against the new number. Blocks must
                                ' therefore appear in ascending order; a block numbered below one
                                ' already run is skipped.
                                sVersaoBd = intAcu
                                SetConfig("sistema.versaoBancoDados", "String", CStr(intAcu), "", "", 0, "", "")

                            End If

                            pStatus = False
                            pSql = ""

                        ElseIf strRegistro = "/" And Trim(pSql) <> "" Then

                            Try
                                If pSql.Contains("{contabil}") Then
                                    pSql = Replace(pSql, "{contabil}", GetConfig("integracao.bd.ContabSELTEZA", Nothing, "", ""))
                                End If

                                classMySQL.Executar(pSql, True, True, 0)
                            Catch ex As Exception
                            End Try

                            pSql = ""
                        Else
                            ' Lines are joined with a line feed followed by a carriage return, so
                            ' a statement keeps its line structure. Leading and trailing spaces
                            ' were already trimmed from each line.
                            pSql = pSql & strRegistro & vbLf & vbCr
                        End If

                    End If

                End If

            Loop


            FileClose(intarq)

        End If

        f.Close()

    End Sub


    ''' <summary>
    ''' Fills cmb with the rows of the setor table in the schema named by the bd.integracao.almox
    ''' setting. Each item is a three-digit id, a dash and the description, so id 7 shows as "007 -
    ''' ...". When the setting is empty the list is only cleared; when rows exist, the first one is
    ''' selected.
    ''' </summary>
    Public Sub CarregarSetor(ByRef cmb As System.Windows.Forms.ComboBox)
        Dim pSql As String
        Dim rst As New ADODB.Recordset
        Dim pDB As String

        pDB = GetConfig("bd.integracao.almox", Nothing, "", "")

        cmb.Items.Clear()

        If pDB.Length > 0 Then

            pSql = "select * from " & pDB & ".setor"

            If classMySQL.Consultar(pSql, rst, True, True) Then
                If rst.RecordCount > 0 Then
                    Do While Not rst.EOF
                        cmb.Items.Add(Format(rst.Fields("id").Value, "000") & " - " & rst.Fields("descricao").Value)
                        rst.MoveNext()
                    Loop
                    cmb.SelectedIndex = 0
                End If
            End If

        End If

    End Sub

    ''' <summary>
    ''' Returns the id of the sistemas row whose prefixo_tabelas equals pPrefixoTabelas, with the
    ''' escaped value placed inside the quoted literal. No match and a failed query both return 0,
    ''' so callers cannot tell them apart. When several rows match, the first row returned wins.
    ''' </summary>
    Public Function getIdSistema(pPrefixoTabelas As String) As Integer
        Dim pSql As String = ""
        Dim rst As New ADODB.Recordset

        pSql = "SELECT `id` "
        pSql = pSql & "FROM `selteza`.`sistemas` "
        pSql = pSql & "WHERE `prefixo_tabelas` = '" & EscaparSql(pPrefixoTabelas) & "' "

        If classMySQL.Consultar(pSql, rst, True, True) Then
            If rst.RecordCount > 0 Then
                Return rst.Fields("id").Value
            Else
                Return 0
            End If
        Else
            Return 0
        End If
    End Function

    ''' <summary>
    ''' Checks the two check digits of a 14-digit CNPJ after dots, slashes and dashes are removed.
    ''' Any other length returns False through the function's default value. Characters that are not
    ''' digits count as 0 through Val.
    ''' </summary>
    Public Function validaCnpj(cnpj As String) As Boolean
        Dim i1, i2, multiplicador As Integer, soma As Long
        Dim Digito1, Digito2 As Integer
        Dim Resultado As Boolean = False

        cnpj = Replace(cnpj, ".", "")
        cnpj = Replace(cnpj, "/", "")
        cnpj = Replace(cnpj, "-", "")

        If Len(cnpj) <> 14 Then Exit Function

        ' Pass i2 = 5 weights the first 12 digits 5,4,3,2,9,8,...,2, and pass i2 = 6 weights the
        ' first 13 digits 6,5,4,3,2,9,...,2; the weight drops by one and wraps from 2 to 9. Each
        ' check digit is 11 minus the sum modulo 11, or 0 when the remainder is 0 or 1. For
        ' 11.222.333/0001-81 the first sum is 102, remainder 3, digit 8; the second sum is 120,
        ' remainder 10, digit 1.
        For i2 = 5 To 6
            soma = 0
            multiplicador = i2
            For i1 = 1 To (7 + i2)
                soma = soma + (Val(Mid(cnpj, i1, 1)) * multiplicador)
                multiplicador = IIf(multiplicador > 2, multiplicador - 1, 9)
            Next
            soma = soma Mod 11
            If i2 = 5 Then Digito1 = IIf(soma > 1, 11 - soma, 0)
            If i2 = 6 Then Digito2 = IIf(soma > 1, 11 - soma, 0)
        Next i2

        If Digito1 = Val(Mid(cnpj, 13, 1)) And Digito2 = Val(Mid(cnpj, 14, 1)) Then Resultado = True

        Return Resultado
    End Function

    ''' <summary>
    ''' True when information_schema lists a schema with exactly this name. A failed query also
    ''' gives False.
    ''' </summary>
    Private Function VerificaBancoDeDados(nome As String) As Boolean
        Dim pSql As String
        Dim rst As New Recordset
        Dim pStatus As Boolean

        pSql = "select * from information_schema.schemata where schema_name='" & EscaparSql(nome) & "'"

        pStatus = False

        If classMySQL.Consultar(pSql, rst, True, True) Then
            If rst.RecordCount > 0 Then
                pStatus = True
            End If
        End If

        Return pStatus
    End Function

    ''' <summary>
    ''' Turns decimal hours into hours and minutes. The whole part is shown with at least two
    ''' digits, and the fraction is multiplied by 60 and truncated, not rounded. Example: 7.75 gives
    ''' 7 and 0.75 * 60 = 45, so "07:45hs". 125.5 gives "125:30hs", because ###00 allows more than
    ''' two digits.
    ''' </summary>
    Public Function formatHoras(pHoras As Double) As String
        Dim pHoras_i As Double
        Dim pHoras_d As Double

        pHoras_i = Math.Truncate(pHoras)
        pHoras_d = pHoras - Math.Truncate(pHoras)
        pHoras_d = Math.Truncate(60 * pHoras_d)

        Return Format(pHoras_i, "###00") & ":" & Format(pHoras_d, "00") & "hs"

    End Function

    ''' <summary>
    ''' Tells whether a date falls in a month before the open accounting month, kept as mes_contabil
    ''' and ano_contabil in the configuracao table of schema pBdVida. Year and month are packed as
    ''' yyyy then MM into one number. For open month 3 of a year the number ends in 03; a date in
    ''' month 2 of that year ends in 02, is smaller, and returns True. A missing or null value stays
    ''' 0; with both missing the open number is 0 and no date is blocked.
    ''' </summary>
    Public Function OrdemBloqueada(pDataAcoc As Date, pBdVida As String) As Boolean
        Dim pSql As String = ""
        Dim rst As New ADODB.Recordset
        Dim mes_contabil As Integer = 0
        Dim ano_contabil As Integer = 0
        Dim anomes_aberto As Integer
        Dim anomes_ordem As Integer

        pSql = "SELECT "
        pSql = pSql & "  (SELECT `valor` FROM `" & pBdVida & "`.`configuracao` WHERE `parametro` = 'mes_contabil') AS `mes_contabil`, "
        pSql = pSql & "  (SELECT `valor` FROM `" & pBdVida & "`.`configuracao` WHERE `parametro` = 'ano_contabil') AS `ano_contabil` "

        If classMySQL.Consultar(pSql, rst, True, True) Then
            If rst.RecordCount > 0 Then
                If Not IsDBNull(rst.Fields("mes_contabil").Value) Then mes_contabil = rst.Fields("mes_contabil").Value
                If Not IsDBNull(rst.Fields("ano_contabil").Value) Then ano_contabil = rst.Fields("ano_contabil").Value
            End If
        End If

        ' The concatenated digit text converts to Integer implicitly, so the comparison below is
        ' numeric rather than textual.
        anomes_aberto = Format(ano_contabil, "0000") & Format(mes_contabil, "00")
        anomes_ordem = Format(Year(pDataAcoc), "0000") & Format(Month(pDataAcoc), "00")

        If anomes_ordem < anomes_aberto Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Reads one value from the first row of the empresa table. astrParametro is placed in the
    ''' SELECT list as written, only trimmed, so it may be a column name or an expression. A
    ''' database null becomes "" because DBNull converts to empty text. No row and a failed query
    ''' both return "" and warn the user with a message box.
    ''' </summary>
    Public Function BuscarDadosEmpresa(astrParametro As String) As String
        Dim retorno As String
        Dim pSql As String = ""
        Dim rst As New ADODB.Recordset

        pSql = "SELECT " & Trim(astrParametro) & " AS valor FROM empresa "

        If classMySQL.Consultar(pSql, rst, True, True) Then
            With rst
                If .RecordCount > 0 Then
                    retorno = IIf(String.IsNullOrEmpty(.Fields("valor").Value.ToString), "", .Fields("valor").Value.ToString)
                Else
                    retorno = ""
                    MsgBox("Informação da empresa não encontrada. Isto poderá ocasionar problemas no sistema!", vbExclamation, classPrincipal.pstrSistema)
                End If

                ' State 1 is ADO's open state, so the recordset is closed only when it is open.
                If .State = 1 Then
                    .Close()
                End If
            End With
        Else
            retorno = ""
            MsgBox("Erro ao buscar parâmetro da empresa!", vbExclamation, classPrincipal.pstrSistema)
        End If

        Return retorno
    End Function
    ''' <summary>
    ''' Rewrites astrNomeArquivo, replacing every occurrence of astrParametro with astrValor in each
    ''' line that contains it. It never adds a line when none holds the parameter. Example: in the
    ''' line "servidor=PARAM", parameter "PARAM" with value "db1" gives "servidor=db1"; any other
    ''' line containing that text changes too. A missing file is created empty. Errors are reported
    ''' in a message box and not rethrown.
    ''' </summary>
    Public Sub GravarConfigArquivo(astrParametro As String, astrValor As String, astrNomeArquivo As String)
        Dim astrArquivo As System.IO.StreamWriter
        Dim lstArquivo As ArrayList = New ArrayList()

        Try

            If IO.File.Exists(astrNomeArquivo) Then
                Using objReader As System.IO.StreamReader = New StreamReader(astrNomeArquivo)
                    ' All lines are read into memory before the StreamWriter opens, because
                    ' opening the writer truncates the file.
                    lstArquivo.AddRange(IO.File.ReadAllLines(astrNomeArquivo.ToString))
                    objReader.Dispose()
                    objReader.Close()
                End Using
            End If

            astrArquivo = New System.IO.StreamWriter(astrNomeArquivo)

            For Each linha As String In lstArquivo.ToArray
                If InStr(linha, astrParametro) > 0 Then
                    astrArquivo.WriteLine(Replace(linha, astrParametro, astrValor))
                Else
                    astrArquivo.WriteLine(linha)
                End If
            Next

            astrArquivo.Close()

        Catch ex As Exception
            MsgBox("Erro ao gravar arquivo " & astrNomeArquivo & " de configuração local", vbCritical, "Erro")
        End Try
    End Sub
    ''' <summary>
    ''' Copies conta_bp from ctb_plano_conta_bp into grupo_bp of plan accounts whose conta shares
    ''' its first 13 characters. Only rows with grupo_bp null or empty are touched, so filled rows
    ''' are kept. The schema prefix of the plan table is read from a setting at call time.
    ''' </summary>
    Public Sub CompletaBanco()
        Dim pSql As String

        Dim bd_contab As String = GetConfig("integracao.bd.ContabSELTEZA", Nothing, "", "")

        pSql = "UPDATE " & bd_contab & ".ctb_ctb.plano_contas t1, ctb_plano_conta_bp t2"
        pSql = pSql & " SET t1.grupo_bp = t2.conta_bp"
        pSql = pSql & " WHERE Left(t1.conta, 13) = Left(t2.conta, 13)"
        pSql = pSql & " AND COALESCE(t1.grupo_bp, '') = ''"
        classMySQL.Executar(pSql, True, True, 0)

    End Sub
    Public Function CompletaContaComZero(ByVal conta As String, ByVal modelo_plano As String) As String
        Dim txt_format As String
        Dim conta_correta As String = ""

        If modelo_plano = "A" Then
            txt_format = GetConfig("conta.Mascara.Antigo", Nothing, "", "")
        Else
            txt_format = GetConfig("conta.Mascara", Nothing, "", "")
        End If

        conta_correta = conta & Replace(Microsoft.VisualBasic.Right(txt_format, Len(txt_format) - Len(conta)), ",", ".")

        Return conta_correta
    End Function
    ''' <summary>
    ''' Rebuilds the saldo_diario rows of one month, day by day, from the journal lines in diario
    ''' and diario_det. ano_mes is read as text: characters 5-6 are the month and 1-4 the year. The
    ''' resulting first-of-month string is parsed in the current culture in day/month/year order.
    ''' Returns True and commits when the delete and optimize steps succeeded; results of the
    ''' per-day updates and inserts are not counted.
    ''' </summary>
    Public Function ProcessarSaldoDiario(ano_mes As Double, ByRef pgb As System.Windows.Forms.ToolStripProgressBar) As Boolean
        Dim retorno As Boolean = False
        Dim pSql As String = ""
        Dim rst As New ADODB.Recordset
        Dim erro As Double = 0
        Dim res As Double = 0
        Dim dt_inicial As Date = CDate("01/" & Mid(ano_mes, 5, 2) & "/" & Mid(ano_mes, 1, 4))
        Dim dt_final As Date = dt_inicial.AddMonths(1).AddDays(-1)

        classMySQL.Executar("START TRANSACTION", True, True, 0)

        'Excluindo o mês processado, para reprocessá-lo
        If Not classMySQL.Executar("delete from saldo_diario where anomes=" & ano_mes, True, True, 0) Then
            erro = erro + 1
        End If

        'otimizando a tabela
        If Not classMySQL.Executar("optimize table saldo_diario", True, True, 0) Then
            erro = erro + 1
        End If

        ' Each day from the 1st to the month's last day (AddMonths(1).AddDays(-1)) is queried
        ' separately. Days with no journal lines add nothing.
        Do While dt_inicial <= dt_final

            ' Sums values per account and per debit/credit side for that day. id_conta > 0 leaves
            ' out lines without an account.
            pSql = "SELECT id_conta,conta_formatada,SUM(valor) AS valor,deb_cred, descricao_conta FROM diario_det, diario "
            pSql = pSql & "WHERE diario.data = '" & Format(dt_inicial, "yyyy-MM-dd") & "' AND diario.id=diario_det.id_diario "
            pSql = pSql & " and id_conta>0 "
            pSql = pSql & "GROUP BY id_conta, deb_cred"

            If classMySQL.Consultar(pSql, rst, True, True) Then
                If rst.RecordCount > 0 Then
                    Do While Not rst.EOF
                        ' Adds the day's sum to the matching side of the existing row for this
                        ' account and day. MySQL evaluates single-table UPDATE assignments left to
                        ' right, so saldo_atual is computed from the debito or credito just
                        ' increased. Swapping the two assignments would use the old value.
                        pSql = "update saldo_diario set "
                        pSql = pSql & IIf(rst.Fields("deb_cred").Value = "D", "debito=debito+", "credito=credito+") & classPrincipal.SetDoubleMySql(rst.Fields("valor").Value) & ","
                        pSql = pSql & "saldo_atual=(saldo_anterior+debito)-credito"
                        pSql = pSql & " where id_conta=" & rst.Fields("id_conta").Value & " and anomes=" & ano_mes & " and data='" & Format(dt_inicial, "yyyy-MM-dd") & "'"
                        ' res receives the number of rows the update touched. 0 means no row
                        ' exists yet for this account and day, so one is inserted. When an account
                        ' has both a D and a C sum on the same day, the first side inserts the row
                        ' and the second updates it.
                        If classMySQL.Executar(pSql, True, True, res) Then
                            If res = 0 Then
                                pSql = "insert into saldo_diario set "
                                pSql = pSql & "anomes=" & ano_mes & ","
                                pSql = pSql & "id_conta=" & rst.Fields("id_conta").Value & ","
                                pSql = pSql & "descricao_conta='" & EscaparSql(rst.Fields("descricao_conta").Value) & "',"
                                pSql = pSql & "conta_formatada='" & EscaparSql(rst.Fields("conta_formatada").Value) & "',"
                                ' New rows start with saldo_anterior 0; nothing here carries a
                                ' balance over from an earlier day.
                                pSql = pSql & "saldo_anterior=0,"
                                If rst.Fields("deb_cred").Value = "D" Then
                                    pSql = pSql & "debito=" & classPrincipal.SetDoubleMySql(rst.Fields("valor").Value) & ","
                                    pSql = pSql & "credito=0,"
                                Else
                                    pSql = pSql & "debito=0,"
                                    pSql = pSql & "credito=" & classPrincipal.SetDoubleMySql(rst.Fields("valor").Value) & ","
                                End If
                                ' In INSERT ... SET, MySQL lets an expression read columns set
                                ' earlier in the same list. saldo_atual must therefore stay after
                                ' saldo_anterior, debito and credito.
                                pSql = pSql & "saldo_atual=(saldo_anterior+debito)-credito,"
                                pSql = pSql & "data='" & Format(dt_inicial, "yyyy-MM-dd") & "'"
                                classMySQL.Executar(pSql, True, True, 0)
                            End If
                        End If
                        rst.MoveNext()
                    Loop
                End If
                rst.Close()
            End If
            dt_inicial = dt_inicial.AddDays(1)
        Loop

        If erro = 0 Then
            retorno = True
            classMySQL.Executar("COMMIT", True, True, 0)
        Else
            retorno = False
            classMySQL.Executar("ROLLBACK", True, True, 0)
        End If

        Return retorno
    End Function
    ''' <summary>
    ''' Rebuilds the saldo rows of month ano_mes for report type tipo. It deletes them, seeds each
    ''' account from the previous month's closing balance, then adds the month's journal sums per
    ''' account and side. ano_mes is read as yyyyMM text, as in ProcessarSaldoDiario. pgb advances
    ''' one step per grouped journal row.
    ''' </summary>
    Public Sub ProcessarSaldoMensal(ano_mes As Double, ByRef pgb As System.Windows.Forms.ToolStripProgressBar, tipo As String)
        Dim pSql As String = ""
        Dim rst As New ADODB.Recordset
        Dim tipos As String = ""
        Dim dt As Date = CDate("01/" & Mid(ano_mes, 5, 2) & "/" & Mid(ano_mes, 1, 4))
        Dim dt_anterior As Date = dt.AddMonths(-1)
        Dim dt_final As Date = dt.AddMonths(1).AddDays(-1)
        Dim erro As Double = 0

        tipo = EscaparSql(tipo)

        ' Journal lines of type R are always included. For any other tipo, lines of that type are
        ' added to them, so a non-R balance covers R plus its own lines.
        If tipo <> "R" Then
            tipos = tipos & " and (tipo='R' or tipo='" & tipo & "')"
        Else 'sem contas da regulatória não possuem tipo nulo
            tipos = tipos & " and tipo='R'"
        End If

        'Excluindo o mês processado, para reprocessá-lo
        classMySQL.Executar("delete from saldo where anomes=" & ano_mes & " and tipo='" & tipo & "'", True, True, 0)

        'Gravando o mês seguinte com o saldo atual
        classMySQL.Executar("insert into saldo (id_conta,conta_formatada,conta_impressao,anomes,saldo_anterior,saldo_atual,tipo) (select id_conta,conta_formatada,conta_impressao," & ano_mes & ",saldo_atual,saldo_atual,'" & tipo & "' from saldo where anomes=" & Format(dt_anterior, "yyyyMM") & " and tipo='" & tipo & "')", True, True, 0)

        ' The statements above delete this month's rows for tipo and copy each account of the
        ' previous month (AddMonths(-1), so a January run reads December of the year before). The
        ' copy uses saldo_atual as both saldo_anterior and saldo_atual and leaves debito and
        ' credito null. This update turns nulls into 0 in every row of saldo, for any month or
        ' type, because debito + value would stay null in the increments below.
        classMySQL.Executar("update saldo set saldo_anterior = IF(saldo_anterior is null,0,saldo_anterior),debito = IF(debito is null,0,debito),credito = IF(credito is null,0,credito),saldo_atual = IF(saldo_atual is null,0,saldo_atual)", True, True, 0)

        ' Groups the whole month's journal sums per account and side, restricted by the tipo
        ' filter built above.
        pSql = "SELECT id_conta,conta_formatada,SUM(valor) AS valor,deb_cred FROM diario_det, diario "
        pSql = pSql & "WHERE diario.data BETWEEN '" & Format(dt, "yyyy-MM-dd") & "' AND '" & Format(dt_final, "yyyy-MM-dd") & "' AND diario.id=diario_det.id_diario "
        pSql = pSql & " and id_conta>0 "
        pSql = pSql & tipos
        pSql = pSql & " GROUP BY id_conta, deb_cred"
        If classMySQL.Consultar(pSql, rst, True, True) Then
            If rst.RecordCount > 0 Then
                pgb.Minimum = 0
                pgb.Value = pgb.Minimum
                pgb.Maximum = rst.RecordCount
                Do While Not rst.EOF
                    erro = 0
                    pSql = "update saldo set "
                    pSql = pSql & IIf(rst.Fields("deb_cred").Value = "D", "debito=debito+", "credito=credito+") & classPrincipal.SetDoubleMySql(rst.Fields("valor").Value) & ","
                    pSql = pSql & "saldo_atual=(saldo_anterior+debito)-credito"
                    pSql = pSql & " where id_conta=" & rst.Fields("id_conta").Value & " and anomes=" & ano_mes & " and tipo='" & tipo & "'"
                    ' erro is reused as the affected-row count. When the update found no row for
                    ' this account, month and tipo, a row is inserted with saldo_anterior 0 and
                    ' with conta_impressao taken from RemoveZeroConta of the formatted code.
                    If classMySQL.Executar(pSql, True, True, erro) Then
                        If erro = 0 Then
                            pSql = "insert into saldo set "
                            pSql = pSql & "anomes=" & ano_mes & ","
                            pSql = pSql & "id_conta=" & rst.Fields("id_conta").Value & ","
                            pSql = pSql & "conta_formatada='" & EscaparSql(rst.Fields("conta_formatada").Value) & "',"
                            pSql = pSql & "conta_impressao='" & EscaparSql(RemoveZeroConta(rst.Fields("conta_formatada").Value)) & "',"
                            pSql = pSql & "saldo_anterior=0,"
                            If rst.Fields("deb_cred").Value = "D" Then
                                pSql = pSql & "debito=" & classPrincipal.SetDoubleMySql(rst.Fields("valor").Value) & ","
                                pSql = pSql & "credito=0,"
                            Else
                                pSql = pSql & "debito=0,"
                                pSql = pSql & "credito=" & classPrincipal.SetDoubleMySql(rst.Fields("valor").Value) & ","
                            End If
                            pSql = pSql & "saldo_atual=(saldo_anterior+debito)-credito,"
                            pSql = pSql & "tipo='" & tipo & "'"
                            classMySQL.Executar(pSql, True, True, 0)
                        End If
                    End If
                    pgb.Value += 1
                    rst.MoveNext()
                Loop

                ' After the sums, every journal line dated in the month gets data_bmp set to the
                ' first of the month, whatever its type. This step runs only when the month had
                ' journal sums.
                pSql = "update diario_det, diario set "
                pSql = pSql & "data_bmp='" & Format(dt, "yyyy-MM-dd") & "'"
                pSql = pSql & " WHERE diario.data BETWEEN '" & Format(dt, "yyyy-MM-dd") & "' AND '" & Format(dt_final, "yyyy-MM-dd") & "' AND diario.id=diario_det.id_diario "
                classMySQL.Executar(pSql, True, True, 0)

            End If
        End If

    End Sub
    ''' <summary>
    ''' Builds saldo_bmp for month anomes and tipo in four stages: one row per active plan account,
    ''' balances copied from saldo, totals rolled up into parent accounts, and the imprimir flag set
    ''' on rows to print. tipo R takes accounts flagged regulatoria; F adds fiscal ones; any other
    ''' value adds societaria ones. A completion message is shown at the end whatever happened.
    ''' </summary>
    Public Sub ProcessarBMP(anomes As Double, ByRef pgb As System.Windows.Forms.ToolStripProgressBar, tipo As String)
        Dim pSql As String = ""
        Dim rst As New ADODB.Recordset
        Dim rst_busca As New ADODB.Recordset
        Dim rst_busca_linha As New ADODB.Recordset
        Dim rst_CTA As New ADODB.Recordset
        Dim sld_anterior As Double = 0
        Dim debito As Double = 0
        Dim credito As Double = 0
        Dim saldo_atual As Double = 0
        Dim tipos As String = ""
        Dim card_conta As String = ""
        Dim device(6) As Integer
        Dim grau_atual As Integer
        Dim grau_anterior As Integer
        Dim conta_anterior As String
        Dim c As Integer
        Dim d As Integer
        Dim auxGrauProcesso As Integer

        ' device(n-1) is the length of the account-code prefix that identifies the ancestor at
        ' grau n, for grau 1 to 6: 4, 6, 9, 12, 15 and 17 characters. Grau 7 rows are the leaves,
        ' and device(6) is never set.
        device(0) = 4
        device(1) = 6
        device(2) = 9
        device(3) = 12
        device(4) = 15
        device(5) = 17

        tipo = EscaparSql(tipo)

        'Excluindo o mês processado, para reprocessá-lo
        classMySQL.Executar("delete from saldo_bmp where anomes=" & anomes & " and tipo='" & tipo & "'", True, True, 0)

        classMySQL.Executar("ANALYZE TABLE saldo_bmp", True, True, 0)
        classMySQL.Executar("OPTIMIZE TABLE saldo_bmp", True, True, 0)

        If tipo = "R" Then
            tipos = " and regulatoria=1"
        ElseIf tipo = "F" Then
            tipos = " and (regulatoria=1 or fiscal=1)"
        Else
            tipos = " and (regulatoria=1 or societaria=1)"
        End If

        ' Seeds every active plan account. When blnPlanoUnico is False, only accounts of
        ' intIdEmpresa are taken, plus grau 1 to 4 accounts of tipo S shared by all companies.
        ' Balance columns start null.
        classMySQL.Executar("INSERT INTO saldo_bmp (anomes,id_conta,conta_formatada,conta_impressao,descricao_conta,grau,tipo) (SELECT " & anomes & ",id,conta,conta_impressao,descricao,grau,'" & tipo & "' FROM ctb.plano_contas WHERE ativo=1" & IIf(blnPlanoUnico = False, " and (id_empresa=" & intIdEmpresa & " or (grau<5 and tipo='S'))", "") & tipos & ")", True, True, 0)

        ' Copies saldo_anterior, debito, credito and saldo_atual from the saldo row of the same
        ' account, month and tipo. Accounts without a saldo row keep nulls, which the next
        ' statement turns into 0.
        pSql = "UPDATE saldo_bmp,saldo SET"
        pSql = pSql & " saldo_bmp.saldo_anterior = saldo.saldo_anterior,"
        pSql = pSql & " saldo_bmp.debito=saldo.debito,"
        pSql = pSql & " saldo_bmp.credito=saldo.credito,"
        pSql = pSql & " saldo_bmp.saldo_atual = saldo.saldo_atual"
        pSql = pSql & " WHERE saldo_bmp.id_conta = saldo.id_conta And saldo.anomes =" & anomes & " And saldo.anomes = saldo_bmp.anomes and (saldo.tipo='" & tipo & "' and saldo_bmp.tipo='" & tipo & "')"
        classMySQL.Executar(pSql, True, True, 0)

        classMySQL.Executar("update saldo_bmp set saldo_anterior = IF(saldo_anterior is null,0,saldo_anterior),debito = IF(debito is null,0,debito),credito = IF(credito is null,0,credito),saldo_atual = IF(saldo_atual is null,0,saldo_atual)", True, True, 0)

        ' Rows are ordered by conta_formatada and then grau, so each leaf comes after the account
        ' it belongs to. Walking the set backwards therefore meets the leaves before their parent.
        pSql = "select * from saldo_bmp where anomes=" & anomes & " AND (NOT ISNULL(saldo_anterior) OR NOT ISNULL(debito) OR NOT ISNULL(credito) OR NOT ISNULL(saldo_atual)) and tipo='" & tipo & "' order by conta_formatada,grau"
        grau_atual = 0
        grau_anterior = 0
        conta_anterior = ""
        c = 0

        If classMySQL.Consultar(pSql, rst_busca, True, True) Then
            If rst_busca.RecordCount > 0 Then

                pgb.Value = 0
                pgb.Minimum = pgb.Value
                pgb.Maximum = rst_busca.RecordCount

                'alterando o bmp no grau 4, devido a possibilidade de ter que criar o grau 4
                rst_busca.MoveLast()
                ' In the backward walk, grau 7 rows add their four values into running totals. At
                ' the first row of another grau, non-zero totals are added to rows of that grau
                ' and of each lower grau down to 1, then the totals reset. A row is matched when
                ' its conta_formatada starts with the device-length prefix of this row's
                ' conta_impressao. Example: totals met at a grau 3 row update grau 3 by the first
                ' 9 characters, grau 2 by 6 and grau 1 by 4.
                Do While rst_busca.BOF = False

                    grau_atual = rst_busca.Fields("grau").Value

                    If grau_atual = 7 Then
                        sld_anterior += rst_busca.Fields("saldo_anterior").Value
                        debito += rst_busca.Fields("debito").Value
                        credito += rst_busca.Fields("credito").Value
                        saldo_atual += rst_busca.Fields("saldo_atual").Value
                    Else
                        If sld_anterior <> 0 Or debito <> 0 Or credito <> 0 Or saldo_atual <> 0 Then
                            For auxGrauProcesso = grau_atual To 1 Step -1

                                pSql = "update saldo_bmp set "
                                pSql = pSql & "saldo_anterior=saldo_anterior+" & classPrincipal.SetDoubleMySql(sld_anterior) & ","
                                pSql = pSql & "debito=debito+" & classPrincipal.SetDoubleMySql(debito) & ","
                                pSql = pSql & "credito=credito+" & classPrincipal.SetDoubleMySql(credito) & ","
                                pSql = pSql & "saldo_atual=saldo_atual+" & classPrincipal.SetDoubleMySql(saldo_atual)
                                pSql = pSql & " where grau=" & auxGrauProcesso & " and mid(conta_formatada,1," & device(auxGrauProcesso - 1) & ")='" & EscaparSql(Mid(rst_busca.Fields("conta_impressao").Value, 1, device(auxGrauProcesso - 1))) & "'"
                                pSql = pSql & " and tipo='" & tipo & "'"
                                classMySQL.Executar(pSql, True, True, 0)
                            Next
                            sld_anterior = 0
                            debito = 0
                            credito = 0
                            saldo_atual = 0
                        End If
                    End If


                    grau_anterior = rst_busca.Fields("grau").Value
                    pgb.Value += 1
                    rst_busca.MovePrevious()
                Loop

            End If

            'Somando todos os níveis 2
            rst_busca.Close()

            ' Each row whose conta_impressao is 2 characters long gets its four values replaced by
            ' sums. The sums cover rows whose conta_formatada starts with those two characters and
            ' whose conta_impressao is 4 characters long. Only non-null sums are written.
            pSql = "select conta_impressao from saldo_bmp where anomes=" & anomes & " and length(conta_impressao)=" & 2
            pSql = pSql & " and tipo='" & tipo & "'"
            If classMySQL.Consultar(pSql, rst_busca, True, True) Then

                Do While Not rst_busca.EOF

                    pSql = "select sum(saldo_anterior) saldo_anterior, sum(debito) debito, sum(credito) credito, sum(saldo_atual) saldo_atual from saldo_bmp where anomes=" & anomes & " and "
                    pSql = pSql & "left(conta_formatada,2)=" & rst_busca.Fields("conta_impressao").Value & " and length(conta_impressao)=4"
                    pSql = pSql & " and tipo='" & tipo & "'"

                    If classMySQL.Consultar(pSql, rst, True, True) Then
                        pSql = "update saldo_bmp set "
                        If Not IsDBNull(rst.Fields("saldo_anterior").Value) Then
                            pSql = pSql & "saldo_anterior=" & classPrincipal.SetDoubleMySql(rst.Fields("saldo_anterior").Value) & ","
                        End If
                        If Not IsDBNull(rst.Fields("debito").Value) Then
                            pSql = pSql & "debito=" & classPrincipal.SetDoubleMySql(rst.Fields("debito").Value) & ","
                        End If
                        If Not IsDBNull(rst.Fields("credito").Value) Then
                            pSql = pSql & "credito=" & classPrincipal.SetDoubleMySql(rst.Fields("credito").Value) & ","
                        End If
                        If Not IsDBNull(rst.Fields("saldo_atual").Value) Then
                            pSql = pSql & "saldo_atual=" & classPrincipal.SetDoubleMySql(rst.Fields("saldo_atual").Value)
                        End If
                        pSql = pSql & " where conta_impressao='" & EscaparSql(rst_busca.Fields("conta_impressao").Value) & "'" & " and anomes=" & anomes
                        pSql = pSql & " and tipo='" & tipo & "'"
                        classMySQL.Executar(pSql, True, True, 0)

                        rst.Close()
                    End If

                    rst_busca.MoveNext()
                Loop
                rst_busca.Close()
            End If

            'Somando os demais niveis
            For c = 1 To 7
                ' For each leading digit 1 to 7, the row whose conta_impressao equals that digit
                ' gets the sums over rows starting with that digit whose conta_impressao is 4
                ' characters long. The update is skipped when all four sums are null, which
                ' happens when no row matches.
                pSql = "select sum(saldo_anterior) saldo_anterior, sum(debito) debito, sum(credito) credito, sum(saldo_atual) saldo_atual from saldo_bmp where anomes=" & anomes & " and "
                pSql = pSql & "left(conta_formatada,1)=" & c & " and length(conta_impressao)=4"
                pSql = pSql & " and tipo='" & tipo & "'"

                If classMySQL.Consultar(pSql, rst_busca, True, True) Then
                    If Not (IsDBNull(rst_busca.Fields("saldo_anterior").Value) And IsDBNull(rst_busca.Fields("debito").Value) And IsDBNull(rst_busca.Fields("credito").Value) And IsDBNull(rst_busca.Fields("saldo_atual").Value)) Then
                        pSql = "update saldo_bmp set "
                        If Not IsDBNull(rst_busca.Fields("saldo_anterior").Value) Then
                            pSql = pSql & "saldo_anterior=" & classPrincipal.SetDoubleMySql(rst_busca.Fields("saldo_anterior").Value) & ","
                        End If
                        If Not IsDBNull(rst_busca.Fields("debito").Value) Then
                            pSql = pSql & "debito=" & classPrincipal.SetDoubleMySql(rst_busca.Fields("debito").Value) & ","
                        End If
                        If Not IsDBNull(rst_busca.Fields("credito").Value) Then
                            pSql = pSql & "credito=" & classPrincipal.SetDoubleMySql(rst_busca.Fields("credito").Value) & ","
                        End If
                        If Not IsDBNull(rst_busca.Fields("saldo_atual").Value) Then
                            pSql = pSql & "saldo_atual=" & classPrincipal.SetDoubleMySql(rst_busca.Fields("saldo_atual").Value)
                        End If
                        pSql = pSql & " where conta_impressao='" & c & "' and anomes=" & anomes
                        pSql = pSql & " and tipo='" & tipo & "'"
                        classMySQL.Executar(pSql, True, True, 0)
                    End If
                End If
                rst_busca.Close()
            Next


            'Definido quais contas serão impressas
            pgb.Value = 0
            pgb.Minimum = pgb.Value

            ' Collects the distinct 17-character prefixes of grau 7 accounts with any non-zero
            ' value. Each prefix then marks its ancestors for printing.
            pSql = "SELECT LEFT(conta_impressao," & device(5) & ") as conta_impressao FROM saldo_bmp WHERE grau=7 and anomes=" & anomes & " AND (saldo_anterior<>0 OR debito<>0 OR credito<>0 OR saldo_atual<>0) GROUP BY LEFT(conta_impressao," & device(5) & ")"


            If classMySQL.Consultar(pSql, rst_busca, True, True) Then

                If rst_busca.RecordCount > 0 Then

                    pgb.Maximum = rst_busca.RecordCount

                    Do While Not rst_busca.EOF

                        'Define o grau 6 até o grau 1 para impressão, exeto os grau que possuirem 0
                        For d = 6 To 1 Step -1
                            ' Marks the grau 6 to 1 rows whose conta_formatada starts with the
                            ' matching device-length prefix of the leaf's code.
                            pSql = "update saldo_bmp set imprimir=1 where grau=" & d & " and mid(conta_formatada,1," & device(d - 1) & ")='" & EscaparSql(Mid(rst_busca.Fields("conta_impressao").Value, 1, device(d - 1))) & "'"
                            pSql = pSql & " and tipo='" & tipo & "'"
                            classMySQL.Executar(pSql, True, True, 0)
                        Next
                        For d = 4 To 1 Step -1
                            ' Also marks grau 1 rows whose whole conta_impressao equals the leaf
                            ' code's first 4, 3, 2 or 1 characters. This reaches grau 1 rows whose
                            ' printable code is shorter than the 4-character prefix.
                            pSql = "update saldo_bmp set imprimir=1 where grau=1 and conta_impressao='" & EscaparSql(Mid(rst_busca.Fields("conta_impressao").Value, 1, d)) & "'"
                            pSql = pSql & " and tipo='" & tipo & "'"
                            classMySQL.Executar(pSql, True, True, 0)
                        Next

                        pgb.Value += 1
                        rst_busca.MoveNext()
                    Loop
                End If
            End If

            'O grau 7 só será impresso, se forem diferente de 0
            classMySQL.Executar("UPDATE saldo_bmp SET imprimir=1 WHERE grau=7 AND (saldo_anterior<>0 OR debito<>0 OR credito<>0 OR saldo_atual<>0)", True, True, 0)

        End If

        MsgBox("Processamento concluído.", vbInformation, "Fim")

    End Sub
    Public Sub GravarSaldoDiario(id_conta As Double, data As Date)
        Dim pSql As String = "select id,saldo_atual from saldo_diario where id_conta=" & id_conta & " and data<='" & Format(data, "yyyy-MM-dd") & "' order by desc limit 1"
        Dim rst As New ADODB.Recordset
        Dim rst_grava As New ADODB.Recordset

        If classMySQL.Consultar(pSql, rst, True, True) Then
            If rst.RecordCount > 0 Then

                If rst.Fields("data").Value = data Then
                    pSql = "update saldo_diario set "
                    pSql = pSql & "debito="
                    pSql = pSql & ",credito="
                    pSql = pSql & ",saldo_atual=(saldo_anterior+debito)-credito"
                    pSql = pSql & " where id=" & rst.Fields("id").Value
                    classMySQL.Executar(pSql, True, True, 0)


                Else
                    pSql = "insert into saldo_diario set "

                End If
            Else
                pSql = pSql & "insert into saldo_diario set "

            End If

        End If
    End Sub
    ''' <summary>
    ''' Drops trailing zero segments from a dotted account code and keeps zero segments in the
    ''' middle. Example: "1.1.02.00.000" loses "000" and "00" and becomes "1.1.02", while "1.0.3"
    ''' stays as it is. Segments are tested through Val, so a trailing non-numeric segment is
    ''' dropped too. An all-zero code gives an empty result.
    ''' </summary>
    Public Function RemoveZeroConta(ByVal conta As String) As String
        Dim arr() As String = Split(conta, ".")
        Dim nova_conta As String = ""

        For c = arr.Length - 1 To 0 Step -1
            If Val(arr(c)) = 0 Then
                ' Setting the slot to Nothing marks it for the join loop below. VB string
                ' comparison treats "" as equal to Nothing, so that loop also skips empty
                ' segments, as in "1..2".
                arr(c) = Nothing
            Else
                Exit For
            End If
        Next

        For c = 0 To arr.Length - 1
            If arr(c) <> Nothing Then
                nova_conta = nova_conta & arr(c) & "."
            End If
        Next

        If nova_conta.Length > 0 Then
            nova_conta = Left(nova_conta, nova_conta.Length - 1)
        End If

        'Evitar o erro, existe uma conta no plano contábil que o grau 4 não possui ponto separador
        If Len(nova_conta) = 4 Then
            ' A 4-character result then loses trailing zero digits one by one: "1100" becomes "11"
            ' and "1230" becomes "123".
            For c = nova_conta.Length To 1 Step -1
                If Val(Mid(nova_conta, c, 1)) = 0 Then
                    nova_conta = Left(nova_conta, nova_conta.Length - 1)
                Else
                    Exit For
                End If
            Next
        End If

        Return nova_conta
    End Function
    ''' <summary>
    ''' An account's level is the number of dot-separated segments left after RemoveZeroConta:
    ''' "1.1.02.00.000" gives 3. An empty or all-zero code still counts as 1, because splitting
    ''' empty text yields one element.
    ''' </summary>
    Public Function getGrauConta(ByVal conta_formatada As String)
        Dim ret = RemoveZeroConta(conta_formatada)
        Dim arr = Split(ret, ".")

        Return UBound(arr) + 1
    End Function
    ''' <summary>
    ''' Looks up the plan account id by exact formatted code. Only level-7 codes get the
    ''' intIdEmpresa filter, and only when ConsideraWhereEmpresa is True and blnPlanoUnico is False.
    ''' Returns 0 when nothing matches, when the id is null or when the query fails.
    ''' </summary>
    Public Function getIDConta(ByVal conta_formatada As String, Optional ByVal ConsideraWhereEmpresa As Boolean = True) As Double
        Dim retorno As Double = 0
        Dim grau As Integer = getGrauConta(conta_formatada)
        Dim pSql As String = "select id from ctb.plano_contas where conta='" & EscaparSql(conta_formatada) & "'"

        If grau = 7 Then
            pSql = pSql & IIf(ConsideraWhereEmpresa, IIf(blnPlanoUnico = False, " and id_empresa=" & intIdEmpresa, ""), "")
        End If

        Dim rst As New ADODB.Recordset
        If classMySQL.Consultar(pSql, rst, True, True) Then
            If rst.RecordCount > 0 Then
                If Not IsDBNull(rst.Fields("id").Value) Then
                    retorno = rst.Fields("id").Value()
                End If
            End If
        End If

        Return retorno
    End Function
    Public Sub CarregarUsuario(ByRef cmb As System.Windows.Forms.ComboBox)
        Dim pSql As String
        Dim rst As New ADODB.Recordset

        pSql = "select id, nome from selteza.usuarios"


        cmb.Items.Clear()
        cmb.Items.Add("XXX - Todos")

        If classMySQL.Consultar(pSql, rst, True, True) Then
            If rst.RecordCount > 0 Then
                Do While Not rst.EOF
                    cmb.Items.Add(Format(rst.Fields("id").Value, "000") & " - " & rst.Fields("nome").Value.ToString)
                    rst.MoveNext()
                Loop
            End If
        End If

    End Sub
    Public Sub SubstituirCampoChave(ByRef txt As System.Windows.Forms.TextBox, id_lancto As Double)
        Dim pSql As String = "select * from diario,diario_det where diario.id=diario_det.id_diario and diario.id=" & id_lancto
        Dim rst As New ADODB.Recordset
        Dim hist As String = txt.Text
        Dim data_atual As Date

        If classMySQL.Consultar(pSql, rst, True, True) Then
            If rst.RecordCount > 0 Then
                data_atual = rst.Fields("data").Value
                hist = Replace(hist, "[DATA_COMPLETA]", Format(data_atual, "dd/MM/yyyy"))
                hist = Replace(hist, "[DATA_MESANO]", Format(data_atual, "MM/yyyy"))
                hist = Replace(hist, "[DESC_CONTA]", rst.Fields("descricao_conta").Value.ToString)
                hist = Replace(hist, "[VALOR]", "R$ " & Format(rst.Fields("valor").Value, "Standard"))
                hist = Replace(hist, "[DATA_ANTERIOR]", Format(data_atual.AddMonths(-1), "dd/MM/yyyy"))
            End If
        End If

        txt.Text = hist

    End Sub
    ''' <summary>
    ''' Lists tipo_documento rows with ids from id1 to id2 inclusive, as three-digit id, dash and
    ''' description. Both bounds go through Val, so non-numeric text counts as 0. CarregarTipoLancto
    ''' and CarregarTipoPagamento below do the same for their own tables.
    ''' </summary>
    Public Sub CarregarTipoDocto(ByRef cmb As System.Windows.Forms.ComboBox, id1 As String, id2 As String)
        Dim pSql As String = "select * from tipo_documento where id between " & Val(id1) & " And " & Val(id2) & ""
        Dim rst As New ADODB.Recordset

        cmb.Items.Clear()


        If classMySQL.Consultar(pSql, rst, True, True) Then
            If rst.RecordCount > 0 Then
                Do While Not rst.EOF
                    cmb.Items.Add(Format(rst.Fields("id").Value, "000") & " - " & rst.Fields("descricao").Value.ToString)
                    cmb.ValueMember = rst.Fields("id").Value
                    rst.MoveNext()
                Loop
            End If
        End If
    End Sub
    Public Sub CarregarTipoLancto(ByRef cmb As System.Windows.Forms.ComboBox, id1 As String, id2 As String)
        Dim pSql As String = "select * from tipo_lancto where id between " & Val(id1) & " And " & Val(id2) & ""
        Dim rst As New ADODB.Recordset

        cmb.Items.Clear()


        If classMySQL.Consultar(pSql, rst, True, True) Then
            If rst.RecordCount > 0 Then
                Do While Not rst.EOF
                    cmb.Items.Add(Format(rst.Fields("id").Value, "000") & " - " & rst.Fields("descricao").Value.ToString)
                    cmb.ValueMember = rst.Fields("id").Value
                    rst.MoveNext()
                Loop
            End If
        End If
    End Sub
    Public Sub CarregarTipoPagamento(ByRef cmb As System.Windows.Forms.ComboBox, id1 As String, id2 As String)
        Dim pSql As String = "select * from tipo_pagamento where id between " & Val(id1) & " And " & Val(id2) & ""
        Dim rst As New ADODB.Recordset

        cmb.Items.Clear()


        If classMySQL.Consultar(pSql, rst, True, True) Then
            If rst.RecordCount > 0 Then
                Do While Not rst.EOF
                    cmb.Items.Add(Format(rst.Fields("id").Value, "000") & " - " & rst.Fields("descricao").Value.ToString)
                    cmb.ValueMember = rst.Fields("id").Value
                    rst.MoveNext()
                Loop
            End If
        End If
    End Sub
    ''' <summary>
    ''' Lists the agency numbers of the bank with this numero, ordered by agency description.
    ''' codAgencia is ByRef and ends up holding the last agency listed. When the bank has no
    ''' agencies, the user is told and codAgencia is left unchanged.
    ''' </summary>
    Public Sub CarregarAgencia(ByRef cmb As System.Windows.Forms.ComboBox, codBanco As Double, ByRef codAgencia As Double)
        Dim pSql As String = ""
        pSql = "Select Agencia.agencia, agencia.digito "
        pSql = pSql & "From Banco INNER Join Agencia On Banco.id = Agencia.id_banco "
        pSql = pSql & "Where Banco.numero = " & codBanco
        pSql = pSql & " Order by Agencia.descricao"

        Dim rst As New ADODB.Recordset

        cmb.Items.Clear()

        If classMySQL.Consultar(pSql, rst, True, True) Then
            If rst.RecordCount > 0 Then
                Do While Not rst.EOF
                    codAgencia = rst.Fields("agencia").Value
                    cmb.Items.Add(rst.Fields("agencia").Value.ToString)
                    cmb.ValueMember = rst.Fields("agencia").Value
                    rst.MoveNext()
                Loop
            Else
                MsgBox("Agência não cadastrada.", MsgBoxStyle.Exclamation, "Atenção")
            End If
        End If

    End Sub
    ''' <summary>
    ''' Lists only accounts matching bank, agency and account number exactly, so the list holds at
    ''' most the rows of one account. The user is told when none exists.
    ''' </summary>
    Public Sub CarregarConta(ByRef cmb As System.Windows.Forms.ComboBox, CodBanco As Double, CodAgencia As Double, NumeroConta As Double)
        Dim pSql As String = "select * from conta_corrente Where numero_banco = " & CodBanco & " and agencia = " & CodAgencia & " and conta_corrente = " & NumeroConta
        Dim rst As New ADODB.Recordset

        cmb.Items.Clear()


        If classMySQL.Consultar(pSql, rst, True, True) Then
            If rst.RecordCount > 0 Then
                Do While Not rst.EOF
                    cmb.Items.Add(rst.Fields("conta_corrente").Value())
                    cmb.ValueMember = rst.Fields("conta_corrente").Value
                    rst.MoveNext()
                Loop
            Else
                MsgBox("Conta não cadastrada.", MsgBoxStyle.Exclamation, "Atenção")
            End If
        End If
    End Sub
    ''' <summary>
    ''' Lists company names ordered by razao_social; an empty table brings up a message instead.
    ''' </summary>
    Public Sub CarregarEmpresas(ByRef cmb As System.Windows.Forms.ComboBox)
        Dim pSql As String = "select * from empresa order by razao_social "
        Dim rst As New ADODB.Recordset

        cmb.Items.Clear()


        If classMySQL.Consultar(pSql, rst, True, True) Then
            If rst.RecordCount > 0 Then
                Do While Not rst.EOF
                    cmb.Items.Add(rst.Fields("razao_social").Value.ToString)
                    cmb.ValueMember = rst.Fields("id_empresa").Value
                    rst.MoveNext()
                Loop
            Else
                MsgBox("Empresa não cadastrada.", MsgBoxStyle.Exclamation, "Atenção")
            End If
        End If
    End Sub
    ''' <summary>
    ''' Removes every dot from the code and trims the result: "1.1.02" gives "1102". Blank input
    ''' returns an empty result.
    ''' </summary>
    Public Function LimpaConta(Conta) As String

        Dim w, b As Integer
        Dim Cnt As String = ""

        If Trim(Conta) <> "" Then
            w = 1
            For b = 1 To Len(Conta)
                If Trim(Mid(Conta, b, 1)) <> "." Then
                    Cnt = Cnt & Mid(Conta, b, 1)
                End If
            Next
            LimpaConta = Trim(Cnt)
        Else
            LimpaConta = ""
        End If

    End Function
    Public Function FormatConta(Conta, Mascara) As String

        Dim w, b As Integer
        Dim Cnt As String = ""

        If Trim(Conta) <> "" And Trim(Mid(Conta, 5, 1)) <> "." Then
            w = 1
            For b = 1 To Len(Conta)
                If Trim(Mid(Mascara, w, 1)) = "." Then
                    Cnt = Cnt & "." & Mid(Conta, b, 1)
                    w = w + 2
                Else
                    If Asc(Trim(Mid(Conta, b, 1))) < 48 Or Asc(Trim(Mid(Conta, b, 1))) > 57 Then
                        FormatConta = ""

                        Exit Function
                    End If
                    Cnt = Cnt & Mid(Conta, b, 1)
                    w = w + 1
                End If
            Next
            FormatConta = Trim(Cnt)
        Else
            FormatConta = Conta

        End If

    End Function
    ''' <summary>
    ''' Writes a money amount in Portuguese words: the integer part through pegaInteiro followed by
    ''' Real or Reais, and the cents through pegaDecimal. Cents are the fraction times 100 converted
    ''' to Integer. Example: 25.50 gives 50 cents and the words Vinte e Cinco, Reais e, Cinquenta,
    ''' centavos; each piece carries its own trailing spaces. Exactly 1 gives "Um Real". Any
    ''' exception returns an empty result.
    ''' </summary>
    Public Function ValorPorExtenso(ByVal numero As Decimal) As String
        Try

            If numero = 0 Then
                Return "Zero Reais"
            End If

            Dim _Centavos As Integer
            Dim auxNumero As Decimal

            auxNumero = numero
            _Centavos = (auxNumero - Int(auxNumero)) * 100

            auxNumero = Int(auxNumero)

            If _Centavos > 0 Then

                If auxNumero = 1 Then
                    Return "Um Real e " & pegaDecimal(_Centavos) & " centavos"

                ElseIf auxNumero = 0 Then
                    Return pegaDecimal(_Centavos) & "centavos"

                Else
                    Return pegaInteiro(auxNumero) & " Reais e " & pegaDecimal(_Centavos) & " centavos"

                End If

            Else

                If auxNumero = 1 Then
                    Return "Um Real"
                Else
                    Return pegaInteiro(auxNumero) & " Reais"
                End If

            End If

        Catch ex As Exception
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Gives words for 1 to 99, each with a trailing space. Tens and units are joined by " e "
    ''' through a recursive call, so 47 gives "Quarenta e Sete ". 0 and values above 99 give an
    ''' empty result. The Byte parameter accepts only 0 to 255.
    ''' </summary>
    Public Function pegaDecimal(ByVal numero As Byte) As String
        Try

            Select Case numero

                Case 0
                    Return ""

                Case 1 To 19
                    Dim array_19() As String = {"Um", "Dois", "Três", "Quatro", "Cinco", "Seis", "Sete", "Oito", "Nove", "Dez", "Onze", "Doze", "Treze", "Quatorze", "Quinze", "Dezesseis", "Dezessete", "Dezoito", "Dezenove"}
                    Return array_19(numero - 1) & " "

                Case 20 To 99
                    Dim array_99() As String = {"Vinte", "Trinta", "Quarenta", "Cinquenta", "Sessenta", "Setenta", "Oitenta", "Noventa"}

                    If numero Mod 10 = 0 Then
                        Return array_99(numero \ 10 - 2) & " "
                    Else
                        Return array_99(numero \ 10 - 2) & " e " & pegaDecimal(numero Mod 10) & " "
                    End If

                Case Else
                    Return ""

            End Select


        Catch ex As Exception
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Works recursively: each range splits the number into a leading group, written by a recursive
    ''' call, and a remainder after the Mil, Milhão or Bilhão word. A remainder up to 100 is joined
    ''' with " e ", a larger one with ", ". Example: 2150 gives "Dois ", " Mil, ", then 150 as
    ''' "Cento e Cinquenta". Negative values get a leading minus sign. 0 gives an empty result, so
    ''' round thousands end at the group word.
    ''' </summary>
    Public Function pegaInteiro(ByVal numero As Decimal) As String
        Try
            numero = Int(numero)

            Select Case numero

                Case Is < 0
                    Return "-" & pegaInteiro(-numero)

                Case 0
                    Return ""

                Case 1 To 19
                    Dim array_19() As String = {"Um", "Dois", "Três", "Quatro", "Cinco", "Seis", "Sete", "Oito", "Nove", "Dez", "Onze", "Doze", "Treze", "Quatorze", "Quinze", "Dezesseis", "Dezessete", "Dezoito", "Dezenove"}
                    Return array_19(numero - 1) & " "

                Case 20 To 99

                    Dim array_99() As String = {"Vinte", "Trinta", "Quarenta", "Cinquenta", "Sessenta", "Setenta", "Oitenta", "Noventa"}
                    If numero Mod 10 = 0 Then
                        Return array_99(numero \ 10 - 2)
                    Else
                        Return (array_99(numero \ 10 - 2) & " e " & pegaInteiro(numero Mod 10))
                    End If

                Case 100
                    Return "Cem"

                Case 101 To 999

                    Dim array_999() As String = {"Cento", "Duzentos", "Trezentos", "Quatrocentos", "Quinhentos", "Seiscentos", "Setecentos", "Oitocentos", "Novecentos"}

                    If numero Mod 100 = 0 Then
                        Return (array_999(numero \ 100 - 1) & " ")
                    Else
                        Return (array_999(numero \ 100 - 1) & " e " & pegaInteiro(numero Mod 100))
                    End If

                ' For 1000 to 1999 no leading "Um" is written; the result starts with " Mil".
                Case 1000 To 1999
                    Select Case numero Mod 1000

                        Case 0
                            Return " Mil"
                        Case Is <= 100
                            Return " Mil e " & pegaInteiro(numero Mod 1000)
                        Case Else
                            Return " Mil, " & pegaInteiro(numero Mod 1000)
                    End Select

                Case 2000 To 999999
                    Select Case numero Mod 1000

                        Case 0
                            Return pegaInteiro(numero \ 1000) & " Mil"
                        Case Is <= 100
                            Return pegaInteiro(numero \ 1000) & " Mil e " & pegaInteiro(numero Mod 1000)
                        Case Else
                            Return pegaInteiro(numero \ 1000) & " Mil, " & pegaInteiro(numero Mod 1000)
                    End Select

                Case 1000000 To 1999999
                    Select Case numero Mod 1000000

                        Case 0
                            Return "Um Milhão"
                        Case Is <= 100
                            Return pegaInteiro(numero \ 1000000) & " Milhão e " & pegaInteiro(numero Mod 1000000)
                        Case Else
                            Return pegaInteiro(numero \ 1000000) & " Milhão, " & pegaInteiro(numero Mod 1000000)
                    End Select

                Case 2000000 To 999999999
                    Select Case numero Mod 1000000

                        Case 0
                            Return pegaInteiro(numero \ 1000000) & " Milhões"
                        Case Is <= 100
                            Return pegaInteiro(numero \ 1000000) & " Milhões e " & pegaInteiro(numero Mod 1000000)
                        Case Else
                            Return pegaInteiro(numero \ 1000000) & " Milhões, " & pegaInteiro(numero Mod 1000000)
                    End Select

                Case 1000000000 To 1999999999
                    Select Case numero Mod 1000000000

                        Case 0
                            Return "Um Bilhão"
                        Case Is <= 100
                            Return pegaInteiro(numero \ 1000000000) & " Bilhão e " & pegaInteiro(numero Mod 1000000000)
                        Case Else
                            Return pegaInteiro(numero \ 1000000000) & " Bilhão, " & pegaInteiro(numero Mod 1000000000)
                    End Select

                Case Else
                    Select Case numero Mod 1000000000

                        Case 0
                            Return pegaInteiro(numero \ 1000000000) & " Bilhões "
                        Case Is <= 100
                            Return pegaInteiro(numero \ 1000000000) & " Bilhões e " & pegaInteiro(numero Mod 1000000000)
                        Case Else
                            Return pegaInteiro(numero \ 1000000000) & " Bilhões, " & pegaInteiro(numero Mod 1000000000)
                    End Select
            End Select

        Catch ex As Exception
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Reads valor_parametro for NomeParametro and the current intIdEmpresa from param_sistemas in
    ''' the parametros schema. The result goes through RetornoDeParametro, which is left untouched
    ''' when no row is found. A missing parameter therefore returns the previous successful lookup's
    ''' value, or Nothing if none has succeeded yet.
    ''' </summary>
    Public Function pegaParametro(NomeParametro As String) As String
        Dim pSql As String = ""
        Dim aRst As New ADODB.Recordset

        pSql = "SELECT * FROM parametros.param_sistemas where cod_empresa = " & intIdEmpresa
        pSql = pSql & " And nome_parametro = '" & EscaparSql(NomeParametro) & "'"

        If classMySQL.Consultar(pSql, aRst, True, True) Then
            If aRst.RecordCount > 0 Then
                RetornoDeParametro = aRst.Fields("valor_parametro").Value
            End If
        End If

        Return RetornoDeParametro
    End Function
    Public Function Arredondar(ByVal Num As Double, Optional casas As Integer = 0) As Double
        'Arredondar na quantidade de casas decimais passadas no parametro casas. Se não for passado nada no parametro casas, entao será arredondado sem casas decimais.
        Try
            Arredondar = System.Convert.ToDouble(FormatNumber(Num, casas))
        Catch ex As Exception

        End Try
    End Function
    ''' <summary>
    ''' Uses the same block format and version rule as atualizaBancoDeDados, with these differences:
    ''' it reads db_update_view.txt and tracks sistema.versaoBancoDados.View. Lines are joined with
    ''' a single space, and the {arquivamento_eletronico}, {fatwin} and {medicao} placeholders are
    ''' filled from their integracao.bd settings when each statement runs. No wait form is shown,
    ''' and an error outside a statement run is reported in a message box.
    ''' </summary>
    Public Sub AtualizaBancoDeDados_View()
        Dim intarq As Integer
        intarq = FreeFile()
        Dim strArq As String = My.Application.Info.DirectoryPath & "\db_update_view.txt"
        Dim strRegistro As String = ""
        Dim pStatus As Boolean = False
        Dim pSql As String = ""
        Dim sVersaoBd As String = GetConfig("sistema.versaoBancoDados.View", "", "", "")
        Dim intAcu As Integer

        Try
            If sVersaoBd = "" Then
                sVersaoBd = "0"
                SetConfig("sistema.versaoBancoDados.View", "Número Inteiro", 0, 0, "Última atualização do banco de dados", 0, "", "")
            End If

            If Dir(strArq, vbNormal) <> "" Then
                FileOpen(intarq, strArq, OpenMode.Input)
                Do While Not EOF(intarq)
                    strRegistro = LineInput(intarq)

                    strRegistro = Trim(strRegistro)
                    If Len(strRegistro) > 0 Then
                        If Left(strRegistro, 9) = "--- BEG #" Then
                            ' Convert.ToInt32 accepts only digit text with an optional sign and
                            ' surrounding spaces. A malformed header therefore throws, and the
                            ' outer handler reports it, which ends the run.
                            intAcu = Convert.ToInt32(Mid(strRegistro, 11, 4))
                        ElseIf intAcu > sVersaoBd Then
                            If Left(strRegistro, 7) = "--- END" Then

                                If Trim(pSql) <> "" Then
                                    Try
                                        If pSql.Contains("{arquivamento_eletronico}") Then
                                            pSql = Replace(pSql, "{arquivamento_eletronico}", GetConfig("integracao.bd.arquivamento_eletronico", Nothing, "", ""))
                                        End If
                                        If pSql.Contains("{fatwin}") Then
                                            pSql = Replace(pSql, "{fatwin}", GetConfig("integracao.bd.fatwin", Nothing, "", ""))
                                        End If
                                        If pSql.Contains("{medicao}") Then
                                            pSql = Replace(pSql, "{medicao}", GetConfig("integracao.bd.medicao", Nothing, "", ""))
                                        End If
                                        classMySQL.Executar(pSql, True, True, 0)
                                    Catch ex As Exception
                                    End Try

                                    sVersaoBd = intAcu
                                    SetConfig("sistema.versaoBancoDados.View", "Número Inteiro", intAcu, "", "", 0, "", "")
                                End If
                                pStatus = False
                                pSql = ""

                            ElseIf strRegistro = "/" And Trim(pSql) <> "" Then
                                Try
                                    If pSql.Contains("{arquivamento_eletronico}") Then
                                        pSql = Replace(pSql, "{arquivamento_eletronico}", GetConfig("integracao.bd.arquivamento_eletronico", Nothing, "", ""))
                                    End If
                                    If pSql.Contains("{fatwin}") Then
                                        pSql = Replace(pSql, "{fatwin}", GetConfig("integracao.bd.fatwin", Nothing, "", ""))
                                    End If
                                    If pSql.Contains("{medicao}") Then
                                        pSql = Replace(pSql, "{medicao}", GetConfig("integracao.bd.medicao", Nothing, "", ""))
                                    End If
                                    classMySQL.Executar(pSql, True, True, 0)
                                Catch ex As Exception
                                End Try
                                pSql = ""
                            Else
                                pSql = pSql & strRegistro & " "
                            End If

                        End If

                    End If

                Loop

                FileClose(intarq)
            End If

        Catch ex As Exception
            MessageBox.Show("Ocorreu o Erro: " & Err.Description & " - Rotina: AtualizaBancoDeDados_View" & "", "Aviso de Erro", MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try

    End Sub

    ''' <summary>
    ''' Switches the shared connection: it disconnects, stores sServ as classPrincipal.mySqlDataBase
    ''' and reconnects with the stored host, port and credentials. Every later query in the program
    ''' then runs against sServ. If the connection fails, the user is told and the list is left as
    ''' it was. SHOW TABLES returns one column named Tables_in_ plus the database name, which is how
    ''' each item is read.
    ''' </summary>
    Public Sub CarregarTabelas(ByRef cmb As System.Windows.Forms.ComboBox, sServ As String)
        Dim pSql As String
        Dim rst As New ADODB.Recordset


        Try
            classMySQL.Desconectar()

            classPrincipal.mySqlDataBase = sServ

            If classMySQL.Conectar(classPrincipal.mySqlHostName, classPrincipal.mySqlPort, classPrincipal.mySqlDataBase, classPrincipal.mySqlUserName, classPrincipal.mySqlPassWord) = False Then
                MsgBox("Não foi possível conectar ao banco de dados MySQL selecionado." & vbCrLf & vbCrLf & "Por favor, verifique se as informações a seguir estão corretas.", vbInformation)
                Exit Sub
            End If

            pSql = "SHOW TABLES"

            cmb.Items.Clear()

            If classMySQL.Consultar(pSql, rst, True, True) Then
                If rst.RecordCount > 0 Then
                    Do While Not rst.EOF
                        cmb.Items.Add(rst.Fields("tables_in_" & sServ).Value)
                        rst.MoveNext()
                    Loop
                End If
            End If
        Catch ex As Exception
            MessageBox.Show("Ocorreu o Erro: " & Err.Description & " - Rotina: CarregarTabelas" & "", "Aviso de Erro", MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try
    End Sub
    ''' <summary>
    ''' SHOW DATABASES returns one column named Database, and each database name on the server
    ''' becomes one item.
    ''' </summary>
    Public Sub CarregarServidor(ByRef cmb As System.Windows.Forms.ComboBox)
        Dim pSql As String
        Dim rst As New ADODB.Recordset

        Try

            pSql = "SHOW DATABASES"

            cmb.Items.Clear()

            If classMySQL.Consultar(pSql, rst, True, True) Then
                If rst.RecordCount > 0 Then
                    Do While Not rst.EOF
                        cmb.Items.Add(rst.Fields("DATABASE").Value)
                        rst.MoveNext()
                    Loop
                End If
            End If
        Catch ex As Exception
            MessageBox.Show("Ocorreu o Erro: " & Err.Description & " - Rotina: CarregarTabelas" & "", "Aviso de Erro", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Unless stipo is "PARA", replaces the list with one item per column of every table named
    ''' tabela, in any schema, since the query has no schema filter. Each item's text is its 1-based
    ''' position, and its first subitem is the column name. With "PARA" the list is left untouched.
    ''' </summary>
    Public Sub CarregaCamposTabela(ByRef list As System.Windows.Forms.ListView, tabela As String, stipo As String)
        Dim li As New System.Windows.Forms.ListViewItem
        Dim pSql As String
        Dim rst As New ADODB.Recordset

        Try

            pSql = "SELECT COLUMN_NAME FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = '" & EscaparSql(tabela) & "'"


            If stipo <> "PARA" Then
                list.Items.Clear()
                If classMySQL.Consultar(pSql, rst, True, True) Then
                    If rst.RecordCount > 0 Then
                        For x = 1 To rst.RecordCount
                            li = list.Items.Add(x.ToString)
                            li.SubItems.Add(rst.Fields("COLUMN_NAME").Value)
                            rst.MoveNext()
                        Next
                    End If
                End If

            Else
            End If

        Catch ex As Exception
            MessageBox.Show("Ocorreu o Erro: " & Err.Description & " - Rotina: CarregarTabelas" & "", "Aviso de Erro", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Prepares a value for use inside a single-quoted SQL literal: backslashes are doubled first,
    ''' then single quotes, so d'agua becomes d''agua. Nothing and database null both become empty
    ''' text. Values concatenated without quotes, such as ids and numbers, are not passed through
    ''' it.
    ''' </summary>
    Private Function EscaparSql(valor As Object) As String
        If valor Is Nothing OrElse IsDBNull(valor) Then Return ""
        Return Replace(Replace(valor.ToString, "\", "\\"), "'", "''")
    End Function

    ''' <summary>
    ''' The IdLancamento in tabela (pagar or receber, with the given Simples flag) before (&lt;) or after
    ''' (&gt;) the code shown, or the last one when none is shown. 0 when there is none, after telling the user.
    ''' </summary>
    Public Function LancamentoVizinho(tabela As String, simples As String, codigo As String, sentido As String) As Double
        ' Empty codigo becomes 0, which selects the highest IdLancamento whatever sentido is;
        ' non-numeric text makes CDbl throw. tabela is concatenated into the statement, while
        ' Simples and the code are bound as parameters in that order.
        Dim codLanc As Double = If(codigo.Length > 0, CDbl(codigo), 0)
        Dim rs As New Recordset
        Dim sql As String
        If codLanc = 0 Then
            sql = "select IdLancamento from " & tabela & " where Simples = ? and IdLancamento > ? order by IdLancamento desc limit 1"
        ElseIf sentido = "<" Then
            sql = "select IdLancamento from " & tabela & " where Simples = ? and IdLancamento < ? order by IdLancamento desc limit 1"
        Else
            sql = "select IdLancamento from " & tabela & " where Simples = ? and IdLancamento > ? order by IdLancamento limit 1"
        End If
        If classMySQL.ConsultarParametros(sql, rs, simples, codLanc) Then
            If rs.RecordCount > 0 Then Return CDbl(rs.Fields("IdLancamento").Value)
            ' When no row is found, the message depends only on sentido, including the empty-code
            ' case.
            If sentido = "<" Then
                MsgBox("Nenhum registro anterior.", MsgBoxStyle.Information, "Primeiro registro")
            Else
                MsgBox("Nenhum registro posterior.", MsgBoxStyle.Information, "Último registro")
            End If
        End If
        Return 0
    End Function
End Module
End Namespace
