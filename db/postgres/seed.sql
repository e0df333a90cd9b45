-- Starting data for the C# screens: one company (empresa_id 1, the SettingEmpresa default), its
-- users, the program list, lookups, parameters, chart of accounts, clients/suppliers, open
-- receivable and payable titles with their bank slips (so a CNAB return can settle them), cash
-- registers with movements and ledger postings (so the account statement has a balance).
-- Dates are relative to the day the database is created.
--
-- Ledger numbers: corrente.numero and nrocomum share one counter, whose last value is kept in
-- empresa_parametro item 19. A posting (nrocomum) is a pair of entries, the main one with
-- contra = false and the counter-entry with contra = true, linked by two contrapartida rows.
-- Accounts (contas.auxiliar): 1001 CAIXA, 1002 BANCO DO BRASIL, 1101 CLIENTES A RECEBER,
-- 1201/1202 cards, 2101 FORNECEDORES A PAGAR, 2201 CAPITAL SOCIAL, 3101 VENDAS, 3201 JUROS,
-- 4101 DESPESAS GERAIS, 4201 DESCONTOS, 4301 TARIFAS BANCARIAS.
-- Open titles: receivable 5001 (CLIENTE ALFA, 1.500,00) and 5002 (CLIENTE BETA, 850,00), bank 001,
-- nosso numero 0000005001 / 0000005002; payable 7001 and 7002 (FORNECEDOR GAMA, 2.300,00 and
-- 640,00). Title 5000 (400,00) is already settled.

-- People and companies. diversos 1 is the company itself (Fi_22_00 reads it by empresa_id).
INSERT INTO diversos (record_id, nome, razao, cgc_cic, classificacao, matriz, limite_credito) VALUES
 (1, 'EMPRESA DEMONSTRACAO LTDA', 'EMPRESA DEMONSTRACAO COMERCIO LTDA', '11.222.333/0001-81', 2, 1, 0),
 (2, 'CLIENTE ALFA LTDA', 'ALFA COMERCIO DE PECAS LTDA', '22.333.444/0001-05', 2, 2, 10000),
 (3, 'CLIENTE BETA', 'JOAO DA SILVA BETA', '123.456.789-09', 1, 3, 3000),
 (4, 'FORNECEDOR GAMA S/A', 'GAMA INDUSTRIA E COMERCIO S/A', '33.444.555/0001-10', 2, 4, 0),
 (5, 'VENDEDOR PADRAO', 'MARIA VENDEDORA', '987.654.321-00', 1, 5, 0),
 (6, 'CONSUMIDOR', 'CONSUMIDOR FINAL', '99999', 1, 6, 0),
 (7, 'OPERADORA CARTOES', 'OPERADORA DE CARTOES S/A', '44.555.666/0001-20', 2, 7, 0);
SELECT setval('diversos_record_id_seq', 7);

-- tipo_endereco 1 = main address; diversos_contatos local 1 / tipo 1 phone, tipo 3 e-mail.
INSERT INTO diversos_enderecos (empresa_id, tipo_endereco, endereco, numero_imovel, complemento, bairro, cep, cidade, estado) VALUES
 (1, 1, 'RUA DAS FLORES', '100', 'SALA 1', 'CENTRO', '01001-000', 'SAO PAULO', 'SP'),
 (2, 1, 'AVENIDA BRASIL', '2000', '', 'JARDIM AMERICA', '01430-001', 'SAO PAULO', 'SP'),
 (3, 1, 'RUA XV DE NOVEMBRO', '35', 'APTO 12', 'CENTRO', '80020-310', 'CURITIBA', 'PR'),
 (4, 1, 'RODOVIA DOS BANDEIRANTES', 'KM 20', 'GALPAO 3', 'DISTRITO INDUSTRIAL', '13213-000', 'JUNDIAI', 'SP'),
 (5, 1, 'RUA DAS PALMEIRAS', '8', '', 'VILA NOVA', '01002-000', 'SAO PAULO', 'SP'),
 (6, 1, 'NAO INFORMADO', 'S/N', '', 'CENTRO', '01001-000', 'SAO PAULO', 'SP'),
 (7, 1, 'AVENIDA PAULISTA', '1000', '10 ANDAR', 'BELA VISTA', '01310-100', 'SAO PAULO', 'SP');

INSERT INTO diversos_contatos (empresa_id, local, tipo, descricao) VALUES
 (1, 1, 1, '(11) 3333-1000'), (1, 1, 3, 'contato@empresademo.com.br'),
 (2, 1, 1, '(11) 3333-2000'), (2, 1, 3, 'financeiro@alfa.com.br'),
 (3, 1, 1, '(41) 99999-3000'), (3, 1, 3, 'joao.beta@email.com.br'),
 (4, 1, 1, '(11) 4444-4000'), (4, 1, 3, 'cobranca@gama.com.br'),
 (5, 1, 1, '(11) 98888-5000'), (5, 1, 3, 'maria@empresademo.com.br'),
 (6, 1, 1, ''), (6, 1, 3, ''),
 (7, 1, 1, '(11) 4004-7000'), (7, 1, 3, 'suporte@operadora.com.br');

-- tipo_cadastro: 1 client, 2 supplier, 4 seller (numero = seller number), 10 card operator.
INSERT INTO empresa_clientes (empresa_id, cliente_id, numero, tipo_cadastro, situacao_cliente, plano_pagamento, tabela, cfo, bloqueio, motivo_bloqueio, comissao_vendedor, desconto, vendedor_ativo, data_implantacao, limite_credito) VALUES
 (1, 2, 2, 1, 1, 1, 1, '5102', false, '', 0, 0, false, CURRENT_DATE - 400, 10000),
 (1, 3, 3, 1, 1, 1, 1, '5102', false, '', 0, 0, false, CURRENT_DATE - 200, 3000),
 (1, 4, 4, 2, 1, 1, 1, '1102', false, '', 0, 0, false, CURRENT_DATE - 400, 0),
 (1, 5, 1, 4, 1, 1, 1, '5102', false, '', 3, 5, true, CURRENT_DATE - 400, 0),
 (1, 6, 6, 1, 1, 1, 1, '5102', false, '', 0, 0, false, CURRENT_DATE - 400, 0),
 (1, 7, 7, 10, 1, 1, 1, '', false, '', 0, 0, false, CURRENT_DATE - 400, 0);

-- Users: tipo_usuario 2 = manager, 5 = cashier (Ge_37_00 lists the cashiers).
INSERT INTO empresa_senhas (record_id, empresa_id, usuario, senha, tipo_usuario, dados_adicionais) VALUES
 (1, 1, 'ADMIN', 'admin', 2, ''),
 (2, 1, 'CAIXA1', 'caixa1', 5, ''),
 (3, 1, 'CAIXA2', 'caixa2', 5, '');
SELECT setval('empresa_senhas_record_id_seq', 3);

-- One row per screen of the C# part that a user starts; programa holds the screen's class name. Ge_40_10
-- (cost-centre listing) is opened from Ge_40_00, which it reads, so Ge_40_00 is listed in its place;
-- Fi_01_10, Fa_16_10 and Fi_23_10 are opened with their data by Fi_01_00, Fa_16_00 and Fi_23_00.
INSERT INTO menus_itens (menu_id, ordem, programa, descricao) VALUES
 (1, 1, 'Fa_10_10', 'Caixa - recebimento de pedidos'),
 (1, 2, 'Fa_10_11', 'Caixa - formas de pagamento'),
 (1, 3, 'Fa_16_00', 'Caixa - troca de caixa dos pedidos'),
 (1, 4, 'Fa_17_00', 'Impressao de pedido'),
 (1, 5, 'Fa_27_00', 'Cobranca de titulos a receber'),
 (2, 0, 'Fi_01_00', 'Consulta de titulos'),
 (2, 2, 'Fi_02_00', 'Baixa de titulos'),
 (2, 3, 'Fi_04_00', 'Estorno de baixas'),
 (2, 4, 'Fi_20_00', 'Retorno bancario - contas a receber (CNAB)'),
 (2, 5, 'Fi_22_00', 'Retorno bancario - contas a pagar (CNAB)'),
 (2, 6, 'Fi_23_00', 'Manutencao de titulos'),
 (2, 8, 'Fi_26_00', 'Programacao de pagamentos'),
 (3, 1, 'Ge_22_00', 'Devolucao e copia de pedidos'),
 (3, 2, 'Ge_23_03_1', 'Pedido - inclusao de produtos'),
 (3, 3, 'Ge_23_10', 'Impressao de orcamento'),
 (3, 4, 'Ge_23_23', 'Pedido de venda'),
 (4, 1, 'Ge_37_00', 'Relatorio de movimento de caixa'),
 (4, 2, 'Ge_39_00', 'Plano de contas analitico'),
 (4, 3, 'Ge_40_00', 'Centros de custo (abre a listagem Ge_40_10)'),
 (4, 4, 'Ge_46_00', 'Extrato de conta');

-- Help texts (padrao.Ge_61_00).
INSERT INTO ajuda (programa, titulo, conteudo) VALUES
 ('Fi_20_00', 'Retorno bancario - contas a receber', 'Abra o arquivo de retorno enviado pelo banco (CNAB 240 ou 400). Os titulos localizados e pagos ficam em verde; marque os que deseja baixar, escolha a conta de destino e clique em Baixar. Titulos em vermelho ja foram baixados e em amarelo nao foram localizados.'),
 ('Fi_22_00', 'Retorno bancario - contas a pagar', 'Abra o arquivo de retorno de pagamentos enviado pelo banco. As linhas com ocorrencia BW (pagamento efetuado) podem ser baixadas; marque-as e clique em Baixar para registrar o pagamento na conta padrao (parametro 61).'),
 ('Fa_11_00', 'Abertura de caixa', 'Informe o caixa e a data de abertura. Sem um caixa aberto para a data nao e possivel lancar recebimentos de pedidos.'),
 ('Ge_22_00', 'Devolucao e copia de pedidos', 'Informe o numero do pedido ou do cupom para copiar seus itens para um novo pedido ou para registrar a devolucao das mercadorias.');

-- Lookups. 25 (and 4) payment types, 31 posting histories, 17 registration/account types,
-- 33 account situations, 35 account groups, 28 order types.
INSERT INTO tabelasitens (tabela_id, item, descricao) VALUES
 (25, 1, 'DINHEIRO'), (25, 2, 'CHEQUE'), (25, 3, 'CARTAO DE CREDITO'), (25, 4, 'CARTAO DE DEBITO'),
 (25, 5, 'PIX'), (25, 8, 'BOLETO BANCARIO'),
 (4, 1, 'DINHEIRO'), (4, 2, 'CHEQUE'), (4, 3, 'CARTAO DE CREDITO'), (4, 4, 'CARTAO DE DEBITO'),
 (4, 5, 'PIX'), (4, 8, 'BOLETO BANCARIO'),
 (31, 1, 'VENDA'), (31, 2, 'RECEBIMENTO'), (31, 3, 'PAGAMENTO'), (31, 5, 'TRANSFERENCIA'),
 (31, 6, 'COMPRA A PRAZO'), (31, 8, 'DEPOSITO'), (31, 10, 'JUROS'), (31, 11, 'DESCONTO'),
 (31, 12, 'TARIFA BANCARIA'), (31, 17, 'ESTORNO'), (31, 23, 'SUPRIMENTO DE CAIXA'), (31, 24, 'SANGRIA DE CAIXA'),
 (17, 1, 'CLIENTE'), (17, 2, 'FORNECEDOR'), (17, 4, 'VENDEDOR'), (17, 10, 'OPERADORA DE CARTAO'), (17, 11, 'BANCO / CAIXA'),
 (33, 0, 'NORMAL'), (33, 1, 'CLIENTES'), (33, 2, 'FORNECEDORES'), (33, 3, 'BANCOS E CAIXAS'), (33, 4, 'RESULTADO'),
 (33, 5, 'CARTOES'), (33, 6, 'JUROS'), (33, 7, 'DESCONTOS'), (33, 8, 'TARIFAS'),
 (35, 1, 'ATIVO'), (35, 2, 'PASSIVO'), (35, 3, 'RECEITAS'), (35, 4, 'DESPESAS'), (35, 7, 'BANCOS'),
 (28, 1, '01 - VENDA'), (28, 2, '02 - ORCAMENTO'), (28, 12, '12 - DEVOLUCAO');

-- Company parameters (item: meaning).
INSERT INTO empresa_parametro (empresa_id, item, campo_valor, campo_string, status, usuario, grupo, tabela) VALUES
 (1, 5, 1004, '', false, 4, 1, 2),        -- order number sequence; status = lot control
 (1, 9, 1, '', false, 4, 1, 2),           -- default seller (seller numero); status false = commission
 (1, 11, 6, '', false, 4, 1, 2),          -- default client (diversos CONSUMIDOR)
 (1, 16, 1, '', true, 4, 1, 2),           -- stock write-off on sale
 (1, 19, 20, '', false, 4, 1, 2),         -- last corrente number / nrocomum handed out
 (1, 20, 1, '', false, 4, 1, 2),          -- order item sort
 (1, 22, 30, '', false, 4, 1, 2),         -- days overdue before a client is blocked
 (1, 23, 3201, '3201', false, 4, 1, 2),   -- default interest account
 (1, 24, 4201, '4201', false, 4, 1, 2),   -- default discount account
 (1, 25, 3101, '', false, 4, 1, 2),       -- default sales credit account
 (1, 26, 1001, '', false, 4, 1, 2),       -- default cash settlement account
 (1, 27, 1101, '', false, 4, 1, 2),       -- default receivable settlement account (CNAB return)
 (1, 29, 2, '', false, 4, 1, 2),          -- price decimals
 (1, 30, 0, '', false, 4, 1, 2),
 (1, 32, 0, '', true, 4, 1, 2),           -- sells with zero stock
 (1, 33, 0, '', false, 4, 1, 2),          -- groups repeated items in the order
 (1, 34, 0, 'OBRIGADO PELA PREFERENCIA', false, 4, 1, 2), -- order footer text
 (1, 35, 0, '', false, 4, 1, 2),
 (1, 36, 0, '', false, 4, 1, 2),          -- fiscal printer (0 = none)
 (1, 37, 10, '', false, 4, 1, 2),         -- maximum discount %
 (1, 38, 12, '', false, 4, 1, 2),         -- maximum instalments
 (1, 48, 0, '', false, 4, 1, 2),
 (1, 53, 2, '', false, 4, 1, 2),          -- quantity decimals
 (1, 61, 2101, '', false, 4, 1, 2),       -- default payable settlement account (Fi_22_00)
 (1, 66, 0, '', false, 4, 1, 2),          -- allows a blocked client
 (1, 67, 2, '30', false, 4, 1, 2),        -- payment plan type (2 = interval in days)
 (1, 125, 0, '', false, 4, 1, 2);

-- Payment types the company accepts (Fi_02_00).
INSERT INTO empresa_pagamentos (empresa_id, item, opcao) VALUES
 (1, 1, true), (1, 2, true), (1, 3, true), (1, 4, true), (1, 5, true), (1, 8, true);

INSERT INTO mensagens (empresa_id, tipo, numero, descricao) VALUES
 (1, '27', 1, '1|BOLETO BANCARIO|0|999999'),
 (1, '7', 1, 'PEDIDO SUJEITO A CONFIRMACAO DE ESTOQUE'),
 (1, '18', 1, 'DEVOLUCAO DE MERCADORIA');

-- Banks and the company's bank accounts.
INSERT INTO banco (record_id, banco, nome, agencia, dig_agencia, conta, dig_conta) VALUES
 (1, '001', 'BANCO DO BRASIL S.A.', '1234', '5', '98765', '0'),
 (2, '341', 'ITAU UNIBANCO S.A.', '0001', '', '12345', '6'),
 (3, '104', 'CAIXA ECONOMICA FEDERAL', '0002', '', '55555', '1');
SELECT setval('banco_record_id_seq', 3);

INSERT INTO empresa_bancos (empresa_id, auxiliar, banco, agencia, conta, chave_pix, tipo_chave_pix) VALUES
 (1, 1002, '001', '1234', '98765', '11222333000181', 2);

INSERT INTO diversos_bancos (empresa_id, cliente_id, banco, agencia, dig_agencia, conta, dig_conta) VALUES
 (1, 4, '341', '0001', '', '12345', '6');

-- Payment plans.
INSERT INTO planos_pagamento (record_id, empresa_id, plano, descricao, juro, desconto, web) VALUES
 (1, 1, 1, 'A VISTA', 0, 0, false),
 (2, 1, 2, '30/60 DIAS', 1.50, 0, false);
SELECT setval('planos_pagamento_record_id_seq', 2);
INSERT INTO planos_condicoes (plano_id, plano, dias) VALUES (1, 1, 0), (2, 2, 30), (2, 2, 60);

INSERT INTO contatitulos (empresa, conta, tipo, titulos) VALUES (1, 1101, 2, 5), (1, 1002, 2, 5);

INSERT INTO moedas (empresa_id, de, valor) VALUES (1, 2, 5.25);

-- Chart of accounts: synthetic groups (plano) and analytic accounts (contas.filho = plano id).
INSERT INTO plano (record_id, empresa_id, descricao) VALUES
 (1, 1, 'ATIVO'), (2, 1, 'PASSIVO'), (3, 1, 'RECEITAS'), (4, 1, 'DESPESAS');
SELECT setval('plano_record_id_seq', 4);

INSERT INTO contas (empresa_id, descricao, auxiliar, filho, sub_conta, tipo, titulos, situacao, grupo, contabil, financeiro, padrao) VALUES
 (1, 'CAIXA GERAL', 1001, 1, false, 11, false, 3, 7, true, true, true),
 (1, 'BANCO DO BRASIL C/C', 1002, 1, false, 11, false, 3, 7, true, true, false),
 (1, 'CLIENTES A RECEBER', 1101, 1, true, 1, true, 1, 1, true, true, true),
 (1, 'CARTAO DE CREDITO A RECEBER', 1201, 1, true, 10, true, 5, 1, true, true, false),
 (1, 'CARTAO DE DEBITO A RECEBER', 1202, 1, true, 10, true, 5, 1, true, true, false),
 (1, 'FORNECEDORES A PAGAR', 2101, 2, true, 2, true, 2, 2, true, true, true),
 (1, 'CAPITAL SOCIAL', 2201, 2, false, 0, false, 0, 2, true, false, false),
 (1, 'VENDAS DE MERCADORIAS', 3101, 3, false, 0, false, 4, 3, true, true, true),
 (1, 'JUROS RECEBIDOS', 3201, 3, false, 0, false, 6, 3, true, true, false),
 (1, 'DESPESAS GERAIS', 4101, 4, false, 0, false, 4, 4, true, true, false),
 (1, 'DESCONTOS CONCEDIDOS', 4201, 4, false, 0, false, 7, 4, true, true, false),
 (1, 'TARIFAS BANCARIAS', 4301, 4, false, 0, false, 8, 4, true, true, false);

-- Cost centres: a tree whose root (filho 0) is the whole company; filho = the parent's record_id,
-- grupo = the level.
INSERT INTO centro_custo (empresa_id, auxiliar, descricao, filho, grupo) VALUES
 (1, 9, 'EMPRESA', 0, 0),
 (1, 1, 'ADMINISTRATIVO', 1, 1),
 (1, 2, 'COMERCIAL', 1, 1);

-- Products.
INSERT INTO unidade (record_id, abreviado, descricao, quantidade) VALUES (1, 'UN', 'UNIDADE', 1), (2, 'CX', 'CAIXA', 12);
SELECT setval('unidade_record_id_seq', 2);
INSERT INTO cfo (cfo, descricao) VALUES ('5102', 'VENDA DE MERCADORIA ADQUIRIDA'), ('1102', 'COMPRA PARA COMERCIALIZACAO');
INSERT INTO estados (record_id, uf, nome) VALUES (1, 'SP', 'SAO PAULO'), (2, 'PR', 'PARANA');
SELECT setval('estados_record_id_seq', 2);
INSERT INTO cidades (estado_id, nome_cidade, codigo_municipio) VALUES (1, 'SAO PAULO', '3550308'), (2, 'CURITIBA', '4106902'), (1, 'JUNDIAI', '3525904');
INSERT INTO empresa_grade_itens (empresa_id, tipo, numero, descricao) VALUES (1, 1, 1, 'UNICO');

INSERT INTO estoque (record_id, empresa_id, codigo, nome, situacao, tipo, unidade, medida_entrada, medida_saida, quantidade, qtd_estocagem, minimo, maximo, custo_medio, custo_mercadoria, aliquota, icmsv, cf, cf_codigo, cfo_entrada, cfo_saida, marca, moeda) VALUES
 (1, 1, '0001', 'PARAFUSO SEXTAVADO 10MM', true, 1, 1, 2, 1, 500, 1, 50, 2000, 0.35, 0.35, 18, 18, '73181500', '73181500', '1102', '5102', 'GAMA', 1),
 (2, 1, '0002', 'PORCA SEXTAVADA 10MM', true, 1, 1, 2, 1, 800, 1, 50, 2000, 0.15, 0.15, 18, 18, '73181600', '73181600', '1102', '5102', 'GAMA', 1);
SELECT setval('estoque_record_id_seq', 2);
INSERT INTO estoque_venda (empresa_id, codigo, tabela, valor) VALUES (1, '0001', 1, 1.20), (1, '0002', 1, 0.60);

-- Cash registers: yesterday's is closed (status false), today's is open (status true).
INSERT INTO caixa (record_id, empresa_id, abertura_dia, usuario, descricao, status) VALUES
 (1, 1, CURRENT_DATE - 1, 'CAIXA1', 'CAIXA 01', false),
 (2, 1, CURRENT_DATE, 'CAIXA1', 'CAIXA 01', true);
SELECT setval('caixa_record_id_seq', 2);

-- Orders 1000-1004 (1000-1002 on credit, 1003/1004 paid at the register today).
INSERT INTO pedido (empresa_id, pedido, uso, tipo, emissao, entrega, hora, cliente_id, cgc_cic, vendedor, itens, situacao, caixa, cfo, tabela, plano_pagamento, plano_pagamento_id, cambio) VALUES
 (1, 1000, 1, 1, CURRENT_DATE - 30, CURRENT_DATE - 30, '09:00', 2, '22.333.444/0001-05', 1, 1, true, 0, '5102', 1, 2, 2, 1),
 (1, 1001, 1, 1, CURRENT_DATE - 20, CURRENT_DATE - 20, '10:00', 2, '22.333.444/0001-05', 1, 2, true, 1, '5102', 1, 2, 2, 1),
 (1, 1002, 1, 1, CURRENT_DATE - 10, CURRENT_DATE - 10, '11:00', 3, '123.456.789-09', 1, 1, true, 1, '5102', 1, 2, 2, 1),
 (1, 1003, 1, 1, CURRENT_DATE, CURRENT_DATE, '09:30', 6, '99999', 1, 1, true, 2, '5102', 1, 1, 1, 1),
 (1, 1004, 1, 1, CURRENT_DATE, CURRENT_DATE, '09:45', 2, '22.333.444/0001-05', 1, 1, true, 2, '5102', 1, 1, 1, 1);

INSERT INTO pedido_item (empresa_id, pedido, uso, item, status, tipo, codigo, produto, produto_id, estoque_id, unidade, unidade_nro, quantidade, unitario, cfo, marca) VALUES
 (1, 1000, 1, 1, true, 1, '0001', 'PARAFUSO SEXTAVADO 10MM', 1, 1, 'UN', 1, 333.33, 1.20, '5102', 'GAMA'),
 (1, 1001, 1, 1, true, 1, '0001', 'PARAFUSO SEXTAVADO 10MM', 1, 1, 'UN', 1, 1000, 1.20, '5102', 'GAMA'),
 (1, 1001, 1, 2, true, 1, '0002', 'PORCA SEXTAVADA 10MM', 2, 2, 'UN', 1, 500, 0.60, '5102', 'GAMA'),
 (1, 1002, 1, 1, true, 1, '0002', 'PORCA SEXTAVADA 10MM', 2, 2, 'UN', 1, 1416.67, 0.60, '5102', 'GAMA'),
 (1, 1003, 1, 1, true, 1, '0001', 'PARAFUSO SEXTAVADO 10MM', 1, 1, 'UN', 1, 208.33, 1.20, '5102', 'GAMA'),
 (1, 1004, 1, 1, true, 1, '0002', 'PORCA SEXTAVADA 10MM', 2, 2, 'UN', 1, 300, 0.60, '5102', 'GAMA');

INSERT INTO comissao (empresa_id, pedido, vendedor, comissao, valor) VALUES
 (1, 1001, 1, 3, 45.00),
 (1, 1002, 1, 3, 25.50);

-- Ledger postings (corrente) and their links (contrapartida).
INSERT INTO corrente (empresa_id, numero, nrocomum, data, hora, historico_id, historico, complemento, valor, status, situacao, contra, caixa_id, auxiliar_conta, nome_conta, diversos_id, tipo, pedido, titulo, baixa) VALUES
 -- 1: opening deposit of the capital in the bank
 (1, 1, 1, CURRENT_DATE - 40, '08:00', 8, 'DEPOSITO', 'INTEGRALIZACAO DE CAPITAL', 5000.00, true, true, true, -1, 1002, 'BANCO DO BRASIL C/C', 0, 1, 0, 0, 0),
 (1, 2, 1, CURRENT_DATE - 40, '08:00', 8, 'DEPOSITO', 'INTEGRALIZACAO DE CAPITAL', -5000.00, true, true, false, -1, 2201, 'CAPITAL SOCIAL', 0, 1, 0, 0, 0),
 -- 3: sale on credit, order 1001, title 5001
 (1, 3, 3, CURRENT_DATE - 20, '10:00', 1, 'VENDA A PRAZO', 'PEDIDO 1001', 1500.00, true, true, false, 1, 1101, 'CLIENTE ALFA LTDA', 2, 8, 1001, 0, 0),
 (1, 4, 3, CURRENT_DATE - 20, '10:00', 1, 'VENDA A PRAZO', 'PEDIDO 1001', -1500.00, true, true, true, 1, 3101, 'VENDAS DE MERCADORIAS', 0, 8, 1001, 0, 0),
 -- 5: sale on credit, order 1002, title 5002
 (1, 5, 5, CURRENT_DATE - 10, '11:00', 1, 'VENDA A PRAZO', 'PEDIDO 1002', 850.00, true, true, false, 1, 1101, 'CLIENTE BETA', 3, 8, 1002, 0, 0),
 (1, 6, 5, CURRENT_DATE - 10, '11:00', 1, 'VENDA A PRAZO', 'PEDIDO 1002', -850.00, true, true, true, 1, 3101, 'VENDAS DE MERCADORIAS', 0, 8, 1002, 0, 0),
 -- 7: purchase on credit, title 7001
 (1, 7, 7, CURRENT_DATE - 15, '14:00', 6, 'COMPRA A PRAZO', 'NF 45871', -2300.00, true, true, false, -1, 2101, 'FORNECEDOR GAMA S/A', 4, 8, 0, 0, 0),
 (1, 8, 7, CURRENT_DATE - 15, '14:00', 6, 'COMPRA A PRAZO', 'NF 45871', 2300.00, true, true, true, -1, 4101, 'DESPESAS GERAIS', 0, 8, 0, 0, 0),
 -- 9: purchase on credit, title 7002
 (1, 9, 9, CURRENT_DATE - 8, '15:00', 6, 'COMPRA A PRAZO', 'NF 45990', -640.00, true, true, false, -1, 2101, 'FORNECEDOR GAMA S/A', 4, 8, 0, 0, 0),
 (1, 10, 9, CURRENT_DATE - 8, '15:00', 6, 'COMPRA A PRAZO', 'NF 45990', 640.00, true, true, true, -1, 4101, 'DESPESAS GERAIS', 0, 8, 0, 0, 0),
 -- 11: older sale on credit, title 5000
 (1, 11, 11, CURRENT_DATE - 30, '09:00', 1, 'VENDA A PRAZO', 'PEDIDO 1000', 400.00, true, true, false, -1, 1101, 'CLIENTE ALFA LTDA', 2, 8, 1000, 0, 0),
 (1, 12, 11, CURRENT_DATE - 30, '09:00', 1, 'VENDA A PRAZO', 'PEDIDO 1000', -400.00, true, true, true, -1, 3101, 'VENDAS DE MERCADORIAS', 0, 8, 1000, 0, 0),
 -- 13: settlement of title 5000 into the bank (titulo = titulos.record_id 1)
 (1, 13, 13, CURRENT_DATE - 12, '10:30', 2, 'RECEBIMENTO', 'TITULO 5000', 400.00, true, true, true, -1, 1002, 'BANCO DO BRASIL C/C', 0, 1, 1000, 0, 1),
 (1, 14, 13, CURRENT_DATE - 12, '10:30', 2, 'RECEBIMENTO', 'TITULO 5000', -400.00, true, true, false, -1, 1101, 'CLIENTE ALFA LTDA', 2, 8, 1000, 1, 1),
 -- 15: expense paid from the cash register
 (1, 15, 15, CURRENT_DATE - 5, '16:00', 3, 'PAGAMENTO', 'MATERIAL DE LIMPEZA', 120.00, true, true, false, -1, 4101, 'DESPESAS GERAIS', 0, 1, 0, 0, 0),
 (1, 16, 15, CURRENT_DATE - 5, '16:00', 3, 'PAGAMENTO', 'MATERIAL DE LIMPEZA', -120.00, true, true, true, -1, 1001, 'CAIXA GERAL', 0, 1, 0, 0, 0),
 -- 17: bank fee
 (1, 17, 17, CURRENT_DATE - 3, '08:00', 12, 'TARIFA BANCARIA', 'TARIFA DE MANUTENCAO', 35.90, true, true, false, -1, 4301, 'TARIFAS BANCARIAS', 0, 1, 0, 0, 0),
 (1, 18, 17, CURRENT_DATE - 3, '08:00', 12, 'TARIFA BANCARIA', 'TARIFA DE MANUTENCAO', -35.90, true, true, true, -1, 1002, 'BANCO DO BRASIL C/C', 0, 1, 0, 0, 0),
 -- 19: cash sales of today's register (orders 1003 and 1004)
 (1, 19, 19, CURRENT_DATE, '09:30', 1, 'VENDA A VISTA', 'PEDIDO 1003', 250.00, true, true, true, 2, 1001, 'CAIXA GERAL', 0, 1, 1003, 0, 0),
 (1, 20, 19, CURRENT_DATE, '09:30', 1, 'VENDA A VISTA', 'PEDIDO 1003', -250.00, true, true, false, 2, 3101, 'VENDAS DE MERCADORIAS', 6, 1, 1003, 0, 0);

INSERT INTO contrapartida (empresa_id, conta, contra, nrocomum)
SELECT a.empresa_id, a.numero, b.numero, a.nrocomum
FROM corrente a JOIN corrente b ON b.empresa_id = a.empresa_id AND b.nrocomum = a.nrocomum AND b.numero <> a.numero;

INSERT INTO centro_custo_m (empresa_id, auxiliar, auxiliar_c, data, id_pedido, nrocomum, pedido, quantidade, tipo, valor) VALUES
 -- title 7001 is split over two cost centres
 (1, 1, 4101, CURRENT_DATE - 15, 0, 7, 0, 1, 2, 1500.00),
 (1, 2, 4101, CURRENT_DATE - 15, 0, 7, 0, 1, 2, 800.00),
 (1, 1, 4101, CURRENT_DATE - 8, 0, 9, 0, 1, 2, 640.00),
 (1, 2, 4101, CURRENT_DATE - 5, 0, 15, 0, 1, 2, 120.00),
 (1, 1, 4301, CURRENT_DATE - 3, 0, 17, 0, 1, 3, 35.90),
 -- tipo 4: planned amounts of the cost centres (read by Ge_40_00)
 (1, 1, 4101, CURRENT_DATE, 0, 0, 0, 1, 4, 3500.00),
 (1, 2, 4101, CURRENT_DATE, 0, 0, 0, 1, 4, 500.00);

-- Titles: origem = corrente.numero of the main entry. posicao true = receivable, false = payable.
INSERT INTO titulos (record_id, empresa_id, titulo, origem, nrocomum, vencimento, valor, saldo, baixas, posicao, situacao, sispag, complemento) VALUES
 (1, 1, 5000, 11, 11, CURRENT_DATE - 15, 400.00, 0, 1, true, true, true, 'PEDIDO 1000 - PARCELA 1/1'),
 (2, 1, 5001, 3, 3, CURRENT_DATE + 10, 1500.00, 1500.00, 0, true, true, true, 'PEDIDO 1001 - PARCELA 1/1'),
 (3, 1, 5002, 5, 5, CURRENT_DATE + 20, 850.00, 850.00, 0, true, true, true, 'PEDIDO 1002 - PARCELA 1/1'),
 (4, 1, 7001, 7, 7, CURRENT_DATE + 5, 2300.00, 2300.00, 0, false, true, true, 'NF 45871 - PARCELA 1/1'),
 (5, 1, 7002, 9, 9, CURRENT_DATE + 15, 640.00, 640.00, 0, false, true, true, 'NF 45990 - PARCELA 1/1');
SELECT setval('titulos_record_id_seq', 5);

-- Bank slips sent (remittance 'RM'): modelo 'C' collection of receivables, 'P' payments.
INSERT INTO sispag (empresa_id, tipo, modelo, titulo, cliente_id, nome, vencimento, valor, remessa, data, banco, agencia, conta, carteira, pendente, retorno_erro, baixado, nosso_numero, linha_digitavel, codigo_barra_num) VALUES
 (1, 'RM', 'C', 5000, 2, 'CLIENTE ALFA LTDA', CURRENT_DATE - 15, 400.00, 1, CURRENT_DATE - 30, '001', '1234', '98765', '17', false, false, true, '0000005000', '', ''),
 (1, 'RM', 'C', 5001, 2, 'CLIENTE ALFA LTDA', CURRENT_DATE + 10, 1500.00, 2, CURRENT_DATE - 20, '001', '1234', '98765', '17', false, false, false, '0000005001', '', ''),
 (1, 'RM', 'C', 5002, 3, 'CLIENTE BETA', CURRENT_DATE + 20, 850.00, 3, CURRENT_DATE - 10, '001', '1234', '98765', '17', false, false, false, '0000005002', '', ''),
 (1, 'RM', 'P', 7001, 4, 'FORNECEDOR GAMA S/A', CURRENT_DATE + 5, 2300.00, 4, CURRENT_DATE - 14, '341', '0001', '12345', '', false, false, false, '', '', ''),
 (1, 'RM', 'P', 7002, 4, 'FORNECEDOR GAMA S/A', CURRENT_DATE + 15, 640.00, 4, CURRENT_DATE - 7, '341', '0001', '12345', '', false, false, false, '', '', '');

-- Cash movements: one per title (caixa_movimento.titulo = titulos.titulo) and today's register sales.
INSERT INTO caixa_movimento (empresa_id, caixa_id, tipo, historico, data, hora, vencimento, valor, pedido, uso, status, numero, nrocomum, titulo, parcela, parcelas, auxiliar, diversos_id, nome_conta, cnpj_cic, complemento, banco, nosso_numero) VALUES
 (1, -1, 8, 1, CURRENT_DATE - 30, '09:00', CURRENT_DATE - 15, 400.00, 1000, 1, false, 11, 11, 5000, 1, 1, 1101, 2, 'CLIENTE ALFA LTDA', '22.333.444/0001-05', 'PEDIDO 1000', '001', '0000005000'),
 (1, 1, 8, 1, CURRENT_DATE - 20, '10:00', CURRENT_DATE + 10, 1500.00, 1001, 1, false, 3, 3, 5001, 1, 1, 1101, 2, 'CLIENTE ALFA LTDA', '22.333.444/0001-05', 'PEDIDO 1001', '001', '0000005001'),
 (1, 1, 8, 1, CURRENT_DATE - 10, '11:00', CURRENT_DATE + 20, 850.00, 1002, 1, false, 5, 5, 5002, 1, 1, 1101, 3, 'CLIENTE BETA', '123.456.789-09', 'PEDIDO 1002', '001', '0000005002'),
 (1, -1, 8, 6, CURRENT_DATE - 15, '14:00', CURRENT_DATE + 5, 2300.00, 0, 1, false, 7, 7, 7001, 1, 1, 2101, 4, 'FORNECEDOR GAMA S/A', '33.444.555/0001-10', 'NF 45871', '341', ''),
 (1, -1, 8, 6, CURRENT_DATE - 8, '15:00', CURRENT_DATE + 15, 640.00, 0, 1, false, 9, 9, 7002, 1, 1, 2101, 4, 'FORNECEDOR GAMA S/A', '33.444.555/0001-10', 'NF 45990', '341', ''),
 (1, 2, 1, 1, CURRENT_DATE, '09:30', CURRENT_DATE, 250.00, 1003, 1, false, 19, 19, 0, 1, 1, 1001, 6, 'CONSUMIDOR', '99999', 'PEDIDO 1003', '', ''),
 (1, 2, 3, 1, CURRENT_DATE, '09:45', CURRENT_DATE + 30, 180.00, 1004, 1, false, 0, 0, 0, 1, 1, 1201, 2, 'CLIENTE ALFA LTDA', '22.333.444/0001-05', 'PEDIDO 1004', '', '');

-- A second register open today (Fa_16_00 moves orders between the registers of a day).
INSERT INTO caixa (record_id, empresa_id, abertura_dia, usuario, descricao, status) VALUES
 (3, 1, CURRENT_DATE, 'CAIXA2', 'CAIXA 02', true);
SELECT setval('caixa_record_id_seq', 3);

-- Fa_27_00's dot-matrix slips: item 54 names the printer (a file in the program's working folder stands
-- in for it and keeps every slip), item 63 the payment place and instructions 1 to 6, each followed by '|'.
INSERT INTO empresa_parametro (empresa_id, item, campo_valor, campo_string, status, usuario, grupo, tabela) VALUES
 (1, 54, 0, 'impressora_matricial', false, 4, 1, 2),
 (1, 63, 0, 'PAGAVEL EM QUALQUER BANCO ATE O VENCIMENTO|APOS O VENCIMENTO COBRAR MULTA DE 2%||||||', false, 4, 1, 2);

-- Settlement of titles (Fi_02_00 / Fi_02_20), their reversal (Fi_04_00) and title maintenance (Fi_23_00).
-- Parameters 87 (interest/discount percentages, off) and 107 (unblock paying clients, off), which Fi_02_00
-- would otherwise insert when it opens. More open receivables: CLIENTE BETA 5101 (300,00, overdue, already
-- settled in part: 100,00 + 2,00 interest into the cash account) and 5102 (450,00), CLIENTE ALFA 5103 (200,00).
-- Ledger numbers 101-109, due dates outside the next 30 days.
INSERT INTO empresa_parametro (empresa_id, item, campo_valor, campo_string, status, usuario, grupo, tabela) VALUES
 (1, 87, 0, '0,00|0|0,00|0|false|true|0', false, 4, 1, 2),
 (1, 107, 0, '', false, 4, 1, 2);
UPDATE empresa_parametro SET campo_valor = GREATEST(campo_valor, 120) WHERE empresa_id = 1 AND item = 19;

INSERT INTO corrente (empresa_id, numero, nrocomum, data, hora, historico_id, historico, complemento, valor, status, situacao, contra, caixa_id, auxiliar_conta, nome_conta, diversos_id, tipo, pedido, titulo, baixa) VALUES
 -- 101: sale on credit, title 5101
 (1, 101, 101, CURRENT_DATE - 25, '09:00', 1, 'VENDA A PRAZO', 'NF 310', 300.00, true, true, false, -1, 1101, 'CLIENTE BETA', 3, 8, 0, 0, 0),
 (1, 102, 101, CURRENT_DATE - 25, '09:00', 1, 'VENDA A PRAZO', 'NF 310', -300.00, true, true, true, -1, 3101, 'VENDAS DE MERCADORIAS', 0, 8, 0, 0, 0),
 -- 103: part of title 5101 (titulos.record_id 101) received in cash, 100,00 + 2,00 interest
 (1, 103, 103, CURRENT_DATE - 18, '14:00', 2, 'RECEBIMENTO', 'BAIXA DE TITULOS', 102.00, true, true, true, -1, 1001, 'CAIXA GERAL', 0, 1, 0, 0, 1),
 (1, 104, 103, CURRENT_DATE - 18, '14:00', 2, 'RECEBIMENTO', 'BAIXA DO TITULO 5101', -100.00, true, true, false, -1, 1101, 'CLIENTE BETA', 3, 1, 0, 101, 1),
 (1, 105, 103, CURRENT_DATE - 18, '14:00', 10, 'JUROS', 'BAIXA DO TITULO 5101', -2.00, true, true, false, -1, 3201, 'JUROS RECEBIDOS', 3, 1, 0, 101, 1),
 -- 106: sale on credit, title 5102
 (1, 106, 106, CURRENT_DATE - 6, '10:00', 1, 'VENDA A PRAZO', 'NF 322', 450.00, true, true, false, -1, 1101, 'CLIENTE BETA', 3, 8, 0, 0, 0),
 (1, 107, 106, CURRENT_DATE - 6, '10:00', 1, 'VENDA A PRAZO', 'NF 322', -450.00, true, true, true, -1, 3101, 'VENDAS DE MERCADORIAS', 0, 8, 0, 0, 0),
 -- 108: sale on credit, title 5103
 (1, 108, 108, CURRENT_DATE - 3, '11:00', 1, 'VENDA A PRAZO', 'NF 330', 200.00, true, true, false, -1, 1101, 'CLIENTE ALFA LTDA', 2, 8, 0, 0, 0),
 (1, 109, 108, CURRENT_DATE - 3, '11:00', 1, 'VENDA A PRAZO', 'NF 330', -200.00, true, true, true, -1, 3101, 'VENDAS DE MERCADORIAS', 0, 8, 0, 0, 0);

INSERT INTO contrapartida (empresa_id, conta, contra, nrocomum)
SELECT a.empresa_id, a.numero, b.numero, a.nrocomum
FROM corrente a JOIN corrente b ON b.empresa_id = a.empresa_id AND b.nrocomum = a.nrocomum AND b.numero <> a.numero
WHERE a.nrocomum BETWEEN 101 AND 109;

INSERT INTO titulos (record_id, empresa_id, titulo, origem, nrocomum, vencimento, valor, saldo, baixas, posicao, situacao, sispag, complemento) VALUES
 (101, 1, 5101, 101, 101, CURRENT_DATE - 5, 300.00, 200.00, 1, true, true, false, 'NF 310 - PARCELA 1/1'),
 (102, 1, 5102, 106, 106, CURRENT_DATE + 45, 450.00, 450.00, 0, true, true, false, 'NF 322 - PARCELA 1/1'),
 (103, 1, 5103, 108, 108, CURRENT_DATE + 50, 200.00, 200.00, 0, true, true, false, 'NF 330 - PARCELA 1/1');
SELECT setval('titulos_record_id_seq', (SELECT MAX(record_id) FROM titulos));

INSERT INTO caixa_movimento (empresa_id, caixa_id, tipo, historico, data, hora, vencimento, valor, pedido, uso, status, numero, nrocomum, titulo, parcela, parcelas, auxiliar, diversos_id, nome_conta, cnpj_cic, complemento) VALUES
 (1, -1, 8, 1, CURRENT_DATE - 25, '09:00', CURRENT_DATE - 5, 300.00, 0, 1, false, 101, 101, 5101, 1, 1, 1101, 3, 'CLIENTE BETA', '123.456.789-09', 'NF 310'),
 (1, -1, 1, 2, CURRENT_DATE - 18, '14:00', CURRENT_DATE - 18, 102.00, 0, 1, true, 103, 103, 0, 1, 1, 1001, 3, 'CLIENTE BETA', '123.456.789-09', 'RECEBIMENTO DE TITULOS 5101'),
 (1, -1, 8, 1, CURRENT_DATE - 6, '10:00', CURRENT_DATE + 45, 450.00, 0, 1, false, 106, 106, 5102, 1, 1, 1101, 3, 'CLIENTE BETA', '123.456.789-09', 'NF 322'),
 (1, -1, 8, 1, CURRENT_DATE - 3, '11:00', CURRENT_DATE + 50, 200.00, 0, 1, false, 108, 108, 5103, 1, 1, 1101, 2, 'CLIENTE ALFA LTDA', '22.333.444/0001-05', 'NF 330');

-- Cash desk (Fa_10_10), payment entry (Fa_10_11, Fa_10_11_1) and payment programming (Fi_26_00).
-- Payment types of caixa_movimento.tipo (tabelasitens 25) by the numbers the cash desk gives them:
-- 1 cash, 2 debit card, 3 credit card, 4 cheque, 5 store credit, 6 bank slip, 8 duplicata, 30 PIX.
UPDATE tabelasitens SET descricao = 'CARTAO DE DEBITO' WHERE tabela_id = 25 AND item = 2;
UPDATE tabelasitens SET descricao = 'CHEQUE' WHERE tabela_id = 25 AND item = 4;
UPDATE tabelasitens SET descricao = 'CREDIARIO' WHERE tabela_id = 25 AND item = 5;
UPDATE tabelasitens SET descricao = 'DUPLICATA' WHERE tabela_id = 25 AND item = 8;
INSERT INTO tabelasitens (tabela_id, item, descricao) VALUES (25, 6, 'BOLETO BANCARIO'), (25, 30, 'PIX');
-- Fa_11_00 opens a register for a day from the cash desk. Fa_10_11 and Fi_26_00 are opened by the
-- screens that hand them a payment (Fa_10_10 ...), not from the program list.
INSERT INTO menus_itens (menu_id, ordem, programa, descricao) VALUES (1, 6, 'Fa_11_00', 'Abertura de caixa');
DELETE FROM menus_itens WHERE programa IN ('Fa_10_11', 'Fi_26_00');
-- Payment form rules (mensagens 27: plan id | the plan's days | from value | to value): plan 2
-- (30/60 days) is offered from 500,00 on.
UPDATE mensagens SET descricao = '2|30/60|500|999999' WHERE empresa_id = 1 AND tipo = '27';
-- Instalments of the payment entry: up to 12 (item 38); PIX: 60 s of waiting, production (item 109).
INSERT INTO empresa_parametro (empresa_id, item, campo_valor, campo_string, status, usuario, grupo, tabela) VALUES
 (1, 109, 60, '1', false, 4, 0, 1);
-- A Santander account with the company's PIX key (the bank's PIX service: stubs/PixBanco).
INSERT INTO banco (record_id, banco, nome, agencia, dig_agencia, conta, dig_conta) VALUES (4, '033', 'BANCO SANTANDER S.A.', '0003', '', '13000123', '4');
SELECT setval('banco_record_id_seq', 4);
INSERT INTO contas (empresa_id, descricao, auxiliar, filho, sub_conta, tipo, titulos, situacao, grupo, contabil, financeiro, padrao) VALUES
 (1, 'BANCO SANTANDER C/C', 1003, 1, false, 11, false, 3, 7, true, true, false);
INSERT INTO empresa_bancos (empresa_id, auxiliar, banco, agencia, conta, chave_pix, tipo_chave_pix) VALUES
 (1, 1003, '033', '0003', '13000123', 'pix@empresademo.com.br', 4);
-- Order 1005, open, for CLIENTE ALFA: 10 x 15,00 and 2 x 25,00 with 10% IPI (the nut's rate, set below) and 5,00 of
-- ICMS-ST: 200,00 of goods + 10,00 of taxes = 210,00.
INSERT INTO pedido (empresa_id, pedido, uso, tipo, emissao, entrega, hora, cliente_id, cgc_cic, vendedor, itens, situacao, caixa, cfo, tabela, plano_pagamento, plano_pagamento_id, cambio) VALUES
 (1, 1005, 1, 1, CURRENT_DATE, CURRENT_DATE, '10:15', 2, '22.333.444/0001-05', 1, 2, true, 0, '5102', 1, 1, 1, 1);
INSERT INTO pedido_item (empresa_id, pedido, uso, item, status, tipo, codigo, produto, produto_id, estoque_id, unidade, unidade_nro, quantidade, unitario, ipi, icms_st, aliquota, cfo, marca) VALUES
 (1, 1005, 1, 1, true, 1, '0001', 'PARAFUSO SEXTAVADO 10MM', 1, 1, 'UN', 1, 10, 15.00, 0, 0, 18, '5102', 'GAMA'),
 (1, 1005, 1, 2, true, 1, '0002', 'PORCA SEXTAVADA 10MM', 2, 2, 'UN', 1, 2, 25.00, 10, 5.00, 18, '5102', 'GAMA');

-- Sales order (Ge_23_23). Item 95: the discount rule is on, limited by the company's ceiling (item 37, 10%):
-- above it a manager (empresa_senhas tipo_usuario 2: ADMIN / admin) authorises through padrao.Pa_20_00.
-- Item 82: the discount is given on the order's subtotal; 101: total decimals; 108: no financial check;
-- 93: the price decimals of item 29. Item 34: footer|taxes on the print|default CFOP. Item 36: the fiscal coupon
-- printer (1 = Daruma, whose stand-in writes to cupom_daruma.txt). Item 58: e-mail server|port|ssl|sender|
-- password|copy, the local SMTP catcher of scripts/web.sh. Item 5 holds the last order number (1005 is seeded).
INSERT INTO empresa_parametro (empresa_id, item, campo_valor, campo_string, status, usuario, grupo, tabela) VALUES
 (1, 95, 1, '', true, 4, 1, 2),
 (1, 82, 0, '', false, 4, 1, 2),
 (1, 101, 2, '', false, 4, 1, 2),
 (1, 108, 0, '', false, 4, 1, 2),
 (1, 93, -1, '', false, 4, 1, 2),
 (1, 58, 0, '127.0.0.1|2525|false|vendas@empresademo.com.br||gerencia@empresademo.com.br', false, 4, 1, 2);
UPDATE empresa_parametro SET campo_string = 'OBRIGADO PELA PREFERENCIA|true|5102' WHERE empresa_id = 1 AND item = 34;
UPDATE empresa_parametro SET campo_valor = 1 WHERE empresa_id = 1 AND item = 36;
UPDATE empresa_parametro SET campo_valor = GREATEST(campo_valor, 1005) WHERE empresa_id = 1 AND item = 5;
-- Tax rules of the order (tabelasitens 40; a client's calcula_impostos picks one), and IPI on the nut.
INSERT INTO tabelasitens (tabela_id, item, descricao) VALUES (40, 1, 'ICMS E IPI DO PRODUTO');
UPDATE estoque SET ipi = 10 WHERE empresa_id = 1 AND codigo = '0002';

-- Sales-order tools (Ge_22_00 grouping, Ge_23_01/Ge_23_10 quote, Ge_23_03_1 order-sheet import, Fa_17_00 order print).
-- The order sheet names its client by the CNPJ without punctuation, as CLIENTE DELTA's is kept. Ge_23_01 is the
-- quote screen: it opens the report window Ge_23_10 in the layout chosen, and Ge_23_10 reads it. Fa_17_00 is opened by
-- the order screen Ge_23_23 with the order it prints.
INSERT INTO diversos (record_id, nome, razao, cgc_cic, classificacao, matriz, limite_credito) VALUES
 (8, 'CLIENTE DELTA LTDA', 'DELTA DISTRIBUIDORA LTDA', '55666777000130', 2, 8, 5000);
SELECT setval('diversos_record_id_seq', 8);
INSERT INTO diversos_enderecos (empresa_id, tipo_endereco, endereco, numero_imovel, complemento, bairro, cep, cidade, estado) VALUES
 (8, 1, 'RUA DO COMERCIO', '500', '', 'CENTRO', '13010-000', 'CAMPINAS', 'SP');
INSERT INTO diversos_contatos (empresa_id, local, tipo, descricao) VALUES (8, 1, 1, '(19) 3222-8000'), (8, 1, 3, 'compras@delta.com.br');
INSERT INTO empresa_clientes (empresa_id, cliente_id, numero, tipo_cadastro, situacao_cliente, plano_pagamento, tabela, cfo, bloqueio, motivo_bloqueio, comissao_vendedor, desconto, vendedor_ativo, data_implantacao, limite_credito) VALUES
 (1, 8, 8, 1, 1, 1, 1, '', false, '', 0, 0, false, CURRENT_DATE - 100, 5000);
INSERT INTO menus_itens (menu_id, ordem, programa, descricao) VALUES (3, 5, 'Ge_23_01', 'Orcamento do pedido aberto');
DELETE FROM menus_itens WHERE programa IN ('Fa_17_00', 'Ge_23_10');
