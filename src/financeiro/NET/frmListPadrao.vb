Imports System.IO
Imports CrystalDecisions.CrystalReports.Engine
Imports Modulos
Imports Modulos.classPrincipal

Namespace Financeiro.NET
''' <summary>
''' What the report screens of the Relatórios menu share, in the way frmListOrcamentosSintetico
''' prints: the period, one optional code filter (TipoFiltro names the register it looks up:
''' fornecedor, conta_corrente, centro_custo, contrato, conta, lancamento or pagamento), Entrada or
''' Saída where a screen shows them, and Imprimir: the screen's query (Consulta) is run, its rows
''' go with the header (GetCabecalhoRelatorio) and the parameters to the ReportDocument loaded from
''' Rel\Relatorio.rpt, shown in frmRelatorio. The sums of ColunasTotal go as pTotal parameters.
''' </summary>
Public Class frmListPadrao
    Protected Relatorio As String = ""
    Protected TipoFiltro As String = ""
    Protected ColunasTotal() As String = {}
    ''' <summary>Further parameters a screen's Consulta or Preparar hands to the report.</summary>
    Protected Parametros As New Dictionary(Of String, Object)
    ''' <summary>The register row chosen in the filter: its id and its code (id_string, conta, contrato …).</summary>
    Protected idFiltro As Double = 0
    Protected codigoFiltro As String = ""

    ''' <summary>The query of the report; the values of its ? marks go into valores, in order.</summary>
    Protected Overridable Function Consulta(valores As List(Of Object)) As String
        Return ""
    End Function

    ''' <summary>Lets a screen work on the rows before they go to the report (running balances).</summary>
    Protected Overridable Sub Preparar(tabela As DataTable)
    End Sub

    ''' <summary>True when the filter is checked and a register row was found.</summary>
    Protected Function Filtrado() As Boolean
        Return chkFiltro.Checked AndAlso txtDescFiltro.Text <> ""
    End Function

    ''' <summary>" BETWEEN ? AND ? " with the period's first and last day.</summary>
    Protected Function Entre(valores As List(Of Object)) As String
        valores.Add(dtpInicial.Value.Date)
        valores.Add(dtpFinal.Value.Date)
        Return " BETWEEN ? AND ? "
    End Function

    Protected Function TabelaFornecedor() As String
        Return "`" & strBD_Fornecedor & "`.`fornecedor`"
    End Function

    ''' <summary>
    ''' The payables (or receivables) split by cost centre: each open instalment due in the period, or
    ''' each settlement (baixa) made in it, shared among the lançamento's cost centres in the proportion
    ''' of their values (pagarcentrocusto / recebercentrocusto, as the lançamento screens write them).
    ''' </summary>
    Protected Function ConsultaCentroCusto(valores As List(Of Object), receber As Boolean, baixas As Boolean) As String
        Dim lancamento As String = If(receber, "Receber", "Pagar")
        Dim rateio As String = If(receber, "recebercentrocusto", "pagarcentrocusto")
        Dim parcela As String = If(baixas, If(receber, "Recebimentosbaixa", "Vencimentosbaixa"), If(receber, "Recebimentos", "Vencimentos"))
        Dim data As String = If(baixas, "DataBaixa", "DataVencimento")
        Dim valor As String = If(baixas, "ValorBaixa", "ValorPagar")
        Dim sql As String = "SELECT cc.Codigo AS CentroCusto, cc.Descricao AS DescricaoCC, " & lancamento & ".IdLancamento, parcela." & data & " AS Data, " &
                            lancamento & ".NumeroDocumento, fornec.nome AS Nome, " & lancamento & ".Descricao, ROUND(parcela." & valor & " * cc.ValorCentroCusto / rateio.Total, 2) AS Valor " &
                            "FROM " & lancamento & " INNER JOIN " & parcela & " parcela ON parcela.IdLancamentos = " & lancamento & ".IdLancamento " &
                            "INNER JOIN " & rateio & " cc ON cc.IdLancamento = " & lancamento & ".IdLancamento " &
                            "INNER JOIN (SELECT IdLancamento, SUM(ValorCentroCusto) AS Total FROM " & rateio & " GROUP BY IdLancamento) rateio ON rateio.IdLancamento = " & lancamento & ".IdLancamento " &
                            "LEFT JOIN " & TabelaFornecedor() & " fornec ON " & lancamento & ".Fornecedor = fornec.id " &
                            "WHERE rateio.Total <> 0 AND parcela." & data & Entre(valores)
        If Not baixas Then sql &= "AND parcela.Pago = 'N' AND parcela.Finalizado = 'N' "
        If Filtrado() Then
            sql &= "AND cc.IdCentroCusto = ? "
            valores.Add(idFiltro)
        End If
        Return sql & "ORDER BY cc.Codigo, Data, " & lancamento & ".IdLancamento"
    End Function

    ''' <summary>
    ''' The tax withheld on the lançamentos of the period: the cost line of that tax (INSS, ISS, IRRF)
    ''' that the lançamento screen writes in pagarvalor; per lançamento, or summed per supplier.
    ''' </summary>
    Protected Function ConsultaTributo(valores As List(Of Object), tributo As String, porFornecedor As Boolean) As String
        Dim sql As String
        If porFornecedor Then
            sql = "SELECT Pagar.Fornecedor, fornec.nome AS NomeFornecedor, fornec.cnpj AS CNPJ, COUNT(*) AS Lancamentos, SUM(Pagar.ValorDocumento) AS ValorDocumento, SUM(Pagarvalor.Valor) AS ValorRetido "
        Else
            sql = "SELECT Pagar.IdLancamento, Pagar.DataLancamento, Pagar.NumeroDocumento, Pagar.Fornecedor, fornec.nome AS NomeFornecedor, fornec.cnpj AS CNPJ, Pagar.Descricao, " &
                  "Pagar.ValorDocumento, Pagarvalor.Valor AS ValorRetido "
        End If
        sql &= "FROM Pagarvalor INNER JOIN Pagar ON Pagar.IdLancamento = Pagarvalor.IdLancamento LEFT JOIN " & TabelaFornecedor() & " fornec ON Pagar.Fornecedor = fornec.id " &
               "WHERE Pagarvalor.Custo = ? AND Pagar.DataLancamento"
        valores.Add(tributo)
        sql &= Entre(valores)
        If Filtrado() Then
            sql &= "AND Pagar.Fornecedor = ? "
            valores.Add(idFiltro)
        End If
        If porFornecedor Then Return sql & "GROUP BY Pagar.Fornecedor, fornec.nome, fornec.cnpj ORDER BY fornec.nome"
        Return sql & "ORDER BY Pagar.DataLancamento, Pagar.IdLancamento"
    End Function

    Private Sub frmListPadrao_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        dtpInicial.Value = New Date(Today.Year, Today.Month, 1)
        dtpFinal.Value = dtpInicial.Value.AddMonths(1).AddDays(-1)
        chkFiltro.Visible = TipoFiltro <> ""
        grbFiltro.Visible = TipoFiltro <> ""
    End Sub

    Private Sub btFechar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btFechar.Click
        Me.Close()
    End Sub

    Private Sub btImprimir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btImprimir.Click
        ImprimirRelatorio()
    End Sub

    Private Sub ImprimirRelatorio()
        If chkFiltro.Checked AndAlso txtDescFiltro.Text = "" Then
            MsgBox(chkFiltro.Text & ": informe o código ou desmarque o filtro.", MsgBoxStyle.Exclamation, "Atenção")
            Exit Sub
        End If

        Dim fAguarde As New frmAguarde("Aguarde! Imprimindo...")
        fAguarde.Show(Me)
        Try
            Dim valores As New List(Of Object)
            Dim rs As New ADODB.Recordset
            Parametros.Clear()
            If Not classMySQL.ConsultarParametros(Consulta(valores), rs, valores.ToArray()) Then
                MsgBox("Não foi possível consultar os registros.", MsgBoxStyle.Critical, "Erro")
                Exit Sub
            End If
            Dim tabela As DataTable = ParaTabela(rs)
            rs.Close()
            If tabela.Rows.Count = 0 Then
                MsgBox("Sem registros para imprimir.", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "Atenção")
                Exit Sub
            End If
            Preparar(tabela)

            Dim arquivo As String = My.Application.Info.DirectoryPath & "\Rel\" & Relatorio & ".rpt"
            If Not File.Exists(arquivo) Then
                MsgBox("O arquivo `" & Relatorio & ".rpt" & "` não foi encontrado!", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly)
                Exit Sub
            End If

            Dim subtitulo As String = "Período de: " & Format(dtpInicial.Value, "dd/MM/yyyy") & " à " & Format(dtpFinal.Value, "dd/MM/yyyy")
            If Filtrado() Then subtitulo &= " - " & chkFiltro.Text & ": " & txtCodFiltro.Text & " " & txtDescFiltro.Text
            If RbtEntrada.Visible Then subtitulo &= IIf(RbtEntrada.Checked, " - Entrada", " - Saída")

            Dim rptDocument As New ReportDocument
            rptDocument.Load(arquivo)
            rptDocument.SetDataSource(tabela)
            rptDocument.Subreports("cab_retrato.rpt").SetDataSource(GetCabecalhoRelatorio(Me.Text, subtitulo, Me.Text))
            rptDocument.SetParameterValue("pZebrado", 0)
            rptDocument.SetParameterValue("pImprimirRodape", 1)
            rptDocument.SetParameterValue("pPaginaFolha", "Página")
            rptDocument.SetParameterValue("pPagina", 0)
            For Each coluna As String In ColunasTotal
                Dim total As Decimal = 0
                For Each linha As DataRow In tabela.Rows
                    If Not IsDBNull(linha(coluna)) Then total += CDec(linha(coluna))
                Next
                rptDocument.SetParameterValue("pTotal" & coluna, total)
            Next
            For Each parametro As KeyValuePair(Of String, Object) In Parametros
                rptDocument.SetParameterValue(parametro.Key, parametro.Value)
            Next

            Dim fRel As New frmRelatorio
            fRel.cryRpt = rptDocument
            fRel.Show(Me)
        Finally
            fAguarde.Close()
        End Try
    End Sub

    ''' <summary>The recordset's rows as a table; each column takes the type of its first value.</summary>
    Private Shared Function ParaTabela(rs As ADODB.Recordset) As DataTable
        Dim tabela As New DataTable(Nothing)
        Dim linhas As New List(Of Object())
        Do While Not rs.EOF
            Dim valores(rs.Fields.Count - 1) As Object
            For i As Integer = 0 To rs.Fields.Count - 1
                valores(i) = If(rs.Fields(i).Value, DBNull.Value)
            Next
            linhas.Add(valores)
            rs.MoveNext()
        Loop
        For i As Integer = 0 To rs.Fields.Count - 1
            Dim tipo As Type = GetType(String)
            For Each l As Object() In linhas
                If Not IsDBNull(l(i)) Then tipo = l(i).GetType() : Exit For
            Next
            tabela.Columns.Add(rs.Fields(i).Name, tipo)
        Next
        For Each l As Object() In linhas
            tabela.Rows.Add(l)
        Next
        Return tabela
    End Function

    Private Sub chkFiltro_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkFiltro.CheckStateChanged
        grbFiltro.Enabled = chkFiltro.Checked
        If chkFiltro.Checked Then
            txtCodFiltro.Focus()
        Else
            LimparFiltro()
        End If
    End Sub

    Private Sub LimparFiltro()
        txtCodFiltro.Text = ""
        txtDescFiltro.Text = ""
        idFiltro = 0
        codigoFiltro = ""
    End Sub

    Private Sub txtCodFiltro_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCodFiltro.KeyDown
        If e.KeyCode = Keys.Enter And txtCodFiltro.Text.Length > 0 Then
            LocalizarFiltro(Val(txtCodFiltro.Text))
        ElseIf e.KeyCode = Keys.F3 Then
            PesquisarFiltro()
        End If
    End Sub

    Private Sub btPesqFiltro_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btPesqFiltro.Click
        PesquisarFiltro()
    End Sub

    Private Sub btLimparFiltro_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btLimparFiltro.Click
        LimparFiltro()
        txtCodFiltro.Focus()
    End Sub

    ''' <summary>Opens the search of the filter's register; it calls LocalizarFiltro back with the chosen id.</summary>
    Private Sub PesquisarFiltro()
        Select Case TipoFiltro
            Case "fornecedor" : PesquisarFornecedor(Me, "LocalizarFiltro")
            Case "conta_corrente" : PesquisarContaCorrente(Me, "LocalizarFiltro", "ativo=1")
            Case "centro_custo" : PesquisarCentroCusto(Me, "LocalizarFiltro", "ativo=1")
            Case "contrato" : PesquisarContrato(Me, "LocalizarFiltro")
            Case "conta" : PesquisarConta(Me, "LocalizarFiltro")
            Case "lancamento" : PesquisarLanctoPagar(Me, "LocalizarFiltro")
            Case "pagamento" : PesquisarPagto(Me, "LocalizarFiltro")
        End Select
    End Sub

    ''' <summary>
    ''' Shows the register row of the filter with this id (an account by its id_pc_antigo, as its
    ''' search lists it); both boxes are left empty when there is none.
    ''' </summary>
    Public Sub LocalizarFiltro(ByVal id As Double)
        Dim sql As String = ""
        Select Case TipoFiltro
            Case "fornecedor" : sql = "SELECT id AS codigo, nome AS descricao FROM " & TabelaFornecedor() & " WHERE id = ?"
            Case "conta_corrente" : sql = "SELECT id AS codigo, CONCAT(descricao_banco, ' Ag. ', agencia, ' C/C ', conta_corrente, '-', digito) AS descricao FROM conta_corrente WHERE id = ?"
            Case "centro_custo" : sql = "SELECT id_string AS codigo, descricao FROM centro_custo WHERE id = ?"
            Case "contrato" : sql = "SELECT contrato AS codigo, Contratada AS descricao FROM contrato WHERE id = ?"
            Case "conta" : sql = "SELECT conta_impressao AS codigo, descricao FROM `" & strBD_PlanoContas & "`.`plano_contas` WHERE id_pc_antigo = ?"
            Case "lancamento" : sql = "SELECT IdLancamento AS codigo, Descricao AS descricao FROM pagar WHERE IdLancamento = ?"
            Case "pagamento" : sql = "SELECT IdOutro AS codigo, CONCAT(Documento, ' ', ValorTotal) AS descricao FROM outros WHERE IdOutro = ?"
        End Select
        LimparFiltro()
        Dim rs As New ADODB.Recordset
        If sql <> "" AndAlso classMySQL.ConsultarParametros(sql, rs, id) Then
            If rs.RecordCount > 0 Then
                idFiltro = id
                codigoFiltro = rs.Fields("codigo").Value.ToString
                txtCodFiltro.Text = id.ToString
                txtDescFiltro.Text = rs.Fields("descricao").Value.ToString
            End If
            rs.Close()
        End If
    End Sub

End Class
End Namespace
