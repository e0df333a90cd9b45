' Opens lookup windows for the finance screens. Each Pesquisar sub creates a new
' frmPesquisaSimples and fills its numbered properties: a title, the calling form, a method name,
' a table expression, a criterion, an ordering, three column arrays, a result flag and a group-by
' text. It then shows the window owned by the calling form. The arrays above come in one set per
' entity: a p6 matrix pairing header text with a one-letter code (D, E or C), a p7 list of SQL
' select expressions and a p8 list of filter expressions. Tables, criteria and value lists are
' built by plain string concatenation, and joins are written as comma-separated tables whose link
' conditions sit in the criterion.
Imports Modulos.classPrincipal

Namespace Financeiro.NET
Module modPesquisa
    'Fornecedor
    Public p6_fornecedor_colunas(,) As String = {{"Código", "D"}, {"Nome/Razão Social", "E"}, {"CNPJ/CPF", "E"}, {"IE/RG", "E"}, {"Telefone", "E"}, {"Obs", "E"}, {"Ativo", "C"}, {"Contábil", "C"}}
    ''' <summary>
    ''' Select list for the supplier lookup, one expression per header in p6_fornecedor_colunas and
    ''' in the same order. LPAD pads the id to six characters with zeros, so 42 shows as 000042, and
    ''' MySQL's LPAD also shortens longer input to six characters. CONVERT ... USING utf8 turns the
    ''' padded value into a utf8 string, and AS `id` keeps the result column named id.
    ''' </summary>
    Public p7_fornecedor_colunasLista() As String = {"CONVERT(LPAD(`id`, 6, '0') USING utf8) AS `id`", "`nome`", "cnpj", "ie", "telefone", "obs", "`ativo`", "`Conta_ctb`"}
    ''' <summary>
    ''' Filter expressions repeat the first six select expressions without their AS alias, because
    ''' an alias clause is only valid in a select list. Ativo and Conta_ctb are displayed but are
    ''' not in this list.
    ''' </summary>
    Public p8_fornecedor_colunasFiltro() As String = {"CONVERT(LPAD(`id`, 6, '0') USING utf8)", "`nome`", "cnpj", "ie", "telefone", "obs"}

    'Contato
    Public p6_fornecedor_contato_colunas(,) As String = {{"Código", "D"}, {"Nome", "E"}, {"Telefone", "E"}, {"Email", "E"}}
    ''' <summary>
    ''' Four select expressions, matched in order to the four contact headers; the id is zero-padded
    ''' to six digits as in the supplier list.
    ''' </summary>
    Public p7_fornecedor_contato_colunasLista() As String = {"CONVERT(LPAD(`id`, 6, '0') USING utf8) AS `id`", "`nome`", "telefone", "`email`"}
    ''' <summary>
    ''' Carries the same four columns as the select list without the alias, so each displayed
    ''' contact column is also a filter expression.
    ''' </summary>
    Public p8_fornecedor_contato_colunasFiltro() As String = {"CONVERT(LPAD(`id`, 6, '0') USING utf8)", "`nome`", "telefone", "email"}

    'Plano Contas
    Public p6_planocontas_colunas(,) As String = {{"Código", "D"}, {"Conta", "E"}, {"Descrição", "E"}, {"Grau", "D"}, {"Tipo", "E"}, {"Reg", "E"}, {"Soc", "E"}, {"Fis", "E"}}
    ''' <summary>
    ''' The first column is id_pc_antigo rather than id. The three flags become S or N through
    ''' IF(flag=1,...): 1 gives S, while 0, any other value or NULL gives N, because a NULL
    ''' comparison is not true.
    ''' </summary>
    Public p7_planocontas_colunasLista() As String = {"`id_pc_antigo`", "`conta`", "`descricao`", "`grau`", "`tipo`", "IF(regulatoria=1,'S','N')", "IF(societaria=1,'S','N')", "IF(fiscal=1,'S','N')"}
    ''' <summary>
    ''' Only code, account, description and type are listed for filtering; grau and the three S/N
    ''' flags are display-only here.
    ''' </summary>
    Public p8_planocontas_colunasFiltro() As String = {"`id_pc_antigo`", "`conta`", "`descricao`", "`tipo`"}

    'lote
    Public p6_lote_colunas(,) As String = {{"Código", "D"}, {"Código Lote", "E"}, {"Descrição", "E"}, {"Status", "C"}, {"Tipo", "C"}}
    ''' <summary>
    ''' Batch ids are padded to five digits, so 7 becomes 00007. Status and tipo appear both in the
    ''' display and in the filter list.
    ''' </summary>
    Public p7_lote_colunasLista() As String = {"CONVERT(LPAD(`id`, 5, '0') USING utf8) AS `id`", "`id_string`", "`descricao`", "`status`", "`tipo`"}
    Public p8_lote_colunasFiltro() As String = {"CONVERT(LPAD(`id`, 5, '0') USING utf8)", "`id_string`", "`descricao`", "`status`", "`tipo`"}

    'Agencia
    Public p6_agencia_colunas(,) As String = {{"Código", "D"}, {"Cód Banco", "E"}, {"Nr. Banco", "E"}, {"Descrição Banco", "E"}, {"Agencia", "E"}, {"Dígito", "E"}, {"Descrição", "E"}, {"Ativo", "C"}}
    ''' <summary>
    ''' The headers Cód Banco, Nr. Banco and Descrição Banco map to id_banco, numero_banco and
    ''' descricao_banco, in that order, after the padded agency id.
    ''' </summary>
    Public p7_agencia_colunasLista() As String = {"CONVERT(LPAD(`id`, 5, '0') USING utf8) AS `id`", "`id_banco`", "`numero_banco`", "`descricao_banco`", "`agencia`", "`digito`", "`descricao`", "`ativo`"}
    ''' <summary>
    ''' Every agency column except ativo is listed for filtering.
    ''' </summary>
    Public p8_agencia_colunasFiltro() As String = {"CONVERT(LPAD(`id`, 5, '0') USING utf8)", "`id_banco`", "`numero_banco`", "`descricao_banco`", "`agencia`", "`digito`", "`descricao`"}

    'historico_padrao
    Public p6_hp_colunas(,) As String = {{"Código", "D"}, {"Descrição", "E"}, {"Ativo", "C"}}
    ''' <summary>
    ''' The standard-history lookup shows a five-digit padded id, the description and the active
    ''' flag.
    ''' </summary>
    Public p7_hp_colunasLista() As String = {"CONVERT(LPAD(`id`, 5, '0') USING utf8) AS `id`", "`descricao`", "`ativo`"}
    ''' <summary>
    ''' Only the padded id and the description are filter expressions; the trailing comment labels
    ''' the banco arrays that follow.
    ''' </summary>
    Public p8_hp_colunasFiltro() As String = {"CONVERT(LPAD(`id`, 5, '0') USING utf8)", "`descricao`"} 'Banco
    ''' <summary>
    ''' Bank headers cover the padded code, the bank number, its description and the active flag;
    ''' the select list below matches them one to one.
    ''' </summary>
    Public p6_banco_colunas(,) As String = {{"Código", "D"}, {"Número", "E"}, {"Descrição", "E"}, {"Ativo", "C"}}
    Public p7_banco_colunasLista() As String = {"CONVERT(LPAD(`id`, 5, '0') USING utf8) AS `id`", "`numero`", "`descricao`", "`ativo`"}
    ''' <summary>
    ''' Filtering covers the code, number and description, but not ativo.
    ''' </summary>
    Public p8_banco_colunasFiltro() As String = {"CONVERT(LPAD(`id`, 5, '0') USING utf8)", "`numero`", "`descricao`"}


    'Conta Corrente
    Public p6_contacorrente_colunas(,) As String = {{"Código", "D"}, {"Banco", "E"}, {"Agência", "E"}, {"Ag Dígito", "E"}, {"Conta", "E"}, {"Dígito", "E"}, {"Conta Contábil", "E"}, {"Descrição Conta Contábil", "E"}, {"Ativo", "C"}}
    ''' <summary>
    ''' Nine select expressions for nine headers. agencia and agencia_digito fill Agência and Ag
    ''' Dígito, and conta_corrente and digito fill Conta and Dígito.
    ''' </summary>
    Public p7_contacorrente_colunasLista() As String = {"CONVERT(LPAD(`id`, 5, '0') USING utf8) AS `id`", "`descricao_banco`", "agencia", "agencia_digito", "conta_corrente", "digito", "`conta_contabil`", "`descricao_conta_contabil`", "`ativo`"}
    ''' <summary>
    ''' Filtering is limited to the padded code, the bank description, the agency and the account
    ''' number.
    ''' </summary>
    Public p8_contacorrente_colunasFiltro() As String = {"CONVERT(LPAD(`id`, 5, '0') USING utf8)", "`descricao_banco`", "agencia", "conta_corrente"}

    'Lancamento a pagar
    Public p6_lancamento_pagar_colunas(,) As String = {{"Código", "D"}, {"Nº Documento", "E"}, {"Data", "C"}, {"Valor", "D"}, {"Histórico", "E"}}
    ''' <summary>
    ''' Payable entries key on idLancamento, padded to five digits and aliased as id. The five
    ''' expressions follow the header order Código, Nº Documento, Data, Valor, Histórico.
    ''' </summary>
    Public p7_lancamento_pagar_colunasLista() As String = {"CONVERT(LPAD(`idLancamento`, 5, '0') USING utf8) AS `id`", "`numerodocumento`", "`DataLancamento`", "`valordocumento`", "`descricao`"}
    ''' <summary>
    ''' Each displayed column, date and amount included, is also a filter expression.
    ''' </summary>
    Public p8_lancamento_pagar_colunasFiltro() As String = {"CONVERT(LPAD(`idLancamento`, 5, '0') USING utf8)", "`numerodocumento`", "`DataLancamento`", "`valordocumento`", "`descricao`"}

    'Vencimentos a pagar
    Public p6_Vencimento_pagar_colunas(,) As String = {{"IdVenc", "D"}, {"IdLanc", "D"}, {"Vencimento", "C"}, {"Valor", "D"}, {"Documento", "E"}, {"Descrição", "E"}}
    ''' <summary>
    ''' idVencimentos is padded to seven digits. The entry id is padded to seven as well but is
    ''' neither converted nor aliased, and valorPagar fills the Valor header.
    ''' </summary>
    Public p7_Vencimento_pagar_colunasLista() As String = {"CONVERT(LPAD(`idVencimentos`, 7, '0') USING utf8) AS `id`", "LPAD(`idlancamentos`, 7, '0')", "`DataVencimento`", "`valorPagar`", "`documento`", "`descricao`"}
    ''' <summary>
    ''' Same six expressions as the select list without the alias; the space in "7 , " is only
    ''' whitespace inside the SQL text.
    ''' </summary>
    Public p8_Vencimento_pagar_colunasFiltro() As String = {"CONVERT(LPAD(`idVencimentos`, 7, '0') USING utf8)", "LPAD(`idlancamentos`, 7 , '0')", "`DataVencimento`", "`valorPagar`", "`documento`", "`descricao`"}


    'Pagamento 
    Public p6_Pagamento_colunas(,) As String = {{"IdPagto", "D"}, {"IdLanc", "D"}, {"Data Pagto", "C"}, {"Valor", "D"}, {"Documento", "E"}, {"Descrição", "E"}}
    ''' <summary>
    ''' Payments key on idOutro, padded to seven digits, while the linked entry id is padded to
    ''' five. DataBaixa and valorbaixa fill the date and value headers.
    ''' </summary>
    Public p7_Pagamento_colunasLista() As String = {"CONVERT(LPAD(`idOutro`, 7, '0') USING utf8) AS `id`", "LPAD(`idlancamentos`, 5, '0')", "`DataBaixa`", "`valorbaixa`", "`documento`", "`descricao`"}
    ''' <summary>
    ''' Adds NumCheque as a seventh filter expression, which is not among the six displayed columns.
    ''' </summary>
    Public p8_Pagamento_colunasFiltro() As String = {"CONVERT(LPAD(`idOutro`, 7, '0') USING utf8)", "LPAD(`idlancamentos`, 5 , '0')", "`DataBaixa`", "`valorbaixa`", "`documento`", "`descricao`", "`NumCheque`"}

    'Vencimento Receber
    Public p6_Vencimento_receber_colunas(,) As String = {{"IdVenc", "D"}, {"IdLanc", "D"}, {"Vencimento", "C"}, {"Valor", "D"}, {"Documento", "E"}, {"Descrição", "E"}}
    ''' <summary>
    ''' Receivable due dates reuse the payable column names, valorPagar included, but both ids are
    ''' padded to five digits rather than seven.
    ''' </summary>
    Public p7_Vencimento_receber_colunasLista() As String = {"CONVERT(LPAD(`idVencimentos`, 5, '0') USING utf8) AS `id`", "LPAD(`idlancamentos`, 5, '0')", "`DataVencimento`", "`valorPagar`", "`documento`", "`descricao`"}
    Public p8_Vencimento_receber_colunasFiltro() As String = {"CONVERT(LPAD(`idVencimentos`, 5, '0') USING utf8)", "LPAD(`idlancamentos`, 5 , '0')", "`DataVencimento`", "`valorPagar`", "`documento`", "`descricao`"}

    'Recebimento
    Public p6_recebimento_colunas(,) As String = {{"IdReceb", "D"}, {"IdLanc", "D"}, {"Data Receb", "C"}, {"Valor", "D"}, {"Documento", "E"}, {"Descrição", "E"}}
    ''' <summary>
    ''' Receipts key on idOutra, with both ids padded to five digits, and show DataBaixa and
    ''' valorbaixa as date and value.
    ''' </summary>
    Public p7_recebimento_colunasLista() As String = {"CONVERT(LPAD(`idOutra`, 5, '0') USING utf8) AS `id`", "LPAD(`idlancamentos`, 5, '0')", "`DataBaixa`", "`valorbaixa`", "`documento`", "`descricao`"}
    ''' <summary>
    ''' As with payments, NumCheque is a filter expression with no displayed column.
    ''' </summary>
    Public p8_recebimento_colunasFiltro() As String = {"CONVERT(LPAD(`idOutra`, 5, '0') USING utf8)", "LPAD(`idlancamentos`, 5 , '0')", "`DataBaixa`", "`valorbaixa`", "`documento`", "`descricao`", "`NumCheque`"}

    'Lancamento a pagar Simples
    Public p6_lancamento_pagarSimples_colunas(,) As String = {{"Código", "D"}, {"Nº Documento", "E"}, {"Histórico", "E"}, {"Data", "C"}, {"Valor", "D"}}
    ''' <summary>
    ''' Uses the same columns as the full payable list, but descricao comes before the date and
    ''' value, matching the header order Código, Nº Documento, Histórico, Data, Valor. Header order
    ''' and select order have to change together.
    ''' </summary>
    Public p7_lancamento_pagarSimples_colunasLista() As String = {"CONVERT(LPAD(`idLancamento`, 5, '0') USING utf8) AS `id`", "`numerodocumento`", "`descricao`", "`DataLancamento`", "`valordocumento`"}
    Public p8_lancamento_pagarSimples_colunasFiltro() As String = {"CONVERT(LPAD(`idLancamento`, 5, '0') USING utf8)", "`numerodocumento`", "`descricao`", "`DataLancamento`", "`valordocumento`"}

    'Lancamento a receber
    Public p6_lancamento_Receber_colunas(,) As String = {{"Código", "D"}, {"Nº Documento", "E"}, {"Data", "C"}, {"Valor", "D"}, {"Histórico", "E"}}
    ''' <summary>
    ''' The receivable entry list mirrors the payable one column for column, on the same
    ''' idLancamento key.
    ''' </summary>
    Public p7_lancamento_Receber_colunasLista() As String = {"CONVERT(LPAD(`idLancamento`, 5, '0') USING utf8) AS `id`", "`numerodocumento`", "`DataLancamento`", "`valordocumento`", "`descricao`"}
    Public p8_lancamento_Receber_colunasFiltro() As String = {"CONVERT(LPAD(`idLancamento`, 5, '0') USING utf8)", "`numerodocumento`", "`DataLancamento`", "`valordocumento`", "`descricao`"}

    'Lancamento a receber Simples
    Public p6_lancamento_ReceberSimples_colunas(,) As String = {{"Código", "D"}, {"Nº Documento", "E"}, {"Histórico", "E"}, {"Data", "C"}, {"Valor", "D"}}
    ''' <summary>
    ''' Simple receivables use the reordered layout with Histórico third, as the simple payables do.
    ''' </summary>
    Public p7_lancamento_ReceberSimples_colunasLista() As String = {"CONVERT(LPAD(`idLancamento`, 5, '0') USING utf8) AS `id`", "`numerodocumento`", "`descricao`", "`DataLancamento`", "`valordocumento`"}
    Public p8_lancamento_ReceberSimples_colunasFiltro() As String = {"CONVERT(LPAD(`idLancamento`, 5, '0') USING utf8)", "`numerodocumento`", "`descricao`", "`DataLancamento`", "`valordocumento`"}

    'Contrato
    Public p6_contrato_colunas(,) As String = {{"Código", "D"}, {"Nº Contrato", "E"}, {"Contratada", "C"}}
    ''' <summary>
    ''' Contracts show the padded id, the contract number and Contratada, and all three are also
    ''' filter expressions.
    ''' </summary>
    Public p7_contrato_colunasLista() As String = {"CONVERT(LPAD(`id`, 5, '0') USING utf8) AS `id`", "`contrato`", "`Contratada`"}
    Public p8_contrato_colunasFiltro() As String = {"CONVERT(LPAD(`id`, 5, '0') USING utf8)", "`contrato`", "`Contratada`"}

    'Orçamento
    Public p6_Orcamento(,) As String = {{"Código", "D"}, {"Descrição", "E"}, {"Fornecedor", "C"}, {"Valor", "D"}}
    ''' <summary>
    ''' idOrc is padded to five digits and aliased id, and DescricaoForn fills the Fornecedor
    ''' header.
    ''' </summary>
    Public p7_Orcamento() As String = {"CONVERT(LPAD(`idOrc`, 5, '0') USING utf8) AS `id`", "`Descricao`", "`DescricaoForn`", "`valor`"}
    Public p8_Orcamento() As String = {"CONVERT(LPAD(`idOrc`, 5, '0') USING utf8)", "`Descricao`", "`DescricaoForn`", "`valor`"}

    'Centro de Custo
    Public p6_centroCusto_colunas(,) As String = {{"Código", "E"}, {"Centro de Custo", "E"}, {"Descrição", "E"}, {"Analítico", "E"}, {"Conta Contábil", "E"}, {"Descrição Conta Contábil", "E"}, {"Ativo", "C"}}
    ''' <summary>
    ''' IF(`analitico`, 'Sim', 'Não') yields Sim for any non-zero value and Não for 0 or NULL,
    ''' aliased back to the column name. The ativo flag is rendered the same way, and
    ''' conta_impressao and descricao_conta fill the accounting columns.
    ''' </summary>
    Public p7_centroCusto_colunasLista() As String = {"CONVERT(LPAD(`id`, 5, '0') USING utf8) AS `id`", "`id_string`", "`descricao`", "IF(`analitico`, 'Sim', 'Não') AS `analitico`", "conta_impressao", "descricao_conta", "IF(`ativo`, 'Sim', 'Não') AS `ativo`"}
    ''' <summary>
    ''' The filter list carries the same IF expressions rather than the raw analitico and ativo
    ''' columns, so the values compared are the Sim/Não text.
    ''' </summary>
    Public p8_centroCusto_colunasFiltro() As String = {"CONVERT(LPAD(`id`, 5, '0') USING utf8)", "`id_string`", "`descricao`", "IF(`analitico`, 'Sim', 'Não')", "conta_impressao", "descricao_conta", "IF(`ativo`, 'Sim', 'Não')"}

    'INSS
    Public p6_INSS_colunas(,) As String = {{"Id", "E"}, {"Código", "E"}, {"Descrição", "E"}, {"Conta Contábil", "E"}, {"Descrição Conta Contábil", "E"}}
    ''' <summary>
    ''' INSS rows use idinss, padded to four digits and aliased idinss rather than id, followed by
    ''' the code, description and the two accounting columns.
    ''' </summary>
    Public p7_INSS_colunasLista() As String = {"CONVERT(LPAD(`idinss`, 4, '0') USING utf8) AS `idinss`", "`codigo`", "`descricao`", "conta_impressao", "descricao_conta"}
    Public p8_INSS_colunasFiltro() As String = {"CONVERT(LPAD(`idinss`, 4, '0') USING utf8)", "`codigo`", "`descricao`", "conta_impressao", "descricao_conta"}

    'IRRF
    Public p6_IRRF_colunas(,) As String = {{"Id", "E"}, {"Código", "E"}, {"Descrição", "E"}, {"Conta Contábil", "E"}, {"Descrição Conta Contábil", "E"}}
    ''' <summary>
    ''' IRRF and ISS share one layout: the id padded to four digits and aliased id, then code,
    ''' description, conta_impressao and descricao_conta.
    ''' </summary>
    Public p7_IRRF_colunasLista() As String = {"CONVERT(LPAD(`id`, 4, '0') USING utf8) AS `id`", "`codigo`", "`descricao`", "conta_impressao", "descricao_conta"}
    Public p8_IRRF_colunasFiltro() As String = {"CONVERT(LPAD(`id`, 4, '0') USING utf8)", "`codigo`", "`descricao`", "conta_impressao", "descricao_conta"}

    'ISS
    Public p6_ISS_colunas(,) As String = {{"Id", "E"}, {"Código", "E"}, {"Descrição", "E"}, {"Conta Contábil", "E"}, {"Descrição Conta Contábil", "E"}}
    Public p7_ISS_colunasLista() As String = {"CONVERT(LPAD(`id`, 4, '0') USING utf8) AS `id`", "`codigo`", "`descricao`", "conta_impressao", "descricao_conta"}
    Public p8_ISS_colunasFiltro() As String = {"CONVERT(LPAD(`id`, 4, '0') USING utf8)", "`codigo`", "`descricao`", "conta_impressao", "descricao_conta"}

    'grupo
    Public p6_grupo_colunas(,) As String = {{"Código Principal", "D"}, {"Código", "E"}, {"Descrição", "E"}, {"Tipo", "E"}}
    ''' <summary>
    ''' id_string comes first under Código Principal and the raw id second under Código; neither is
    ''' padded.
    ''' </summary>
    Public p7_grupo_colunasLista() As String = {"`id_string`", "`id`", "`descricao`", "`tipo`"}
    Public p8_grupo_colunasFiltro() As String = {"`id_string`", "`id`", "`descricao`", "`tipo`"}

    'ficha
    Public p6_ficha_colunas(,) As String = {{"Código", "E"}, {"Histórico", "E"}, {"Arquivo", "E"}}
    ''' <summary>
    ''' Selects and filters on the same two columns, id and historico, both unformatted.
    ''' </summary>
    Public p7_ficha_colunasLista() As String = {"`id`", "`historico`"}
    Public p8_ficha_colunasFiltro() As String = {"`id`", "`historico`"}

    'Plano de Contas Referencial
    Public p6_pc_referencial(,) As String = {{"Código", "E"}, {"Código String", "E"}, {"Descrição", "E"}, {"Histórico", "E"}, {"Tipo", "E"}}
    ''' <summary>
    ''' Lists id, id_string, descricao, observacao and tipo unformatted, with observacao shown under
    ''' the Histórico header.
    ''' </summary>
    Public p7_pc_referencial() As String = {"`id`", "`id_string`", "`descricao`", "observacao", "tipo"}
    Public p8_pc_referencial() As String = {"`id`", "`id_string`", "`descricao`", "observacao", "tipo"}

    'Tipo Custo
    Public p6_tipoCusto_colunas(,) As String = {{"Id", "D"}, {"Descrição", "E"}, {"Código", "D"}, {"Ativo", "C"}}
    ''' <summary>
    ''' The padded id sits first under Id and cod_tributo third under Código. The filter list puts
    ''' cod_tributo before descricao.
    ''' </summary>
    Public p7_tipoCusto_colunasLista() As String = {"CONVERT(LPAD(`id`, 5, '0') USING utf8) AS `id`", "`descricao`", "`cod_tributo`", "`ativo`"}
    Public p8_tipoCusto_colunasFiltro() As String = {"CONVERT(LPAD(`id`, 5, '0') USING utf8)", "`cod_tributo`", "`descricao`"}

    'Diario Completo
    Public p6_diario_completo(,) As String = {{"Código", "E"}, {"P", "E"}, {"Lote", "E"}, {"Data", "C"}, {"Conta", "E"}, {"D/C", "E"}, {"Cód HP", "E"}, {"Descrição HP", "E"}, {"Origem", "E"}, {"R", "E"}, {"S", "E"}, {"F", "E"}}
    ''' <summary>
    ''' The journal select list spans three comma-joined tables, so the id is qualified as
    ''' `diario`.`id`. An unqualified id would be ambiguous, because ctb.plano_contas also has an id
    ''' column, as the join criterion shows. The id is padded to ten digits.
    ''' </summary>
    Public p7_diario_completo() As String = {"CONVERT(LPAD(`diario`.`id`, 10, '0') USING utf8) AS `id`", "partida", "id_string_lote", "data", "conta_formatada", "deb_cred", "id_historico_padrao", "descricao_historico_padrao", "descricao_origem", "regulatoria", "societaria", "fiscal"}
    ''' <summary>
    ''' Filters on the raw diario.id rather than the padded text, and leaves out the R, S and F flag
    ''' columns.
    ''' </summary>
    Public p8_diario_completo() As String = {"diario.id", "partida", "id_string_lote", "data", "conta_formatada", "deb_cred", "id_historico_padrao", "descricao_historico_padrao", "descricao_origem"}

#Region "Pesquisas"
    'Pesquisa Tipo Custo
    Public Sub PesquisarTipoCusto(ByVal pFormOrigem As Form, ByVal pMetodoOrigem As String, Optional ByVal pCriterioOpcional As String = "")

        ' A fresh search form is created on each call, so repeated calls open separate windows.
        ' The caller's criterion passes through unchanged, and the empty ordering leaves the row
        ' order unset here.
        Dim fPesquisa As New Apoio.UI.frmPesquisaSimples

        fPesquisa.p0TituloJanelaPesquisa = "Pesquisar Tipo Custo"
        fPesquisa.p1FormOrigem = pFormOrigem
        fPesquisa.p2MetodoOrigem = pMetodoOrigem
        fPesquisa.p3Tabela = "`tipo_custo`"
        fPesquisa.p4CriterioOpcional = pCriterioOpcional
        fPesquisa.p5OrdemListagem = ""
        fPesquisa.p6Colunas = p6_tipoCusto_colunas
        fPesquisa.p7ColunasLista = p7_tipoCusto_colunasLista
        fPesquisa.p8ColunasFiltro = p8_tipoCusto_colunasFiltro
        fPesquisa.p9RetornarResultado = True
        fPesquisa.p10GroupBy = ""

        ' Show with the origin form as owner opens the window without waiting and keeps it above
        ' its owner, so this sub ends before any row is picked.
        fPesquisa.Show(pFormOrigem)

    End Sub

    'Pesquisa conta corrente
    Public Sub PesquisarContaCorrente(ByVal pFormOrigem As Form, ByVal pMetodoOrigem As String, Optional ByVal pCriterioOpcional As String = "")

        ' Same pattern as the tipo custo lookup, against conta_corrente with its nine-column
        ' arrays.
        Dim fPesquisa As New Apoio.UI.frmPesquisaSimples

        fPesquisa.p0TituloJanelaPesquisa = "Pesquisar Conta Corrente"
        fPesquisa.p1FormOrigem = pFormOrigem
        fPesquisa.p2MetodoOrigem = pMetodoOrigem
        fPesquisa.p3Tabela = "`conta_corrente`"
        fPesquisa.p4CriterioOpcional = pCriterioOpcional
        fPesquisa.p5OrdemListagem = ""
        fPesquisa.p6Colunas = p6_contacorrente_colunas
        fPesquisa.p7ColunasLista = p7_contacorrente_colunasLista
        fPesquisa.p8ColunasFiltro = p8_contacorrente_colunasFiltro
        fPesquisa.p9RetornarResultado = True
        fPesquisa.p10GroupBy = ""

        fPesquisa.Show(pFormOrigem)

    End Sub

    'Pesquisa Agencia
    Public Sub PesquisarAgencia(ByVal pFormOrigem As Form, ByVal pMetodoOrigem As String, Optional ByVal pCriterioOpcional As String = "")

        ' Agency lookup; the caller's criterion is passed through as given.
        Dim fPesquisa As New Apoio.UI.frmPesquisaSimples

        fPesquisa.p0TituloJanelaPesquisa = "Pesquisar Agencia"
        fPesquisa.p1FormOrigem = pFormOrigem
        fPesquisa.p2MetodoOrigem = pMetodoOrigem
        fPesquisa.p3Tabela = "`agencia`"
        fPesquisa.p4CriterioOpcional = pCriterioOpcional
        fPesquisa.p5OrdemListagem = ""
        fPesquisa.p6Colunas = p6_agencia_colunas
        fPesquisa.p7ColunasLista = p7_agencia_colunasLista
        fPesquisa.p8ColunasFiltro = p8_agencia_colunasFiltro
        fPesquisa.p9RetornarResultado = True
        fPesquisa.p10GroupBy = ""

        fPesquisa.Show(pFormOrigem)

    End Sub
    'Pesquisa Banco
    Public Sub PesquisarBanco(ByVal pFormOrigem As Form, ByVal pMetodoOrigem As String, Optional ByVal pCriterioOpcional As String = "")

        ' Bank lookup with no ordering and the caller's criterion unchanged.
        Dim fPesquisa As New Apoio.UI.frmPesquisaSimples

        fPesquisa.p0TituloJanelaPesquisa = "Pesquisar Banco"
        fPesquisa.p1FormOrigem = pFormOrigem
        fPesquisa.p2MetodoOrigem = pMetodoOrigem
        fPesquisa.p3Tabela = "`banco`"
        fPesquisa.p4CriterioOpcional = pCriterioOpcional
        fPesquisa.p5OrdemListagem = ""
        fPesquisa.p6Colunas = p6_banco_colunas
        fPesquisa.p7ColunasLista = p7_banco_colunasLista
        fPesquisa.p8ColunasFiltro = p8_banco_colunasFiltro
        fPesquisa.p9RetornarResultado = True
        fPesquisa.p10GroupBy = ""

        fPesquisa.Show(pFormOrigem)

    End Sub

    'Pesquisa diario
    Public Sub PesquisarDiarioCompleto(ByVal pFormOrigem As Form, ByVal pMetodoOrigem As String, Optional ByVal pCriterioOpcional As String = "")

        Dim fPesquisa As New Apoio.UI.frmPesquisaSimples

        fPesquisa.p0TituloJanelaPesquisa = "Pesquisar Diario"
        fPesquisa.p1FormOrigem = pFormOrigem
        fPesquisa.p2MetodoOrigem = pMetodoOrigem
        ' Comma-separated tables form a cross product, which the criterion below narrows to
        ' matching journal, detail and account rows.
        fPesquisa.p3Tabela = "`diario`,`diario_det`,`ctb`.`plano_contas`"
        ' The join conditions are always present, and a caller criterion is appended after " and
        ' ". For example, "partida = 1" gives "diario.id=diario_det.id_diario and
        ' ctb.plano_contas.id=diario_det.id_conta and partida = 1". Reading .Length means the
        ' argument must not be Nothing; the default empty string leaves only the joins.
        fPesquisa.p4CriterioOpcional = "diario.id=diario_det.id_diario and ctb.plano_contas.id=diario_det.id_conta" & IIf(pCriterioOpcional.Length > 0, " and " & pCriterioOpcional, "")
        fPesquisa.p5OrdemListagem = ""
        fPesquisa.p6Colunas = p6_diario_completo
        fPesquisa.p7ColunasLista = p7_diario_completo
        fPesquisa.p8ColunasFiltro = p8_diario_completo
        fPesquisa.p9RetornarResultado = True
        fPesquisa.p10GroupBy = ""

        fPesquisa.Show(pFormOrigem)

    End Sub

    'Pesquisa Lote
    Public Sub PesquisarLote(ByVal pFormOrigem As Form, ByVal pMetodoOrigem As String, Optional ByVal pCriterioOpcional As String = "")

        Dim fPesquisa As New Apoio.UI.frmPesquisaSimples

        fPesquisa.p0TituloJanelaPesquisa = "Pesquisar Lote"
        fPesquisa.p1FormOrigem = pFormOrigem
        fPesquisa.p2MetodoOrigem = pMetodoOrigem
        ' strBD_Contab is prefixed as the schema exactly as stored, with no backticks added, so
        ' its value must already be valid in that position.
        fPesquisa.p3Tabela = strBD_Contab & ".`lote`"
        fPesquisa.p4CriterioOpcional = pCriterioOpcional
        fPesquisa.p5OrdemListagem = ""
        fPesquisa.p6Colunas = p6_lote_colunas
        fPesquisa.p7ColunasLista = p7_lote_colunasLista
        fPesquisa.p8ColunasFiltro = p8_lote_colunasFiltro
        fPesquisa.p9RetornarResultado = True
        fPesquisa.p10GroupBy = ""

        fPesquisa.Show(pFormOrigem)

    End Sub

    'Pesquisa Centro de Custo
    Public Sub PesquisarCentroCusto(ByVal pFormOrigem As Form, ByVal pMetodoOrigem As String, Optional ByVal pCriterioOpcional As String = "")

        Dim fPesquisa As New Apoio.UI.frmPesquisaSimples

        fPesquisa.p0TituloJanelaPesquisa = "Pesquisar Centro de Custos"
        fPesquisa.p1FormOrigem = pFormOrigem
        fPesquisa.p2MetodoOrigem = pMetodoOrigem
        fPesquisa.p3Tabela = "`centro_custo`"
        fPesquisa.p4CriterioOpcional = pCriterioOpcional
        ' Rows are ordered by id_string, the Centro de Custo column.
        fPesquisa.p5OrdemListagem = "id_string"
        fPesquisa.p6Colunas = p6_centroCusto_colunas
        fPesquisa.p7ColunasLista = p7_centroCusto_colunasLista
        fPesquisa.p8ColunasFiltro = p8_centroCusto_colunasFiltro
        fPesquisa.p9RetornarResultado = True
        fPesquisa.p10GroupBy = ""

        fPesquisa.Show(pFormOrigem)

    End Sub

    'Pesquisa INSS
    Public Sub PesquisarINSS(ByVal pFormOrigem As Form, ByVal pMetodoOrigem As String, Optional ByVal pCriterioOpcional As String = "")

        ' INSS lookup over the inss table with the idinss-keyed arrays.
        Dim fPesquisa As New Apoio.UI.frmPesquisaSimples

        fPesquisa.p0TituloJanelaPesquisa = "Pesquisar Cadastro de INSS"
        fPesquisa.p1FormOrigem = pFormOrigem
        fPesquisa.p2MetodoOrigem = pMetodoOrigem
        fPesquisa.p3Tabela = "`inss`"
        fPesquisa.p4CriterioOpcional = pCriterioOpcional
        fPesquisa.p5OrdemListagem = ""
        fPesquisa.p6Colunas = p6_INSS_colunas
        fPesquisa.p7ColunasLista = p7_INSS_colunasLista
        fPesquisa.p8ColunasFiltro = p8_INSS_colunasFiltro
        fPesquisa.p9RetornarResultado = True
        fPesquisa.p10GroupBy = ""

        fPesquisa.Show(pFormOrigem)

    End Sub

    'Pesquisa IRRF
    Public Sub PesquisarIRRF(ByVal pFormOrigem As Form, ByVal pMetodoOrigem As String, Optional ByVal pCriterioOpcional As String = "")

        ' IRRF lookup; it shares its layout with the ISS lookup below.
        Dim fPesquisa As New Apoio.UI.frmPesquisaSimples

        fPesquisa.p0TituloJanelaPesquisa = "Pesquisar Cadastro de IRRF"
        fPesquisa.p1FormOrigem = pFormOrigem
        fPesquisa.p2MetodoOrigem = pMetodoOrigem
        fPesquisa.p3Tabela = "`irrf`"
        fPesquisa.p4CriterioOpcional = pCriterioOpcional
        fPesquisa.p5OrdemListagem = ""
        fPesquisa.p6Colunas = p6_IRRF_colunas
        fPesquisa.p7ColunasLista = p7_IRRF_colunasLista
        fPesquisa.p8ColunasFiltro = p8_IRRF_colunasFiltro
        fPesquisa.p9RetornarResultado = True
        fPesquisa.p10GroupBy = ""

        fPesquisa.Show(pFormOrigem)

    End Sub

    'Pesquisa ISS
    Public Sub PesquisarISS(ByVal pFormOrigem As Form, ByVal pMetodoOrigem As String, Optional ByVal pCriterioOpcional As String = "")

        ' ISS lookup over the iss table, with the caller's criterion unchanged.
        Dim fPesquisa As New Apoio.UI.frmPesquisaSimples

        fPesquisa.p0TituloJanelaPesquisa = "Pesquisar Cadastro de ISS"
        fPesquisa.p1FormOrigem = pFormOrigem
        fPesquisa.p2MetodoOrigem = pMetodoOrigem
        fPesquisa.p3Tabela = "`iss`"
        fPesquisa.p4CriterioOpcional = pCriterioOpcional
        fPesquisa.p5OrdemListagem = ""
        fPesquisa.p6Colunas = p6_ISS_colunas
        fPesquisa.p7ColunasLista = p7_ISS_colunasLista
        fPesquisa.p8ColunasFiltro = p8_ISS_colunasFiltro
        fPesquisa.p9RetornarResultado = True
        fPesquisa.p10GroupBy = ""

        fPesquisa.Show(pFormOrigem)

    End Sub

    'Pesquisa Contrato
    Public Sub PesquisarContrato(ByVal pFormOrigem As Form, ByVal pMetodoOrigem As String, Optional ByVal pCriterioOpcional As String = "")

        ' Contract lookup with three columns and no ordering.
        Dim fPesquisa As New Apoio.UI.frmPesquisaSimples

        fPesquisa.p0TituloJanelaPesquisa = "Pesquisar Contratos"
        fPesquisa.p1FormOrigem = pFormOrigem
        fPesquisa.p2MetodoOrigem = pMetodoOrigem
        fPesquisa.p3Tabela = "`contrato`"
        fPesquisa.p4CriterioOpcional = pCriterioOpcional
        fPesquisa.p5OrdemListagem = ""
        fPesquisa.p6Colunas = p6_contrato_colunas
        fPesquisa.p7ColunasLista = p7_contrato_colunasLista
        fPesquisa.p8ColunasFiltro = p8_contrato_colunasFiltro
        fPesquisa.p9RetornarResultado = True
        fPesquisa.p10GroupBy = ""

        fPesquisa.Show(pFormOrigem)

    End Sub

    'Pesquisa Orçamento
    Public Sub PesquisarOrcamento(ByVal pFormOrigem As Form, ByVal pMetodoOrigem As String, Optional ByVal pCriterioOpcional As String = "")

        ' Budget lookup using the p6/p7/p8_Orcamento arrays.
        Dim fPesquisa As New Apoio.UI.frmPesquisaSimples

        fPesquisa.p0TituloJanelaPesquisa = "Pesquisar Orçamentos"
        fPesquisa.p1FormOrigem = pFormOrigem
        fPesquisa.p2MetodoOrigem = pMetodoOrigem
        fPesquisa.p3Tabela = "`orcamento`"
        fPesquisa.p4CriterioOpcional = pCriterioOpcional
        fPesquisa.p5OrdemListagem = ""
        fPesquisa.p6Colunas = p6_Orcamento
        fPesquisa.p7ColunasLista = p7_Orcamento
        fPesquisa.p8ColunasFiltro = p8_Orcamento
        fPesquisa.p9RetornarResultado = True
        fPesquisa.p10GroupBy = ""

        fPesquisa.Show(pFormOrigem)

    End Sub

    'Pesquisa Ficha
    Public Sub PesquisarFicha(ByVal pFormOrigem As Form, ByVal pMetodoOrigem As String, Optional ByVal pCriterioOpcional As String = "")

        ' Ficha lookup over historico_ficha.
        Dim fPesquisa As New Apoio.UI.frmPesquisaSimples

        fPesquisa.p0TituloJanelaPesquisa = "Pesquisar Ficha"
        fPesquisa.p1FormOrigem = pFormOrigem
        fPesquisa.p2MetodoOrigem = pMetodoOrigem
        fPesquisa.p3Tabela = "`historico_ficha`"
        fPesquisa.p4CriterioOpcional = pCriterioOpcional
        fPesquisa.p5OrdemListagem = ""
        fPesquisa.p6Colunas = p6_ficha_colunas
        fPesquisa.p7ColunasLista = p7_ficha_colunasLista
        fPesquisa.p8ColunasFiltro = p8_ficha_colunasFiltro
        fPesquisa.p9RetornarResultado = True
        fPesquisa.p10GroupBy = ""

        fPesquisa.Show(pFormOrigem)

    End Sub

    'PC Referencial
    Public Sub PesquisarPCReferencial(ByVal pFormOrigem As Form, ByVal pMetodoOrigem As String, Optional ByVal pCriterioOpcional As String = "")

        Dim fPesquisa As New Apoio.UI.frmPesquisaSimples

        fPesquisa.p0TituloJanelaPesquisa = "Pesquisar PC Referencial"
        fPesquisa.p1FormOrigem = pFormOrigem
        fPesquisa.p2MetodoOrigem = pMetodoOrigem
        fPesquisa.p3Tabela = "`ctb`.`plano_contas_referencial`"
        ' When blnPlanoUnico is False, rows are limited to id_empresa equal to intIdEmpresa. With
        ' a caller criterion, the company test is appended after " and ": intIdEmpresa 3 and "tipo
        ' = 1" give "tipo = 1 and id_empresa=3". Without one, the test stands alone, so no
        ' dangling " and " is produced. When blnPlanoUnico is True, the result is the caller's
        ' text or an empty string.
        If pCriterioOpcional.Length > 0 Then
            fPesquisa.p4CriterioOpcional = pCriterioOpcional & IIf(Not blnPlanoUnico, " and id_empresa=" & intIdEmpresa, "")
        Else
            fPesquisa.p4CriterioOpcional = IIf(Not blnPlanoUnico, "id_empresa=" & intIdEmpresa, "")
        End If
        ' The referential plan is listed in id order.
        fPesquisa.p5OrdemListagem = "id"
        fPesquisa.p6Colunas = p6_pc_referencial
        fPesquisa.p7ColunasLista = p7_pc_referencial
        fPesquisa.p8ColunasFiltro = p8_pc_referencial
        fPesquisa.p9RetornarResultado = True
        fPesquisa.p10GroupBy = ""

        fPesquisa.Show(pFormOrigem)

    End Sub

    'Pesquisa Conta
    Public Sub PesquisarConta(ByVal pFormOrigem As Form, ByVal pMetodoOrigem As String, Optional ByVal pCriterioOpcional As String = "")

        Dim fPesquisa As New Apoio.UI.frmPesquisaSimples

        fPesquisa.p0TituloJanelaPesquisa = "Pesquisar Conta Contábil"
        fPesquisa.p1FormOrigem = pFormOrigem
        fPesquisa.p2MetodoOrigem = pMetodoOrigem
        ' strBD_PlanoContas is wrapped in backticks here, unlike strBD_Contab and strBD_Fornecedor
        ' elsewhere, so it must hold a bare schema name without its own quoting.
        fPesquisa.p3Tabela = "`" & strBD_PlanoContas & "`.`plano_contas`"
        ' Applies the same company restriction and " and " joining as the referential plan lookup.
        If pCriterioOpcional.Length > 0 Then
            fPesquisa.p4CriterioOpcional = pCriterioOpcional & IIf(Not blnPlanoUnico, " and id_empresa=" & intIdEmpresa, "")
        Else
            fPesquisa.p4CriterioOpcional = IIf(Not blnPlanoUnico, "id_empresa=" & intIdEmpresa, "")
        End If
        ' Accounts are ordered by conta_impressao, which is not itself among the displayed
        ' columns.
        fPesquisa.p5OrdemListagem = "conta_impressao"
        fPesquisa.p6Colunas = p6_planocontas_colunas
        fPesquisa.p7ColunasLista = p7_planocontas_colunasLista
        fPesquisa.p8ColunasFiltro = p8_planocontas_colunasFiltro
        fPesquisa.p9RetornarResultado = True
        fPesquisa.p10GroupBy = ""

        fPesquisa.Show(pFormOrigem)

    End Sub

    'Pesquisa Historico
    Public Sub PesquisarHistorico(ByVal pFormOrigem As Form, ByVal pMetodoOrigem As String, Optional ByVal pCriterioOpcional As String = "")

        Dim fPesquisa As New Apoio.UI.frmPesquisaSimples

        fPesquisa.p0TituloJanelaPesquisa = "Pesquisar Históricio Padrão"
        fPesquisa.p1FormOrigem = pFormOrigem
        fPesquisa.p2MetodoOrigem = pMetodoOrigem
        ' Standard histories live under the strBD_Contab schema, prefixed without added quoting.
        fPesquisa.p3Tabela = strBD_Contab & ".`historico_padrao`"
        fPesquisa.p4CriterioOpcional = pCriterioOpcional
        fPesquisa.p5OrdemListagem = ""
        fPesquisa.p6Colunas = p6_hp_colunas
        fPesquisa.p7ColunasLista = p7_hp_colunasLista
        fPesquisa.p8ColunasFiltro = p8_hp_colunasFiltro
        fPesquisa.p9RetornarResultado = True
        fPesquisa.p10GroupBy = ""

        fPesquisa.Show(pFormOrigem)

    End Sub

    'Pesquisa Grupo
    Public Sub PesquisarGrupo(ByVal pFormOrigem As Form, ByVal pMetodoOrigem As String, Optional ByVal pCriterioOpcional As String = "")

        Dim fPesquisa As New Apoio.UI.frmPesquisaSimples

        fPesquisa.p0TituloJanelaPesquisa = "Pesquisar Grupo"
        fPesquisa.p1FormOrigem = pFormOrigem
        fPesquisa.p2MetodoOrigem = pMetodoOrigem
        ' Group lookup over grupo with no ordering.
        fPesquisa.p3Tabela = "`grupo`"
        fPesquisa.p4CriterioOpcional = pCriterioOpcional
        fPesquisa.p5OrdemListagem = ""
        fPesquisa.p6Colunas = p6_grupo_colunas
        fPesquisa.p7ColunasLista = p7_grupo_colunasLista
        fPesquisa.p8ColunasFiltro = p8_grupo_colunasFiltro
        fPesquisa.p9RetornarResultado = True
        fPesquisa.p10GroupBy = ""

        fPesquisa.Show(pFormOrigem)

    End Sub

    'Pesquisa Lancamento Receber
    Public Sub PesquisarLanctoReceber(ByVal pFormOrigem As Form, ByVal pMetodoOrigem As String, Optional ByVal pCriterioOpcional As String = "")

        Dim fPesquisa As New frmPesquisaSimples

        fPesquisa.p0TituloJanelaPesquisa = "Pesquisar Lançamentos de Contas à Receber"
        fPesquisa.p1FormOrigem = pFormOrigem
        fPesquisa.p2MetodoOrigem = pMetodoOrigem
        fPesquisa.p3Tabela = "`receber`"
        ' The criterion is fixed to Simples = 'N', the counterpart of the Simples = 'S' lookup
        ' below.
        fPesquisa.p4CriterioOpcional = "`Simples` = 'N'"
        ' Newest DataLancamento first; entries with the same date then follow ValorDocumento
        ' ascending.
        fPesquisa.p5OrdemListagem = "DataLancamento desc, ValorDocumento"
        fPesquisa.p6Colunas = p6_lancamento_Receber_colunas
        fPesquisa.p7ColunasLista = p7_lancamento_Receber_colunasLista
        fPesquisa.p8ColunasFiltro = p8_lancamento_Receber_colunasFiltro
        fPesquisa.p9RetornarResultado = True
        fPesquisa.p10GroupBy = ""

        fPesquisa.Show(pFormOrigem)

    End Sub

    'Pesquisa Lancamento Receber Simples
    Public Sub PesquisarLanctoReceberSimples(ByVal pFormOrigem As Form, ByVal pMetodoOrigem As String, Optional ByVal pCriterioOpcional As String = "")

        Dim fPesquisa As New frmPesquisaSimples

        fPesquisa.p0TituloJanelaPesquisa = "Pesquisar Lancto de Contas à Receber Simples"
        fPesquisa.p1FormOrigem = pFormOrigem
        fPesquisa.p2MetodoOrigem = pMetodoOrigem
        fPesquisa.p3Tabela = "`Receber`"
        ' Only Simples = 'S' receivable rows are offered, newest IdLancamento first.
        fPesquisa.p4CriterioOpcional = "`Simples` = 'S'"
        fPesquisa.p5OrdemListagem = "IdLancamento desc"
        fPesquisa.p6Colunas = p6_lancamento_ReceberSimples_colunas
        fPesquisa.p7ColunasLista = p7_lancamento_ReceberSimples_colunasLista
        fPesquisa.p8ColunasFiltro = p8_lancamento_ReceberSimples_colunasFiltro
        fPesquisa.p9RetornarResultado = True
        fPesquisa.p10GroupBy = ""

        fPesquisa.Show(pFormOrigem)

    End Sub

    'Pesquisa Lancamento Pagar
    Public Sub PesquisarLanctoPagar(ByVal pFormOrigem As Form, ByVal pMetodoOrigem As String, Optional ByVal pCriterioOpcional As String = "")

        Dim fPesquisa As New frmPesquisaSimples

        fPesquisa.p0TituloJanelaPesquisa = "Pesquisar Lancto de Contas à Pagar"
        fPesquisa.p1FormOrigem = pFormOrigem
        fPesquisa.p2MetodoOrigem = pMetodoOrigem
        fPesquisa.p3Tabela = "`pagar`"
        ' Full payable entries only (Simples = 'N'), ordered like the receivable list.
        fPesquisa.p4CriterioOpcional = "`Simples` = 'N'"
        fPesquisa.p5OrdemListagem = "DataLancamento desc, ValorDocumento"
        fPesquisa.p6Colunas = p6_lancamento_pagar_colunas
        fPesquisa.p7ColunasLista = p7_lancamento_pagar_colunasLista
        fPesquisa.p8ColunasFiltro = p8_lancamento_pagar_colunasFiltro
        fPesquisa.p9RetornarResultado = True
        fPesquisa.p10GroupBy = ""

        fPesquisa.Show(pFormOrigem)

    End Sub

    'Pesquisa Lancamento Pagar Para Adiantamento
    Public Sub PesquisarLanctoPagarAdiant(ByVal pFormOrigem As Form, ByVal pMetodoOrigem As String, Optional ByVal pCriterioOpcional As String = "")

        Dim fPesquisa As New Apoio.UI.frmPesquisaSimples

        fPesquisa.p0TituloJanelaPesquisa = "Pesquisar Lancto de Contas à Pagar"
        fPesquisa.p1FormOrigem = pFormOrigem
        fPesquisa.p2MetodoOrigem = pMetodoOrigem
        fPesquisa.p3Tabela = "`pagar`"
        ' Narrows the full payable list to entries with Finalizado = 'N', newest id first, reusing
        ' the standard payable column arrays.
        fPesquisa.p4CriterioOpcional = "`Simples` = 'N' and Finalizado = 'N'"
        fPesquisa.p5OrdemListagem = "IdLancamento desc"
        fPesquisa.p6Colunas = p6_lancamento_pagar_colunas
        fPesquisa.p7ColunasLista = p7_lancamento_pagar_colunasLista
        fPesquisa.p8ColunasFiltro = p8_lancamento_pagar_colunasFiltro
        fPesquisa.p9RetornarResultado = True
        fPesquisa.p10GroupBy = ""
        fPesquisa.Show(pFormOrigem)

    End Sub

    'Pesquisa Notas Fiscais Vinculadas à Adiantamento
    Public Sub PesquisarAdiant_Vinculado(ByVal pFormOrigem As Form, ByVal pMetodoOrigem As String, Optional ByVal pCriterioOpcional As String = "")
        Dim fPesquisa As New Apoio.UI.frmPesquisaSimples

        fPesquisa.p0TituloJanelaPesquisa = "Pesquisar Notas Fiscal x Adiantamento"
        fPesquisa.p1FormOrigem = pFormOrigem
        fPesquisa.p2MetodoOrigem = pMetodoOrigem
        fPesquisa.p3Tabela = "`pagar`, `adiantamento_nf`"
        ' Each pagar row is paired with the adiantamento_nf rows whose IdLancNF equals its
        ' IdLancamento, so entries without a link row are left out.
        fPesquisa.p4CriterioOpcional = "pagar.IdLancamento=adiantamento_nf.IdLancNF"
        fPesquisa.p5OrdemListagem = "IdLancamento desc"
        fPesquisa.p6Colunas = p6_lancamento_pagar_colunas
        fPesquisa.p7ColunasLista = p7_lancamento_pagar_colunasLista
        fPesquisa.p8ColunasFiltro = p8_lancamento_pagar_colunasFiltro
        fPesquisa.p9RetornarResultado = True
        fPesquisa.p10GroupBy = ""
        fPesquisa.Show(pFormOrigem)

    End Sub

    'Pesquisa Vencimentos Pagar
    Public Sub PesquisarVencPagar(ByVal pFormOrigem As Form, ByVal pMetodoOrigem As String, Optional ByVal pCriterioOpcional As String = "", Optional ByVal listaPagamentosEmUso As String = "")

        Dim fPesquisa As New frmPesquisaSimples


        fPesquisa.p0TituloJanelaPesquisa = "Pesquisar Vencimentos à Pagar"
        fPesquisa.p1FormOrigem = pFormOrigem
        fPesquisa.p2MetodoOrigem = pMetodoOrigem
        fPesquisa.p3Tabela = "`Vencimentos`, `pagar`"
        ' Only approved, unpaid due dates of payable entries are offered. An empty list skips the
        ' exclusion clause, because "not in ()" is not valid SQL.
        If listaPagamentosEmUso = "" Then
            fPesquisa.p4CriterioOpcional = "pagar.IdLancamento=Vencimentos.IdLancamentos and Vencimentos.Status = 'Aprovado' and Vencimentos.pago = 'N'"
        Else

            ' listaPagamentosEmUso is spliced inside NOT IN (...), so it must be a comma-separated
            ' list: "12,15" gives "... and idlancamentos not in (12,15)".
            fPesquisa.p4CriterioOpcional = "pagar.IdLancamento=Vencimentos.IdLancamentos and Vencimentos.Status = 'Aprovado' and Vencimentos.pago = 'N' and idlancamentos not in (" & listaPagamentosEmUso & ")"
        End If

        ' Earliest due date first; ties follow Vencimentos.ValorTotal ascending.
        fPesquisa.p5OrdemListagem = "Vencimentos.DataVencimento, Vencimentos.ValorTotal"
        fPesquisa.p6Colunas = p6_Vencimento_pagar_colunas
        fPesquisa.p7ColunasLista = p7_Vencimento_pagar_colunasLista
        fPesquisa.p8ColunasFiltro = p8_Vencimento_pagar_colunasFiltro
        fPesquisa.p9RetornarResultado = True
        fPesquisa.p10GroupBy = ""

        fPesquisa.Show(pFormOrigem)

    End Sub

    'Pesquisa Vencimentos Receber
    Public Sub PesquisarVencReceb(ByVal pFormOrigem As Form, ByVal pMetodoOrigem As String, Optional ByVal pCriterioOpcional As String = "", Optional ByVal listaRecebimentoEmUso As String = "")

        Dim fPesquisa As New frmPesquisaSimples


        fPesquisa.p0TituloJanelaPesquisa = "Pesquisar Vencimentos à Receber"
        fPesquisa.p1FormOrigem = pFormOrigem
        fPesquisa.p2MetodoOrigem = pMetodoOrigem
        fPesquisa.p3Tabela = "`Recebimentos`, `receber`"
        ' Unlike the payable version, there is no Status test, only unpaid rows joined to their
        ' receivable entry. listaRecebimentoEmUso is spliced into NOT IN the same way, for example
        ' "7,9".
        If listaRecebimentoEmUso = "" Then
            fPesquisa.p4CriterioOpcional = "receber.IdLancamento=Recebimentos.IdLancamentos and Recebimentos.pago = 'N'"
        Else
            fPesquisa.p4CriterioOpcional = "receber.IdLancamento=Recebimentos.IdLancamentos and Recebimentos.pago = 'N' and IdLancamentos not in (" & listaRecebimentoEmUso & ")"
        End If

        ' Earliest due date first, then Recebimentos.ValorDocumento.
        fPesquisa.p5OrdemListagem = "Recebimentos.DataVencimento, Recebimentos.ValorDocumento"
        fPesquisa.p6Colunas = p6_Vencimento_receber_colunas
        fPesquisa.p7ColunasLista = p7_Vencimento_receber_colunasLista
        fPesquisa.p8ColunasFiltro = p8_Vencimento_receber_colunasFiltro
        fPesquisa.p9RetornarResultado = True
        fPesquisa.p10GroupBy = ""

        fPesquisa.Show(pFormOrigem)

    End Sub

    'Pesquisa Lancamento Pagar Simples
    Public Sub PesquisarLanctoPagarSimples(ByVal pFormOrigem As Form, ByVal pMetodoOrigem As String, ByVal pCriterioOpcional As String)

        Dim fPesquisa As New frmPesquisaSimples

        fPesquisa.p0TituloJanelaPesquisa = "Pesquisar Lancto de Contas à Pagar Simples"
        fPesquisa.p1FormOrigem = pFormOrigem
        fPesquisa.p2MetodoOrigem = pMetodoOrigem
        fPesquisa.p3Tabela = "`pagar`"
        ' Comparing with <> treats Nothing like an empty string in Visual Basic, so Nothing adds
        ' no clause. Otherwise the text follows " and ": "numerodocumento = '10'" gives "`Simples`
        ' = 'S' and `adiantamento` = 'N' and numerodocumento = '10'".
        fPesquisa.p4CriterioOpcional = "`Simples` = 'S' and `adiantamento` = 'N'" & IIf(pCriterioOpcional <> "", " and " & pCriterioOpcional, "")
        fPesquisa.p5OrdemListagem = "IdLancamento desc"
        fPesquisa.p6Colunas = p6_lancamento_pagarSimples_colunas
        fPesquisa.p7ColunasLista = p7_lancamento_pagarSimples_colunasLista
        fPesquisa.p8ColunasFiltro = p8_lancamento_pagarSimples_colunasFiltro
        fPesquisa.p9RetornarResultado = True
        fPesquisa.p10GroupBy = ""

        fPesquisa.Show(pFormOrigem)

    End Sub

    'Pesquisa Pagamentos
    Public Sub PesquisarPagto(ByVal pFormOrigem As Form, ByVal pMetodoOrigem As String, Optional ByVal pCriterioOpcional As String = "")

        Dim fPesquisa As New frmPesquisaSimples

        fPesquisa.p0TituloJanelaPesquisa = "Pesquisar Pagamentos"
        fPesquisa.p1FormOrigem = pFormOrigem
        fPesquisa.p2MetodoOrigem = pMetodoOrigem
        fPesquisa.p3Tabela = "`Outros`, `Vencimentosbaixa`"
        ' Joins Outros to Vencimentosbaixa on IdOutros = IdOutro and keeps rows where both sides
        ' are finalized and the payment is not Simples.
        fPesquisa.p4CriterioOpcional = "VencimentosBaixa.IdOutros=Outros.IdOutro and VencimentosBaixa.Finalizado = 'S' and Outros.Finalizado = 'S' and Outros.Simples = 'N'"
        ' data and valorTotal are unqualified, so each name must exist in only one of the two
        ' joined tables, or MySQL rejects it as ambiguous.
        fPesquisa.p5OrdemListagem = "data desc, valorTotal"
        fPesquisa.p6Colunas = p6_Pagamento_colunas
        fPesquisa.p7ColunasLista = p7_Pagamento_colunasLista
        fPesquisa.p8ColunasFiltro = p8_Pagamento_colunasFiltro
        fPesquisa.p9RetornarResultado = True
        fPesquisa.p10GroupBy = ""

        fPesquisa.Show(pFormOrigem)

    End Sub

    'Pesquisa Recebimentos
    Public Sub PesquisarReceb(ByVal pFormOrigem As Form, ByVal pMetodoOrigem As String, Optional ByVal pCriterioOpcional As String = "")

        Dim fPesquisa As New frmPesquisaSimples

        fPesquisa.p0TituloJanelaPesquisa = "Pesquisar Recebimentos"
        fPesquisa.p1FormOrigem = pFormOrigem
        fPesquisa.p2MetodoOrigem = pMetodoOrigem
        fPesquisa.p3Tabela = "`Recebimentosbaixa`, `Outras`"
        ' Mirrors the payment lookup with Recebimentosbaixa joined to Outras on IdOutros =
        ' IdOutra.
        fPesquisa.p4CriterioOpcional = "Recebimentosbaixa.IdOutros=Outras.IdOutra and Recebimentosbaixa.Finalizado = 'S' and Outras.Finalizado = 'S' and Outras.Simples = 'N'"
        fPesquisa.p5OrdemListagem = "data desc, valorTotal"
        fPesquisa.p6Colunas = p6_recebimento_colunas
        fPesquisa.p7ColunasLista = p7_recebimento_colunasLista
        fPesquisa.p8ColunasFiltro = p8_recebimento_colunasFiltro
        fPesquisa.p9RetornarResultado = True
        fPesquisa.p10GroupBy = ""

        fPesquisa.Show(pFormOrigem)

    End Sub

    'Pesquisa Favorecido/Fornecedor
    Public Sub PesquisarFornecedor(ByVal pFormOrigem As Form, ByVal pMetodoOrigem As String, Optional ByVal pCriterioOpcional As String = "")

        Dim fPesquisa As New Apoio.UI.frmPesquisaSimples

        fPesquisa.p0TituloJanelaPesquisa = "Pesquisar Fornecedores/Favorecidos"
        fPesquisa.p1FormOrigem = pFormOrigem
        fPesquisa.p2MetodoOrigem = pMetodoOrigem
        ' The supplier table sits under the strBD_Fornecedor schema, prefixed without added
        ' quoting.
        fPesquisa.p3Tabela = strBD_Fornecedor & ".`fornecedor`"
        fPesquisa.p4CriterioOpcional = pCriterioOpcional
        fPesquisa.p5OrdemListagem = ""
        fPesquisa.p6Colunas = p6_fornecedor_colunas
        fPesquisa.p7ColunasLista = p7_fornecedor_colunasLista
        fPesquisa.p8ColunasFiltro = p8_fornecedor_colunasFiltro
        fPesquisa.p9RetornarResultado = True
        fPesquisa.p10GroupBy = ""

        fPesquisa.Show(pFormOrigem)

    End Sub

    'Pesquisa Contato
    Public Sub PesquisarContato(ByVal pFormOrigem As Form, ByVal pMetodoOrigem As String, Optional ByVal pCriterioOpcional As String = "")

        Dim fPesquisa As New Apoio.UI.frmPesquisaSimples

        fPesquisa.p0TituloJanelaPesquisa = "Pesquisar Contatos"
        fPesquisa.p1FormOrigem = pFormOrigem
        fPesquisa.p2MetodoOrigem = pMetodoOrigem
        ' Contacts come from fornecedor_contato in the same strBD_Fornecedor schema, filtered by
        ' the caller's criterion as given.
        fPesquisa.p3Tabela = strBD_Fornecedor & ".`fornecedor_contato`"
        fPesquisa.p4CriterioOpcional = pCriterioOpcional
        fPesquisa.p5OrdemListagem = ""
        fPesquisa.p6Colunas = p6_fornecedor_contato_colunas
        fPesquisa.p7ColunasLista = p7_fornecedor_contato_colunasLista
        fPesquisa.p8ColunasFiltro = p8_fornecedor_contato_colunasFiltro
        fPesquisa.p9RetornarResultado = True
        fPesquisa.p10GroupBy = ""

        fPesquisa.Show(pFormOrigem)

    End Sub

#End Region

End Module
End Namespace
