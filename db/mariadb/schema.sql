-- Schema of the MariaDB databases that Financeiro.NET (src/financeiro/NET/*.vb) reads and writes,
-- in its plainest working form: every table and column that the program's SQL, its search
-- definitions (modPesquisa.vb) and its recordset field reads name.
-- Schemas: financeiro (the connection's default database), contabil (strBD_Contab),
-- ctb (strBD_PlanoContas and the literal `ctb`), almox (strBD_Fornecedor = strBD_Almox),
-- selteza (users, systems, menu permissions) and parametros.
-- The server runs with lower_case_table_names=1, so the code's mixed-case names (Pagar, Outros,
-- Conta_Corrente ...) resolve to the lower-case tables below.
-- Money is DECIMAL(15,2), S/N flags CHAR(1), 0/1 flags (compared with =1 or used in IF()) TINYINT.

CREATE DATABASE IF NOT EXISTS financeiro;
CREATE DATABASE IF NOT EXISTS contabil;
CREATE DATABASE IF NOT EXISTS ctb;
CREATE DATABASE IF NOT EXISTS almox;
CREATE DATABASE IF NOT EXISTS selteza;
CREATE DATABASE IF NOT EXISTS parametros;

-- ---------------------------------------------------------------------------------------------
-- selteza: users, systems and the menu permissions
-- ---------------------------------------------------------------------------------------------
USE selteza;

CREATE TABLE IF NOT EXISTS usuarios (
  id INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  nome VARCHAR(100) NOT NULL DEFAULT '',
  login VARCHAR(50) NOT NULL,
  senha VARCHAR(100) NOT NULL DEFAULT '',
  perfil_menus INT NOT NULL DEFAULT 0,
  ativo CHAR(1) NOT NULL DEFAULT 'S',
  UNIQUE KEY uk_usuarios_login (login)
) ENGINE=InnoDB;

CREATE TABLE IF NOT EXISTS sistemas (
  id INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  descricao VARCHAR(100) NOT NULL DEFAULT '',
  prefixo_tabelas VARCHAR(20) NOT NULL DEFAULT ''
) ENGINE=InnoDB;

-- The menu tree of a system (written by modPermissaoMenu.GravaMenusSistema).
CREATE TABLE IF NOT EXISTS permissao_menu (
  id INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  id_sistema INT NOT NULL DEFAULT 0,
  name VARCHAR(150) NOT NULL DEFAULT '',
  text VARCHAR(150) NOT NULL DEFAULT '',
  parent_name VARCHAR(150) NOT NULL DEFAULT '',
  ordem INT NOT NULL DEFAULT 0,
  KEY ix_permissao_menu (id_sistema, name)
) ENGINE=InnoDB;

-- One row per menu item and permission profile (usuarios.perfil_menus).
-- habilitado is read as a number (frmPrincipal.confMenus compares it with 0 and hands it on
-- as a Boolean), so it holds 1 (enabled) or 0 (hidden).
CREATE TABLE IF NOT EXISTS permissao_menu_det (
  id_detalhe INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  id_sistema INT NOT NULL DEFAULT 0,
  id_permissao INT NOT NULL DEFAULT 0,
  name VARCHAR(150) NOT NULL DEFAULT '',
  habilitado TINYINT NOT NULL DEFAULT 1,
  KEY ix_permissao_menu_det (id_sistema, id_permissao)
) ENGINE=InnoDB;

-- ---------------------------------------------------------------------------------------------
-- parametros
-- ---------------------------------------------------------------------------------------------
USE parametros;

CREATE TABLE IF NOT EXISTS param_sistemas (
  id INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  cod_empresa INT NOT NULL DEFAULT 0,
  nome_parametro VARCHAR(100) NOT NULL DEFAULT '',
  valor_parametro TEXT
) ENGINE=InnoDB;

-- ---------------------------------------------------------------------------------------------
-- ctb: chart of accounts
-- ---------------------------------------------------------------------------------------------
USE ctb;

CREATE TABLE IF NOT EXISTS plano_contas (
  id INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  id_pc_antigo INT NOT NULL DEFAULT 0,
  conta VARCHAR(30) NOT NULL DEFAULT '',
  conta_impressao VARCHAR(30) NOT NULL DEFAULT '',
  descricao VARCHAR(150) NOT NULL DEFAULT '',
  grau INT NOT NULL DEFAULT 0,
  tipo CHAR(1) NOT NULL DEFAULT 'A',
  ativo TINYINT NOT NULL DEFAULT 1,
  id_empresa INT NOT NULL DEFAULT 0,
  regulatoria TINYINT NOT NULL DEFAULT 0,
  societaria TINYINT NOT NULL DEFAULT 0,
  fiscal TINYINT NOT NULL DEFAULT 0,
  grupo_bp VARCHAR(30) NULL,
  KEY ix_plano_contas_conta (conta_impressao)
) ENGINE=InnoDB;

CREATE TABLE IF NOT EXISTS plano_contas_referencial (
  id INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  id_string VARCHAR(30) NOT NULL DEFAULT '',
  descricao VARCHAR(150) NOT NULL DEFAULT '',
  observacao TEXT,
  tipo CHAR(1) NOT NULL DEFAULT 'A',
  id_empresa INT NOT NULL DEFAULT 0
) ENGINE=InnoDB;

-- ---------------------------------------------------------------------------------------------
-- almox: suppliers and warehouse entries
-- ---------------------------------------------------------------------------------------------
USE almox;

CREATE TABLE IF NOT EXISTS fornecedor (
  id INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  nome VARCHAR(150) NOT NULL DEFAULT '',
  cnpj VARCHAR(20) NOT NULL DEFAULT '',
  ie VARCHAR(20) NOT NULL DEFAULT '',
  telefone VARCHAR(30) NOT NULL DEFAULT '',
  obs TEXT,
  ativo TINYINT NOT NULL DEFAULT 1,
  conta_ctb VARCHAR(30) NOT NULL DEFAULT '',
  fornecedor TINYINT NOT NULL DEFAULT 1,
  favorecido TINYINT NOT NULL DEFAULT 1,
  associado CHAR(1) NOT NULL DEFAULT 'N'
) ENGINE=InnoDB;

CREATE TABLE IF NOT EXISTS fornecedor_contato (
  id INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  id_fornecedor INT NOT NULL DEFAULT 0,
  nome VARCHAR(100) NOT NULL DEFAULT '',
  telefone VARCHAR(30) NOT NULL DEFAULT '',
  email VARCHAR(100) NOT NULL DEFAULT ''
) ENGINE=InnoDB;

-- Warehouse entries a payable may come from (pagar.id_origem).
CREATE TABLE IF NOT EXISTS entrada (
  id INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  conta_cartao_credito TINYINT NOT NULL DEFAULT 0,
  conta_cred_fornec VARCHAR(30) NOT NULL DEFAULT ''
) ENGINE=InnoDB;

CREATE TABLE IF NOT EXISTS setor (
  id INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  descricao VARCHAR(100) NOT NULL DEFAULT ''
) ENGINE=InnoDB;

-- ---------------------------------------------------------------------------------------------
-- contabil: accounting (strBD_Contab)
-- ---------------------------------------------------------------------------------------------
USE contabil;

CREATE TABLE IF NOT EXISTS configuracoes (
  id INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  nome VARCHAR(100) NOT NULL,
  tipo VARCHAR(50) NOT NULL DEFAULT 'String',
  valor TEXT,
  valor_padrao TEXT,
  descricao TEXT,
  id_usuario INT NOT NULL DEFAULT 0,
  grupo VARCHAR(100) NOT NULL DEFAULT '',
  observacao TEXT,
  UNIQUE KEY uk_configuracoes_nome (nome)
) ENGINE=InnoDB;

-- Accounting-month parameters (modLocal.OrdemBloqueada).
CREATE TABLE IF NOT EXISTS configuracao (
  id INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  parametro VARCHAR(100) NOT NULL,
  valor VARCHAR(100) NOT NULL DEFAULT '',
  UNIQUE KEY uk_configuracao_parametro (parametro)
) ENGINE=InnoDB;

CREATE TABLE IF NOT EXISTS historico_padrao (
  id INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  descricao VARCHAR(200) NOT NULL DEFAULT '',
  ativo TINYINT NOT NULL DEFAULT 1
) ENGINE=InnoDB;

CREATE TABLE IF NOT EXISTS lote (
  id INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  id_string VARCHAR(30) NOT NULL DEFAULT '',
  descricao VARCHAR(150) NOT NULL DEFAULT '',
  status CHAR(1) NOT NULL DEFAULT 'A',
  tipo CHAR(1) NOT NULL DEFAULT 'N'
) ENGINE=InnoDB;

CREATE TABLE IF NOT EXISTS diario (
  id INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  data DATE NULL,
  tipo CHAR(1) NOT NULL DEFAULT 'R',
  partida CHAR(1) NOT NULL DEFAULT 'S',
  anomes INT NOT NULL DEFAULT 0,
  id_lote INT NOT NULL DEFAULT 0,
  id_string_lote VARCHAR(30) NOT NULL DEFAULT '',
  conciliado TINYINT NOT NULL DEFAULT 0,
  obs TEXT,
  id_origem INT NOT NULL DEFAULT 0,
  descricao_origem VARCHAR(50) NOT NULL DEFAULT '',
  string_origem VARCHAR(50) NOT NULL DEFAULT '',
  id_usuario INT NOT NULL DEFAULT 0,
  nome_usuario VARCHAR(100) NOT NULL DEFAULT '',
  data_hora_usuario DATETIME NULL,
  KEY ix_diario_data (data)
) ENGINE=InnoDB;

CREATE TABLE IF NOT EXISTS diario_det (
  id INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  id_diario INT NOT NULL DEFAULT 0,
  id_conta INT NOT NULL DEFAULT 0,
  descricao_conta VARCHAR(150) NOT NULL DEFAULT '',
  conta_formatada VARCHAR(30) NOT NULL DEFAULT '',
  valor DECIMAL(15,2) NOT NULL DEFAULT 0,
  id_historico_padrao INT NOT NULL DEFAULT 0,
  descricao_historico_padrao VARCHAR(255) NOT NULL DEFAULT '',
  deb_cred CHAR(1) NOT NULL DEFAULT 'D',
  data_bmp DATE NULL,
  KEY ix_diario_det_diario (id_diario),
  CONSTRAINT fk_diario_det_diario FOREIGN KEY (id_diario) REFERENCES diario (id) ON DELETE CASCADE
) ENGINE=InnoDB;

-- ---------------------------------------------------------------------------------------------
-- financeiro: the financial database (the connection's default database)
-- ---------------------------------------------------------------------------------------------
USE financeiro;

CREATE TABLE IF NOT EXISTS configuracoes (
  id INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  nome VARCHAR(100) NOT NULL,
  tipo VARCHAR(50) NOT NULL DEFAULT 'String',
  valor TEXT,
  valor_padrao TEXT,
  descricao TEXT,
  id_usuario INT NOT NULL DEFAULT 0,
  grupo VARCHAR(100) NOT NULL DEFAULT '',
  observacao TEXT,
  UNIQUE KEY uk_configuracoes_nome (nome)
) ENGINE=InnoDB;

-- Companies / regionals.
CREATE TABLE IF NOT EXISTS empresa (
  id_empresa INT NOT NULL PRIMARY KEY,
  razao_social VARCHAR(150) NOT NULL DEFAULT '',
  cnpj VARCHAR(20) NOT NULL DEFAULT ''
) ENGINE=InnoDB;

-- Audit trail; descricao, nome_computador and mac_address are stored with ENCODE().
CREATE TABLE IF NOT EXISTS rastreamento (
  id INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  data DATETIME NULL,
  descricao BLOB,
  cod_usuario INT NOT NULL DEFAULT 0,
  login_usuario VARCHAR(50) NOT NULL DEFAULT '',
  nome_computador BLOB,
  mac_address BLOB,
  versao VARCHAR(30) NOT NULL DEFAULT ''
) ENGINE=InnoDB;

-- Cadastros -------------------------------------------------------------------------------------
CREATE TABLE IF NOT EXISTS centro_custo (
  id INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  id_string VARCHAR(30) NOT NULL DEFAULT '',
  descricao VARCHAR(150) NOT NULL DEFAULT '',
  id_conta INT NOT NULL DEFAULT 0,
  descricao_conta VARCHAR(150) NULL,
  conta_impressao VARCHAR(30) NULL,
  ativo TINYINT NOT NULL DEFAULT 1,
  analitico TINYINT NOT NULL DEFAULT 1,
  entrada TINYINT NOT NULL DEFAULT 0,
  saida TINYINT NOT NULL DEFAULT 0,
  id_usuario INT NOT NULL DEFAULT 0,
  data_hora_usuario DATETIME NULL,
  KEY ix_centro_custo_string (id_string)
) ENGINE=InnoDB;

CREATE TABLE IF NOT EXISTS tipo_custo (
  id INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  descricao VARCHAR(100) NOT NULL DEFAULT '',
  cod_tributo VARCHAR(10) NOT NULL DEFAULT '',
  ativo TINYINT NOT NULL DEFAULT 1,
  sinal CHAR(1) NOT NULL DEFAULT '+',
  percentual DECIMAL(9,4) NOT NULL DEFAULT 0
) ENGINE=InnoDB;

CREATE TABLE IF NOT EXISTS tipo_documento (
  id INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  descricao VARCHAR(100) NOT NULL DEFAULT ''
) ENGINE=InnoDB;

CREATE TABLE IF NOT EXISTS tipo_lancto (
  id INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  descricao VARCHAR(100) NOT NULL DEFAULT ''
) ENGINE=InnoDB;

CREATE TABLE IF NOT EXISTS tipo_pagamento (
  id INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  descricao VARCHAR(100) NOT NULL DEFAULT ''
) ENGINE=InnoDB;

CREATE TABLE IF NOT EXISTS banco (
  id INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  numero VARCHAR(10) NOT NULL DEFAULT '',
  descricao VARCHAR(100) NOT NULL DEFAULT '',
  ativo TINYINT NOT NULL DEFAULT 1
) ENGINE=InnoDB;

CREATE TABLE IF NOT EXISTS agencia (
  id INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  id_banco INT NOT NULL DEFAULT 0,
  numero_banco VARCHAR(10) NOT NULL DEFAULT '',
  descricao_banco VARCHAR(100) NOT NULL DEFAULT '',
  agencia VARCHAR(10) NOT NULL DEFAULT '',
  digito VARCHAR(2) NOT NULL DEFAULT '',
  descricao VARCHAR(100) NOT NULL DEFAULT '',
  ativo TINYINT NOT NULL DEFAULT 1
) ENGINE=InnoDB;

CREATE TABLE IF NOT EXISTS conta_corrente (
  id INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  id_banco INT NOT NULL DEFAULT 0,
  id_agencia INT NOT NULL DEFAULT 0,
  numero_banco VARCHAR(10) NOT NULL DEFAULT '',
  descricao_banco VARCHAR(100) NOT NULL DEFAULT '',
  agencia VARCHAR(10) NOT NULL DEFAULT '',
  agencia_digito VARCHAR(2) NOT NULL DEFAULT '',
  conta_corrente VARCHAR(20) NOT NULL DEFAULT '',
  digito VARCHAR(2) NOT NULL DEFAULT '',
  id_conta_contabil INT NOT NULL DEFAULT 0,
  conta_contabil VARCHAR(30) NOT NULL DEFAULT '',
  descricao_conta_contabil VARCHAR(150) NOT NULL DEFAULT '',
  ativo TINYINT NOT NULL DEFAULT 1
) ENGINE=InnoDB;

CREATE TABLE IF NOT EXISTS contrato (
  id INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  contrato VARCHAR(30) NOT NULL DEFAULT '',
  Contratada VARCHAR(150) NOT NULL DEFAULT ''
) ENGINE=InnoDB;

CREATE TABLE IF NOT EXISTS inss (
  idinss INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  codigo VARCHAR(10) NOT NULL DEFAULT '',
  descricao VARCHAR(150) NOT NULL DEFAULT '',
  conta_impressao VARCHAR(30) NOT NULL DEFAULT '',
  descricao_conta VARCHAR(150) NOT NULL DEFAULT ''
) ENGINE=InnoDB;

CREATE TABLE IF NOT EXISTS irrf (
  id INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  codigo VARCHAR(10) NOT NULL DEFAULT '',
  descricao VARCHAR(150) NOT NULL DEFAULT '',
  conta_impressao VARCHAR(30) NOT NULL DEFAULT '',
  descricao_conta VARCHAR(150) NOT NULL DEFAULT ''
) ENGINE=InnoDB;

CREATE TABLE IF NOT EXISTS iss (
  id INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  codigo VARCHAR(10) NOT NULL DEFAULT '',
  descricao VARCHAR(150) NOT NULL DEFAULT '',
  conta_impressao VARCHAR(30) NOT NULL DEFAULT '',
  descricao_conta VARCHAR(150) NOT NULL DEFAULT ''
) ENGINE=InnoDB;

CREATE TABLE IF NOT EXISTS grupo (
  id INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  id_string VARCHAR(30) NOT NULL DEFAULT '',
  descricao VARCHAR(150) NOT NULL DEFAULT '',
  tipo CHAR(1) NOT NULL DEFAULT ''
) ENGINE=InnoDB;

CREATE TABLE IF NOT EXISTS historico_ficha (
  id INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  historico TEXT
) ENGINE=InnoDB;

-- Contas a pagar -------------------------------------------------------------------------------
CREATE TABLE IF NOT EXISTS pagar (
  IdLancamento INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  NumeroDocumento VARCHAR(50) NOT NULL DEFAULT '',
  DataLancamento DATE NULL,
  DataEmissao DATE NULL,
  Fornecedor INT NOT NULL DEFAULT 0,
  Descricao VARCHAR(255) NOT NULL DEFAULT '',
  Complemento VARCHAR(255) NOT NULL DEFAULT '',
  Contrato VARCHAR(30) NOT NULL DEFAULT '',
  Tipo INT NOT NULL DEFAULT 1,
  TipoDocumento INT NOT NULL DEFAULT 0,
  ValorDocumento DECIMAL(15,2) NOT NULL DEFAULT 0,
  Finalizado CHAR(1) NOT NULL DEFAULT 'N',
  Simples CHAR(1) NOT NULL DEFAULT 'N',
  adiantamento CHAR(1) NOT NULL DEFAULT 'N',
  Origem VARCHAR(30) NOT NULL DEFAULT '',
  serie VARCHAR(10) NOT NULL DEFAULT '',
  chave VARCHAR(60) NOT NULL DEFAULT '',
  cfop VARCHAR(10) NOT NULL DEFAULT '',
  icms DECIMAL(15,2) NOT NULL DEFAULT 0,
  descicms DECIMAL(15,2) NOT NULL DEFAULT 0,
  difaliquota DECIMAL(15,2) NOT NULL DEFAULT 0,
  valordif DECIMAL(15,2) NOT NULL DEFAULT 0,
  id_origem INT NOT NULL DEFAULT 0,
  IdUsuario INT NOT NULL DEFAULT 0,
  DataInclusao DATETIME NULL,
  KEY ix_pagar_data (DataLancamento)
) ENGINE=InnoDB;

CREATE TABLE IF NOT EXISTS pagarvalor (
  IdPagarValor INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  IdLancamento INT NOT NULL DEFAULT 0,
  IdChave INT NOT NULL DEFAULT 0,
  Custo VARCHAR(100) NOT NULL DEFAULT '',
  Valor DECIMAL(15,2) NOT NULL DEFAULT 0,
  Sinal CHAR(1) NOT NULL DEFAULT '+',
  IdUsuario INT NOT NULL DEFAULT 0,
  DataInclusao DATETIME NULL,
  KEY ix_pagarvalor_lancto (IdLancamento)
) ENGINE=InnoDB;

CREATE TABLE IF NOT EXISTS pagarcentrocusto (
  idPagarcentrocusto INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  IdLancamento INT NOT NULL DEFAULT 0,
  IdCentroCusto INT NOT NULL DEFAULT 0,
  Codigo VARCHAR(30) NOT NULL DEFAULT '',
  Descricao VARCHAR(150) NOT NULL DEFAULT '',
  ValorCentroCusto DECIMAL(15,2) NOT NULL DEFAULT 0,
  IdUsuario INT NOT NULL DEFAULT 0,
  DataInclusao DATE NULL,
  KEY ix_pagarcc_lancto (IdLancamento)
) ENGINE=InnoDB;

-- Instalments of a payable.
CREATE TABLE IF NOT EXISTS vencimentos (
  IdVencimentos INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  IdLancamentos INT NOT NULL DEFAULT 0,
  DataVencimento DATE NULL,
  Documento VARCHAR(50) NOT NULL DEFAULT '',
  ValorDocumento DECIMAL(15,2) NOT NULL DEFAULT 0,
  ValorTotal DECIMAL(15,2) NOT NULL DEFAULT 0,
  ValorPagar DECIMAL(15,2) NOT NULL DEFAULT 0,
  ValorSemAcres DECIMAL(15,2) NOT NULL DEFAULT 0,
  Juro DECIMAL(15,2) NOT NULL DEFAULT 0,
  Desconto DECIMAL(15,2) NOT NULL DEFAULT 0,
  Taxa DECIMAL(15,2) NOT NULL DEFAULT 0,
  Tipo INT NOT NULL DEFAULT 0,
  Pago CHAR(1) NOT NULL DEFAULT 'N',
  Finalizado CHAR(1) NOT NULL DEFAULT 'N',
  Status VARCHAR(20) NULL,
  IdUsuario INT NOT NULL DEFAULT 0,
  DataInclusao DATETIME NULL,
  DataAlteracao DATETIME NULL,
  KEY ix_vencimentos_lancto (IdLancamentos),
  KEY ix_vencimentos_data (DataVencimento)
) ENGINE=InnoDB;

-- Payments (one row per payment) and the instalments each one settles.
CREATE TABLE IF NOT EXISTS outros (
  IdOutro INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  IdTipoPagamentos INT NOT NULL DEFAULT 0,
  NumCheque VARCHAR(45) NULL DEFAULT NULL,
  Documento VARCHAR(50) NOT NULL DEFAULT '',
  Data DATE NULL,
  CBData DATETIME NULL,
  CBConcilia CHAR(1) NOT NULL DEFAULT 'N',
  IdBanco INT NOT NULL DEFAULT 0,
  IdAgencia INT NOT NULL DEFAULT 0,
  IdConta INT NOT NULL DEFAULT 0,
  Favorecido INT NOT NULL DEFAULT 0,
  IdDesp INT NOT NULL DEFAULT 0,
  ValorTotal DECIMAL(15,2) NOT NULL DEFAULT 0,
  ValorExtenso VARCHAR(255) NOT NULL DEFAULT '',
  Finalizado CHAR(1) NOT NULL DEFAULT 'N',
  Simples CHAR(1) NOT NULL DEFAULT 'N',
  Observacoes TEXT,
  IdUsuario INT NOT NULL DEFAULT 0,
  DataInclusao DATETIME NULL
) ENGINE=InnoDB;

CREATE TABLE IF NOT EXISTS vencimentosbaixa (
  IdBaixa INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  IdLancamentos INT NOT NULL DEFAULT 0,
  IdVencimentos INT NOT NULL DEFAULT 0,
  IdOutros INT NOT NULL DEFAULT 0,
  ValorBaixa DECIMAL(15,2) NOT NULL DEFAULT 0,
  DataBaixa DATE NULL,
  TipoPagamento INT NOT NULL DEFAULT 0,
  Tipo INT NOT NULL DEFAULT 0,
  Finalizado CHAR(1) NOT NULL DEFAULT 'N',
  Descricao VARCHAR(255) NOT NULL DEFAULT '',
  IdUsuario INT NOT NULL DEFAULT 0,
  DataInclusao DATETIME NULL,
  KEY ix_vencbaixa_outros (IdOutros),
  KEY ix_vencbaixa_lancto (IdLancamentos)
) ENGINE=InnoDB;

-- Advances and the invoices linked to them.
CREATE TABLE IF NOT EXISTS adiantamento (
  IdLancamento INT NOT NULL PRIMARY KEY,
  NumeroDocumento VARCHAR(50) NOT NULL DEFAULT '',
  Descricao VARCHAR(255) NOT NULL DEFAULT '',
  ValorDocumento DECIMAL(15,2) NOT NULL DEFAULT 0,
  Fornecedor INT NOT NULL DEFAULT 0,
  Finalizado CHAR(1) NOT NULL DEFAULT 'N',
  FinalizadoAdiantamento CHAR(1) NOT NULL DEFAULT 'N'
) ENGINE=InnoDB;

CREATE TABLE IF NOT EXISTS adiantamento_nf (
  IdAdiantNF INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  IdLancAdiantamento INT NOT NULL DEFAULT 0,
  IdLancNF INT NOT NULL DEFAULT 0,
  Valor DECIMAL(15,2) NOT NULL DEFAULT 0
) ENGINE=InnoDB;

-- Tax payables (tipodocumento 52) generated from an invoice payable and paid with it.
CREATE TABLE IF NOT EXISTS lacto_tributos (
  Id INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  IdLanc_nf INT NOT NULL DEFAULT 0,
  IdLanc_trib INT NOT NULL DEFAULT 0,
  Idpgto_nf INT NOT NULL DEFAULT 0,
  Custo VARCHAR(100) NOT NULL DEFAULT '',
  Valor DECIMAL(15,2) NOT NULL DEFAULT 0,
  Documento VARCHAR(50) NOT NULL DEFAULT '',
  datapagamento DATE NULL,
  Pago CHAR(1) NOT NULL DEFAULT 'N',
  Observacoes TEXT,
  IdUsuario INT NOT NULL DEFAULT 0,
  DataInclusao DATETIME NULL
) ENGINE=InnoDB;

-- Contas a receber (mirror of the payables) ------------------------------------------------------
CREATE TABLE IF NOT EXISTS receber (
  IdLancamento INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  NumeroDocumento VARCHAR(50) NOT NULL DEFAULT '',
  DataLancamento DATE NULL,
  DataEmissao DATE NULL,
  Fornecedor INT NOT NULL DEFAULT 0,
  Descricao VARCHAR(255) NOT NULL DEFAULT '',
  Complemento VARCHAR(255) NOT NULL DEFAULT '',
  Contrato VARCHAR(30) NOT NULL DEFAULT '',
  Tipo INT NOT NULL DEFAULT 1,
  TipoDocumento INT NOT NULL DEFAULT 0,
  ValorDocumento DECIMAL(15,2) NOT NULL DEFAULT 0,
  Finalizado CHAR(1) NOT NULL DEFAULT 'N',
  Simples CHAR(1) NOT NULL DEFAULT 'N',
  Origem VARCHAR(30) NOT NULL DEFAULT '',
  situacaotribpis VARCHAR(5) NOT NULL DEFAULT '',
  basecalcpis DECIMAL(15,2) NOT NULL DEFAULT 0,
  aliqpis DECIMAL(9,4) NOT NULL DEFAULT 0,
  valorpis DECIMAL(15,2) NOT NULL DEFAULT 0,
  situacaotribcof VARCHAR(5) NOT NULL DEFAULT '',
  basecalccof DECIMAL(15,2) NOT NULL DEFAULT 0,
  aliqcof DECIMAL(9,4) NOT NULL DEFAULT 0,
  valorcof DECIMAL(15,2) NOT NULL DEFAULT 0,
  IdUsuario INT NOT NULL DEFAULT 0,
  DataInclusao DATETIME NULL,
  KEY ix_receber_data (DataLancamento)
) ENGINE=InnoDB;

CREATE TABLE IF NOT EXISTS recebervalor (
  IdReceberValor INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  IdLancamento INT NOT NULL DEFAULT 0,
  IdChave INT NOT NULL DEFAULT 0,
  Custo VARCHAR(100) NOT NULL DEFAULT '',
  Valor DECIMAL(15,2) NOT NULL DEFAULT 0,
  Sinal CHAR(1) NOT NULL DEFAULT '+',
  IdUsuario INT NOT NULL DEFAULT 0,
  DataInclusao DATETIME NULL,
  KEY ix_recebervalor_lancto (IdLancamento)
) ENGINE=InnoDB;

CREATE TABLE IF NOT EXISTS recebercentrocusto (
  idRecebercentrocusto INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  IdLancamento INT NOT NULL DEFAULT 0,
  IdCentroCusto INT NOT NULL DEFAULT 0,
  Codigo VARCHAR(30) NOT NULL DEFAULT '',
  Descricao VARCHAR(150) NOT NULL DEFAULT '',
  ValorCentroCusto DECIMAL(15,2) NOT NULL DEFAULT 0,
  IdUsuario INT NOT NULL DEFAULT 0,
  DataInclusao DATETIME NULL,
  KEY ix_recebercc_lancto (IdLancamento)
) ENGINE=InnoDB;

CREATE TABLE IF NOT EXISTS recebimentos (
  IdVencimentos INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  IdLancamentos INT NOT NULL DEFAULT 0,
  DataVencimento DATE NULL,
  Documento VARCHAR(50) NOT NULL DEFAULT '',
  ValorDocumento DECIMAL(15,2) NOT NULL DEFAULT 0,
  ValorTotal DECIMAL(15,2) NOT NULL DEFAULT 0,
  ValorPagar DECIMAL(15,2) NOT NULL DEFAULT 0,
  ValorSemAcres DECIMAL(15,2) NOT NULL DEFAULT 0,
  Juro DECIMAL(15,2) NOT NULL DEFAULT 0,
  Desconto DECIMAL(15,2) NOT NULL DEFAULT 0,
  Taxa DECIMAL(15,2) NOT NULL DEFAULT 0,
  Tipo INT NOT NULL DEFAULT 0,
  Pago CHAR(1) NOT NULL DEFAULT 'N',
  Finalizado CHAR(1) NOT NULL DEFAULT 'N',
  Status VARCHAR(20) NULL,
  IdUsuario INT NOT NULL DEFAULT 0,
  DataInclusao DATETIME NULL,
  DataAlteracao DATETIME NULL,
  KEY ix_recebimentos_lancto (IdLancamentos),
  KEY ix_recebimentos_data (DataVencimento)
) ENGINE=InnoDB;

CREATE TABLE IF NOT EXISTS outras (
  IdOutra INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  IdTipoPagamentos INT NOT NULL DEFAULT 0,
  NumCheque VARCHAR(45) NULL DEFAULT NULL,
  Documento VARCHAR(50) NOT NULL DEFAULT '',
  Data DATE NULL,
  CBData DATETIME NULL,
  CBConcilia CHAR(1) NOT NULL DEFAULT 'N',
  IdBanco INT NOT NULL DEFAULT 0,
  IdAgencia INT NOT NULL DEFAULT 0,
  IdConta INT NOT NULL DEFAULT 0,
  Favorecido INT NOT NULL DEFAULT 0,
  IdDesp INT NOT NULL DEFAULT 0,
  ValorTotal DECIMAL(15,2) NOT NULL DEFAULT 0,
  ValorExtenso VARCHAR(255) NOT NULL DEFAULT '',
  Finalizado CHAR(1) NOT NULL DEFAULT 'N',
  Simples CHAR(1) NOT NULL DEFAULT 'N',
  Observacoes TEXT,
  IdUsuario INT NOT NULL DEFAULT 0,
  DataInclusao DATETIME NULL
) ENGINE=InnoDB;

CREATE TABLE IF NOT EXISTS recebimentosbaixa (
  IdBaixa INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  IdLancamentos INT NOT NULL DEFAULT 0,
  IdVencimentos INT NOT NULL DEFAULT 0,
  IdOutros INT NOT NULL DEFAULT 0,
  ValorBaixa DECIMAL(15,2) NOT NULL DEFAULT 0,
  DataBaixa DATE NULL,
  TipoPagamento INT NOT NULL DEFAULT 0,
  Tipo INT NOT NULL DEFAULT 0,
  Finalizado CHAR(1) NOT NULL DEFAULT 'N',
  Descricao VARCHAR(255) NOT NULL DEFAULT '',
  IdUsuario INT NOT NULL DEFAULT 0,
  DataInclusao DATETIME NULL,
  KEY ix_recbaixa_outros (IdOutros),
  KEY ix_recbaixa_lancto (IdLancamentos)
) ENGINE=InnoDB;

-- Accounting staging: Tabela 1 LP, 2 LP simples, 3 LR, 4 LR simples, 5 pagamento,
-- 6 recebimento, 7 baixa de adiantamento; IdTabela is the id of the source row,
-- IdContabil the account id (ctb.plano_contas.id).
CREATE TABLE IF NOT EXISTS contabilidade (
  Id INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  Tabela INT NOT NULL DEFAULT 0,
  IdTabela INT NOT NULL DEFAULT 0,
  IdContabil INT NOT NULL DEFAULT 0,
  ContaContabil VARCHAR(30) NOT NULL DEFAULT '',
  Descricao VARCHAR(150) NOT NULL DEFAULT '',
  IdChave INT NOT NULL DEFAULT 0,
  Data DATE NULL,
  Flag CHAR(1) NOT NULL DEFAULT 'D',
  Complemento VARCHAR(255) NOT NULL DEFAULT '',
  Valor DECIMAL(15,2) NOT NULL DEFAULT 0,
  CentroCusto VARCHAR(30) NOT NULL DEFAULT '',
  lote VARCHAR(30) NOT NULL DEFAULT '',
  ContabSimples CHAR(1) NOT NULL DEFAULT 'N',
  IdUsuario INT NOT NULL DEFAULT 0,
  DataInclusao DATETIME NULL,
  KEY ix_contabilidade_tabela (Tabela, IdTabela),
  KEY ix_contabilidade_data (Data)
) ENGINE=InnoDB;

-- Budget (previsão) -------------------------------------------------------------------------------
CREATE TABLE IF NOT EXISTS orcamento (
  IdOrc INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  Data DATE NULL,
  Descricao VARCHAR(255) NOT NULL DEFAULT '',
  Fornecedor VARCHAR(20) NOT NULL DEFAULT '',
  DescricaoForn VARCHAR(150) NOT NULL DEFAULT '',
  CentroCusto VARCHAR(30) NOT NULL DEFAULT '',
  DescricaoCC VARCHAR(150) NOT NULL DEFAULT '',
  Parcela VARCHAR(10) NOT NULL DEFAULT '',
  Efetivo CHAR(1) NOT NULL DEFAULT 'N',
  Tipo CHAR(1) NOT NULL DEFAULT 'S',
  Valor DECIMAL(15,2) NOT NULL DEFAULT 0,
  Media CHAR(1) NOT NULL DEFAULT 'N',
  MediaData1 DATE NULL,
  MediaData2 DATE NULL,
  IdUsuario INT NOT NULL DEFAULT 0,
  DataInclusao DATETIME NULL,
  KEY ix_orcamento_data (Data)
) ENGINE=InnoDB;

-- Per-user staging rows of the "Listagem de Previsão - Centro de Custo" report.
CREATE TABLE IF NOT EXISTS rel_orcamento_sintetico (
  id INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  CodCentroCusto VARCHAR(30) NOT NULL DEFAULT '',
  DescCentroCusto VARCHAR(150) NOT NULL DEFAULT '',
  ValorOrcamento DECIMAL(15,2) NOT NULL DEFAULT 0,
  DataInclusao DATETIME NULL,
  IdUsuario INT NOT NULL DEFAULT 0
) ENGINE=InnoDB;

-- Journal and balances (modLocal saldo routines) -------------------------------------------------
-- The routines read diario/diario_det of this database; Exportação Contábil writes the journal into
-- the accounting database (integracao.bd.ContabSELTEZA), so both name the same one journal.
CREATE OR REPLACE VIEW diario AS SELECT * FROM contabil.diario;
CREATE OR REPLACE VIEW diario_det AS SELECT * FROM contabil.diario_det;

CREATE TABLE IF NOT EXISTS saldo (
  id INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  anomes INT NOT NULL DEFAULT 0,
  id_conta INT NOT NULL DEFAULT 0,
  conta_formatada VARCHAR(30) NOT NULL DEFAULT '',
  conta_impressao VARCHAR(30) NOT NULL DEFAULT '',
  saldo_anterior DECIMAL(15,2) NULL DEFAULT 0,
  debito DECIMAL(15,2) NULL DEFAULT 0,
  credito DECIMAL(15,2) NULL DEFAULT 0,
  saldo_atual DECIMAL(15,2) NULL DEFAULT 0,
  tipo CHAR(1) NOT NULL DEFAULT '',
  KEY ix_saldo (anomes, id_conta)
) ENGINE=InnoDB;

CREATE TABLE IF NOT EXISTS saldo_diario (
  id INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  anomes INT NOT NULL DEFAULT 0,
  data DATE NULL,
  id_conta INT NOT NULL DEFAULT 0,
  descricao_conta VARCHAR(150) NOT NULL DEFAULT '',
  conta_formatada VARCHAR(30) NOT NULL DEFAULT '',
  saldo_anterior DECIMAL(15,2) NULL DEFAULT 0,
  debito DECIMAL(15,2) NULL DEFAULT 0,
  credito DECIMAL(15,2) NULL DEFAULT 0,
  saldo_atual DECIMAL(15,2) NULL DEFAULT 0,
  KEY ix_saldo_diario (anomes, id_conta, data)
) ENGINE=InnoDB;

CREATE TABLE IF NOT EXISTS saldo_bmp (
  id INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  anomes INT NOT NULL DEFAULT 0,
  id_conta INT NOT NULL DEFAULT 0,
  conta_formatada VARCHAR(30) NOT NULL DEFAULT '',
  conta_impressao VARCHAR(30) NOT NULL DEFAULT '',
  descricao_conta VARCHAR(150) NOT NULL DEFAULT '',
  grau INT NOT NULL DEFAULT 0,
  tipo CHAR(1) NOT NULL DEFAULT '',
  saldo_anterior DECIMAL(15,2) NULL,
  debito DECIMAL(15,2) NULL,
  credito DECIMAL(15,2) NULL,
  saldo_atual DECIMAL(15,2) NULL,
  imprimir TINYINT NOT NULL DEFAULT 0,
  KEY ix_saldo_bmp (anomes, id_conta)
) ENGINE=InnoDB;

-- Transferência entre contas (frmTransferenciaEntreContas): the debit is a movement in outros of the
-- origin account and the credit one in outras of the destination account, as Pagamento and
-- Recebimento write them; this row ties the two together.
USE financeiro;
CREATE TABLE IF NOT EXISTS transferencia (
  IdTransferencia INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  Data DATE NULL,
  IdContaOrigem INT NOT NULL DEFAULT 0,
  IdContaDestino INT NOT NULL DEFAULT 0,
  Valor DECIMAL(15,2) NOT NULL DEFAULT 0,
  Documento VARCHAR(50) NOT NULL DEFAULT '',
  Historico VARCHAR(255) NOT NULL DEFAULT '',
  IdOutro INT NOT NULL DEFAULT 0,
  IdOutra INT NOT NULL DEFAULT 0,
  IdUsuario INT NOT NULL DEFAULT 0,
  DataInclusao DATETIME NULL
) ENGINE=InnoDB;
