-- Seed data of the Financeiro.NET MariaDB databases (see schema.sql), in its plainest working form:
-- the rows the start of the program needs (system, users, companies, open period, settings) and
-- two or more rows of each register the entry screens pick from.
-- Numbers in settings that the program converts with the current culture (pt-BR) use a comma.

-- selteza --------------------------------------------------------------------------------------
INSERT IGNORE INTO selteza.sistemas (id, descricao, prefixo_tabelas) VALUES
  (1, 'Financeiro', 'fin_');

INSERT IGNORE INTO selteza.usuarios (id, nome, login, senha, perfil_menus, ativo) VALUES
  (1, 'Administrador', 'admin', 'admin', 0, 'S'),
  (2, 'Maria', 'maria', 'maria123', 0, 'S'),
  (3, 'Supervisor', 'supervisor', 'super123', 3, 'S');

-- financeiro -----------------------------------------------------------------------------------
INSERT IGNORE INTO financeiro.empresa (id_empresa, razao_social, cnpj) VALUES
  (1, 'Matriz', '11.222.333/0001-81'),
  (2, 'Filial', '11.222.333/0002-62');

INSERT IGNORE INTO financeiro.configuracoes (nome, tipo, valor, valor_padrao, descricao, grupo) VALUES
  ('id_permissao_usuario_consulta', 'Número Inteiro', '2', '2', 'Perfil de menus somente consulta', 'sistema'),
  ('id_permissao_usuario_ADM', 'Número Inteiro', '3', '3', 'Perfil de menus administrador', 'sistema'),
  ('ctb.plano_contas.unico', 'String', 'N', 'S', 'Plano de contas único para todas as empresas (S/N)', 'contabil'),
  ('sistema.versaoBancoDados', 'String', '0', '0', 'Última atualização do banco de dados', 'sistema'),
  ('sistema.versaoBancoDados.View', 'Número Inteiro', '0', '0', 'Última atualização das views do banco de dados', 'sistema'),
  ('sistema.versaoExecutavel', 'String', '0.0.0.0', '0.0.0.0', 'Versão do executável', 'sistema'),
  ('integracao.bd.almox', 'String', 'almox', 'almox', 'Banco de dados do almoxarifado', 'integracao'),
  ('bd.integracao.almox', 'String', 'almox', 'almox', 'Banco de dados do almoxarifado (setores)', 'integracao'),
  ('integracao.bd.ContabSELTEZA', 'String', 'contabil', 'contabil', 'Banco de dados da contabilidade', 'integracao'),
  ('integracao.bd.arquivamento_eletronico', 'String', 'arquivamento_eletronico', '', 'Banco de dados do arquivamento eletrônico', 'integracao'),
  ('integracao.bd.fatwin', 'String', 'fatwin', '', 'Banco de dados do faturamento', 'integracao'),
  ('integracao.bd.medicao', 'String', 'medicao', '', 'Banco de dados da medição', 'integracao'),
  ('conta.Mascara', 'String', '9.9.9.99.9999', '9.9.9.99.9999', 'Máscara da conta contábil', 'contabil'),
  ('conta.Mascara.Antigo', 'String', '9.9.9.99.9999', '9.9.9.99.9999', 'Máscara da conta contábil (plano antigo)', 'contabil'),
  ('conta.Mascaracentro', 'String', '9.99.999', '9.99.999', 'Máscara do centro de custo', 'contabil'),
  ('centrocustoliquido_nf', 'String', 'NAO', 'NAO', 'Centro de custo recebe o valor líquido da nota (SIM/NAO)', 'financeiro'),
  ('aliq_pis_cst', 'Número', '1,65', '1,65', 'Alíquota de PIS (%)', 'financeiro'),
  ('aliq_cofins_cst', 'Número', '7,6', '7,6', 'Alíquota de COFINS (%)', 'financeiro'),
  ('historico.pagto', 'String', 'PAGTO DOC. ', 'PAGTO DOC. ', 'Histórico padrão do pagamento', 'financeiro'),
  ('contabiliza.pcc.pagamento', 'String', 'N', 'N', 'Contabiliza PIS/COFINS/CSLL no pagamento (S/N)', 'financeiro'),
  ('contabil.juros.fornecedor', 'String', '3.1.1.01.0001', '', 'Conta contábil de juros pagos a fornecedores', 'contabil'),
  ('contabil.desconto.fornecedor', 'String', '4.1.1.01.0001', '', 'Conta contábil de descontos obtidos de fornecedores', 'contabil'),
  ('contabil.taxa.fornecedor', 'String', '3.1.1.01.0002', '', 'Conta contábil de taxas bancárias', 'contabil'),
  ('contabil.juros.cliente', 'String', '4.1.1.01.0002', '', 'Conta contábil de juros recebidos de clientes', 'contabil'),
  ('contabil.desconto.cliente', 'String', '3.1.1.01.0003', '', 'Conta contábil de descontos concedidos a clientes', 'contabil'),
  ('contabil.taxa.cliente', 'String', '3.1.1.01.0002', '', 'Conta contábil de taxas bancárias dos recebimentos', 'contabil');

INSERT IGNORE INTO financeiro.centro_custo (id, id_string, descricao, id_conta, descricao_conta, conta_impressao, ativo, analitico, entrada, saida, id_usuario, data_hora_usuario) VALUES
  (1, '1.01.001', 'ADMINISTRAÇÃO', 7, 'DESPESAS ADMINISTRATIVAS', '3.1.1.02.0001', 1, 1, 1, 1, 1, NOW()),
  (2, '1.01.002', 'FINANCEIRO', 7, 'DESPESAS ADMINISTRATIVAS', '3.1.1.02.0001', 1, 1, 0, 1, 1, NOW()),
  (3, '2.01.001', 'VENDAS', 9, 'RECEITA DE SERVIÇOS', '4.1.1.02.0001', 1, 1, 1, 0, 1, NOW());

INSERT IGNORE INTO financeiro.tipo_custo (id, descricao, cod_tributo, ativo, sinal, percentual) VALUES
  (1, 'VALOR DOCUMENTO', '', 1, '+', 0),
  (2, 'DESCONTO', '', 1, '-', 0),
  (3, 'JUROS', '', 1, '+', 0),
  (4, 'IRRF', '1708', 1, '-', 1.5),
  (5, 'INSS', '2631', 1, '-', 11),
  (6, 'ISS', '', 1, '-', 5),
  (7, 'PIS', '5952', 1, '-', 0.65),
  (8, 'COFINS', '5952', 1, '-', 3),
  (9, 'CSLL', '5952', 1, '-', 1);

INSERT IGNORE INTO financeiro.tipo_documento (id, descricao) VALUES
  (1, 'NOTA FISCAL'),
  (2, 'RECIBO'),
  (3, 'FATURA'),
  (4, 'BOLETO'),
  (31, 'IMPORTAÇÃO'),
  (52, 'TRIBUTOS');

INSERT IGNORE INTO financeiro.tipo_lancto (id, descricao) VALUES
  (1, 'NORMAL'),
  (2, 'ADIANTAMENTO');

INSERT IGNORE INTO financeiro.tipo_pagamento (id, descricao) VALUES
  (1, 'DINHEIRO'),
  (2, 'CHEQUE'),
  (3, 'TRANSFERÊNCIA'),
  (4, 'BOLETO'),
  (21, 'DÉBITO EM CONTA');

-- Bank ids equal the bank numbers: the payment screens look conta_corrente up by id_banco
-- with the bank number they show.
INSERT IGNORE INTO financeiro.banco (id, numero, descricao, ativo) VALUES
  (1, '001', 'BANCO DO BRASIL S.A.', 1),
  (237, '237', 'BANCO BRADESCO S.A.', 1);

INSERT IGNORE INTO financeiro.agencia (id, id_banco, numero_banco, descricao_banco, agencia, digito, descricao, ativo) VALUES
  (1, 1, '001', 'BANCO DO BRASIL S.A.', '1234', '5', 'CENTRO', 1),
  (2, 237, '237', 'BANCO BRADESCO S.A.', '4321', '0', 'PAULISTA', 1);

INSERT IGNORE INTO financeiro.conta_corrente (id, id_banco, id_agencia, numero_banco, descricao_banco, agencia, agencia_digito, conta_corrente, digito, id_conta_contabil, conta_contabil, descricao_conta_contabil, ativo) VALUES
  (1, 1, 1, '001', 'BANCO DO BRASIL S.A.', '1234', '5', '12345', '6', 3, '1.1.1.02.0001', 'BANCO DO BRASIL C/C', 1),
  (2, 237, 2, '237', 'BANCO BRADESCO S.A.', '4321', '0', '54321', '0', 4, '1.1.1.02.0002', 'BANCO BRADESCO C/C', 1);

INSERT IGNORE INTO financeiro.contrato (id, contrato, Contratada) VALUES
  (1, 'CT-001/2026', 'FORNECEDOR EXEMPLO LTDA'),
  (2, 'CT-002/2026', 'SERVICOS GERAIS S.A.');

INSERT IGNORE INTO financeiro.inss (idinss, codigo, descricao, conta_impressao, descricao_conta) VALUES
  (1, '2631', 'INSS RETIDO - CESSÃO DE MÃO DE OBRA', '2.1.2.01.0001', 'INSS A RECOLHER');
INSERT IGNORE INTO financeiro.irrf (id, codigo, descricao, conta_impressao, descricao_conta) VALUES
  (1, '1708', 'IRRF - SERVIÇOS PROFISSIONAIS', '2.1.2.01.0002', 'IRRF A RECOLHER');
INSERT IGNORE INTO financeiro.iss (id, codigo, descricao, conta_impressao, descricao_conta) VALUES
  (1, '0107', 'ISS RETIDO', '2.1.2.01.0003', 'ISS A RECOLHER');

-- contabil -------------------------------------------------------------------------------------
INSERT IGNORE INTO contabil.configuracoes (nome, tipo, valor, valor_padrao, descricao, grupo) VALUES
  ('ano_mes', 'String', '202612', '', 'Período contábil aberto (aaaamm)', 'contabil');

INSERT IGNORE INTO contabil.configuracao (parametro, valor) VALUES
  ('mes_contabil', '12'),
  ('ano_contabil', '2026');

INSERT IGNORE INTO contabil.historico_padrao (id, descricao, ativo) VALUES
  (1, 'VALOR REF. PAGAMENTO DE FORNECEDOR', 1),
  (2, 'VALOR REF. RECEBIMENTO DE CLIENTE', 1),
  (3, 'VALOR REF. TARIFA BANCÁRIA', 1);

INSERT IGNORE INTO contabil.lote (id, id_string, descricao, status, tipo) VALUES
  (1, 'FIN 12/2026', 'LOTE FINANCEIRO 12/2026', 'A', 'N');

-- ctb ------------------------------------------------------------------------------------------
INSERT IGNORE INTO ctb.plano_contas (id, id_pc_antigo, conta, conta_impressao, descricao, grau, tipo, ativo, id_empresa, regulatoria, societaria, fiscal) VALUES
  (1, 1001, '1', '1', 'ATIVO', 1, 'S', 1, 1, 1, 1, 1),
  (2, 1002, '11102', '1.1.1.02', 'BANCOS CONTA MOVIMENTO', 4, 'S', 1, 1, 1, 1, 1),
  (3, 1003, '111020001', '1.1.1.02.0001', 'BANCO DO BRASIL C/C', 5, 'A', 1, 1, 1, 1, 1),
  (4, 1004, '111020002', '1.1.1.02.0002', 'BANCO BRADESCO C/C', 5, 'A', 1, 1, 1, 1, 1),
  (5, 1005, '211010001', '2.1.1.01.0001', 'FORNECEDORES NACIONAIS', 5, 'A', 1, 1, 1, 1, 1),
  (6, 1006, '311010001', '3.1.1.01.0001', 'JUROS PAGOS', 5, 'A', 1, 1, 1, 1, 1),
  (7, 1007, '311020001', '3.1.1.02.0001', 'DESPESAS ADMINISTRATIVAS', 5, 'A', 1, 1, 1, 1, 1),
  (8, 1008, '311010002', '3.1.1.01.0002', 'TARIFAS BANCÁRIAS', 5, 'A', 1, 1, 1, 1, 1),
  (9, 1009, '411020001', '4.1.1.02.0001', 'RECEITA DE SERVIÇOS', 5, 'A', 1, 1, 1, 1, 1),
  (10, 1010, '411010001', '4.1.1.01.0001', 'DESCONTOS OBTIDOS', 5, 'A', 1, 1, 1, 1, 1),
  (11, 1011, '112010001', '1.1.2.01.0001', 'CLIENTES NACIONAIS', 5, 'A', 1, 1, 1, 1, 1),
  (12, 1012, '411010002', '4.1.1.01.0002', 'JUROS RECEBIDOS', 5, 'A', 1, 1, 1, 1, 1),
  (13, 1013, '311010003', '3.1.1.01.0003', 'DESCONTOS CONCEDIDOS', 5, 'A', 1, 1, 1, 1, 1);
-- Filial, offered first at login (companies are listed by name), has its own copy of the analytic
-- accounts (each company keeps its chart: ctb.plano_contas.unico 'N'; Centro de Custos looks an account
-- up for the session's company); synthetic accounts below grau 5 are shared by every company.
INSERT IGNORE INTO ctb.plano_contas (id, id_pc_antigo, conta, conta_impressao, descricao, grau, tipo, ativo, id_empresa, regulatoria, societaria, fiscal)
  SELECT id + 100, id_pc_antigo, conta, conta_impressao, descricao, grau, tipo, ativo, 2, regulatoria, societaria, fiscal FROM ctb.plano_contas WHERE id_empresa = 1 AND tipo = 'A';

INSERT IGNORE INTO ctb.plano_contas_referencial (id, id_string, descricao, observacao, tipo, id_empresa) VALUES
  (1, '1.01.01.02', 'BANCOS', '', 'A', 1),
  (2, '2.01.01.03', 'FORNECEDORES', '', 'A', 1);

-- almox ----------------------------------------------------------------------------------------
INSERT IGNORE INTO almox.fornecedor (id, nome, cnpj, ie, telefone, obs, ativo, conta_ctb, fornecedor, favorecido, associado) VALUES
  (1, 'FORNECEDOR EXEMPLO LTDA', '12.345.678/0001-95', '123456789', '(11) 3333-4444', '', 1, '2.1.1.01.0001', 1, 1, 'N'),
  (2, 'SERVICOS GERAIS S.A.', '98.765.432/0001-98', 'ISENTO', '(21) 2222-3333', '', 1, '2.1.1.01.0001', 1, 1, 'N'),
  (3, 'CLIENTE ASSOCIADO LTDA', '45.678.901/0001-23', '987654321', '(31) 3444-5555', '', 1, '1.1.2.01.0001', 1, 1, 'S');

INSERT IGNORE INTO almox.fornecedor_contato (id, id_fornecedor, nome, telefone, email) VALUES
  (1, 1, 'JOÃO DA SILVA', '(11) 3333-4444', 'joao@example.com'),
  (2, 2, 'ANA SOUZA', '(21) 2222-3333', 'ana@example.com');

INSERT IGNORE INTO almox.setor (id, descricao) VALUES
  (1, 'ADMINISTRAÇÃO'),
  (2, 'ALMOXARIFADO');

-- financeiro: open payables and receivables to pay (F3) and receive (F6), two instalments each ---
INSERT IGNORE INTO financeiro.pagar (IdLancamento, NumeroDocumento, DataLancamento, DataEmissao, Fornecedor, Descricao, TipoDocumento, ValorDocumento, Finalizado, IdUsuario, DataInclusao) VALUES
  (501, 'NF 1001', '2026-12-01', '2026-12-01', 1, 'SERVIÇOS DE MANUTENÇÃO', 1, 1000.00, 'N', 1, NOW()),
  (502, 'NF 2002', '2026-12-02', '2026-12-02', 2, 'LIMPEZA E CONSERVAÇÃO', 1, 600.00, 'N', 1, NOW());
INSERT IGNORE INTO financeiro.vencimentos (IdVencimentos, IdLancamentos, DataVencimento, Documento, ValorDocumento, ValorTotal, ValorPagar, ValorSemAcres, Pago, Finalizado, Status, IdUsuario, DataInclusao) VALUES
  (5011, 501, '2026-12-10', 'NF 1001/1', 500.00, 500.00, 500.00, 500.00, 'N', 'N', 'Aprovado', 1, NOW()),
  (5012, 501, '2027-01-10', 'NF 1001/2', 500.00, 500.00, 500.00, 500.00, 'N', 'N', 'Aprovado', 1, NOW()),
  (5021, 502, '2026-12-15', 'NF 2002/1', 300.00, 300.00, 300.00, 300.00, 'N', 'N', 'Aprovado', 1, NOW()),
  (5022, 502, '2027-01-15', 'NF 2002/2', 300.00, 300.00, 300.00, 300.00, 'N', 'N', 'Aprovado', 1, NOW());
INSERT IGNORE INTO financeiro.pagarvalor (IdPagarValor, IdLancamento, IdChave, Custo, Valor, Sinal, IdUsuario, DataInclusao) VALUES
  (501, 501, 1, 'VALOR DOCUMENTO', 1000.00, '+', 1, NOW()),
  (502, 502, 1, 'VALOR DOCUMENTO', 600.00, '+', 1, NOW());
INSERT IGNORE INTO financeiro.receber (IdLancamento, NumeroDocumento, DataLancamento, DataEmissao, Fornecedor, Descricao, TipoDocumento, ValorDocumento, Finalizado, IdUsuario, DataInclusao) VALUES
  (601, 'NFS 301', '2026-12-01', '2026-12-01', 3, 'PRESTAÇÃO DE SERVIÇOS', 1, 800.00, 'N', 1, NOW()),
  (602, 'NFS 302', '2026-12-03', '2026-12-03', 3, 'CONSULTORIA', 1, 400.00, 'N', 1, NOW());
INSERT IGNORE INTO financeiro.recebimentos (IdVencimentos, IdLancamentos, DataVencimento, Documento, ValorDocumento, ValorTotal, ValorPagar, ValorSemAcres, Pago, Finalizado, Status, IdUsuario, DataInclusao) VALUES
  (6011, 601, '2026-12-20', 'NFS 301/1', 400.00, 400.00, 400.00, 400.00, 'N', 'N', 'Aprovado', 1, NOW()),
  (6012, 601, '2027-01-20', 'NFS 301/2', 400.00, 400.00, 400.00, 400.00, 'N', 'N', 'Aprovado', 1, NOW()),
  (6021, 602, '2026-12-22', 'NFS 302/1', 200.00, 200.00, 200.00, 200.00, 'N', 'N', 'Aprovado', 1, NOW()),
  (6022, 602, '2027-01-22', 'NFS 302/2', 200.00, 200.00, 200.00, 200.00, 'N', 'N', 'Aprovado', 1, NOW());
INSERT IGNORE INTO financeiro.recebervalor (IdReceberValor, IdLancamento, IdChave, Custo, Valor, Sinal, IdUsuario, DataInclusao) VALUES
  (601, 601, 1, 'VALOR DOCUMENTO', 800.00, '+', 1, NOW()),
  (602, 602, 1, 'VALOR DOCUMENTO', 400.00, '+', 1, NOW());
