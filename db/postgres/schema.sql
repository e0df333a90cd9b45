-- Schema of the PostgreSQL database used by the C# screens (namespace financeiro), in its plainest
-- working form: the tables and columns the screens' SQL, DataTable reads and typed DataSets name.
-- Conventions of the code: record_id is the key, empresa_id the company, uso marks live rows
-- (pedido, caixa_movimento, nota), nrocomum links the entries of one posting.
-- Loaded by scripts/postgres.sh into database financeiro (DateStyle 'ISO, DMY').

-- Program list of the main window (Mestre.Ge_00_00.dt_menus_itens, looked up by programa).
CREATE TABLE menus_itens (
    record_id serial PRIMARY KEY,
    menu_id integer NOT NULL DEFAULT 0,
    ordem integer NOT NULL DEFAULT 0,
    programa varchar(30) NOT NULL,
    descricao varchar(100) NOT NULL DEFAULT ''
);

-- Help texts of the screens (padrao.Ge_61_00), by program name.
CREATE TABLE ajuda (
    record_id serial PRIMARY KEY,
    programa varchar(20) NOT NULL,
    titulo varchar(100) DEFAULT '',
    conteudo text DEFAULT ''
);

-- Key/value settings per company; item 19 hands out the next corrente number.
CREATE TABLE empresa_parametro (
    record_id serial PRIMARY KEY,
    empresa_id integer NOT NULL,
    item integer NOT NULL,
    campo_valor integer DEFAULT 0,
    campo_string text DEFAULT '',
    status boolean DEFAULT false,
    usuario integer DEFAULT 0,
    grupo integer DEFAULT 0,
    tabela integer DEFAULT 0
);
CREATE INDEX empresa_parametro_item ON empresa_parametro (empresa_id, item);

-- Users of a company.
CREATE TABLE empresa_senhas (
    record_id serial PRIMARY KEY,
    empresa_id integer NOT NULL,
    usuario varchar(50) NOT NULL,
    senha varchar(50) DEFAULT '',
    tipo_usuario integer DEFAULT 1,
    dados_adicionais text DEFAULT ''
);

-- Lookup tables: 4, 17, 25 = payment types, 28 = order types, 31 = posting histories, 33, 35.
CREATE TABLE tabelasitens (
    record_id serial PRIMARY KEY,
    tabela_id integer NOT NULL,
    item integer NOT NULL,
    descricao varchar(100) DEFAULT ''
);

CREATE TABLE mensagens (
    record_id serial PRIMARY KEY,
    empresa_id integer NOT NULL,
    tipo varchar(5) NOT NULL,
    numero integer DEFAULT 0,
    descricao text DEFAULT ''
);

-- People and companies (clients, suppliers, sellers, the company itself).
CREATE TABLE diversos (
    record_id serial PRIMARY KEY,
    nome varchar(100) DEFAULT '',
    razao varchar(100) DEFAULT '',
    cgc_cic varchar(20) DEFAULT '',
    classificacao integer DEFAULT 0,
    matriz integer DEFAULT 0,
    limite_credito double precision DEFAULT 0
);

-- Addresses and contacts of diversos: their empresa_id is diversos.record_id.
CREATE TABLE diversos_enderecos (
    record_id serial PRIMARY KEY,
    empresa_id integer NOT NULL,
    tipo_endereco integer DEFAULT 1,
    endereco varchar(100) DEFAULT '',
    numero_imovel varchar(20) DEFAULT '',
    complemento varchar(100) DEFAULT '',
    bairro varchar(60) DEFAULT '',
    cep varchar(10) DEFAULT '',
    cidade varchar(60) DEFAULT '',
    estado varchar(2) DEFAULT '',
    telefone_empresa varchar(30) DEFAULT ''
);

CREATE TABLE diversos_contatos (
    record_id serial PRIMARY KEY,
    empresa_id integer NOT NULL,
    local integer DEFAULT 1,
    tipo integer DEFAULT 1,
    descricao varchar(100) DEFAULT ''
);

CREATE TABLE diversos_bancos (
    record_id serial PRIMARY KEY,
    empresa_id integer NOT NULL,
    cliente_id integer NOT NULL,
    banco varchar(5) DEFAULT '',
    agencia varchar(10) DEFAULT '',
    dig_agencia varchar(2) DEFAULT '',
    conta varchar(20) DEFAULT '',
    dig_conta varchar(2) DEFAULT ''
);

-- Link of a diversos row to a company: tipo_cadastro 4 = seller, 7 = excluded, 10 = card operator.
CREATE TABLE empresa_clientes (
    record_id serial PRIMARY KEY,
    empresa_id integer NOT NULL,
    cliente_id integer NOT NULL,
    numero integer DEFAULT 0,
    tipo_cadastro integer DEFAULT 1,
    situacao_cliente integer DEFAULT 1,
    plano_pagamento smallint DEFAULT 0,
    tabela smallint DEFAULT 1,
    cfo varchar(10) DEFAULT '',
    bloqueio boolean DEFAULT false,
    motivo_bloqueio text DEFAULT '',
    comissao_vendedor double precision DEFAULT 0,
    desconto double precision DEFAULT 0,
    vendedor_ativo boolean DEFAULT true,
    data_implantacao date,
    limite_credito double precision DEFAULT 0
);

CREATE TABLE atividade_economica (
    record_id serial PRIMARY KEY,
    empresa_id integer NOT NULL,
    cliente_id integer NOT NULL,
    descricao varchar(100) DEFAULT ''
);

CREATE TABLE banco (
    record_id serial PRIMARY KEY,
    banco varchar(5) NOT NULL,
    nome varchar(100) DEFAULT '',
    agencia varchar(10) DEFAULT '',
    dig_agencia varchar(2) DEFAULT '',
    conta varchar(20) DEFAULT '',
    dig_conta varchar(2) DEFAULT ''
);

CREATE TABLE empresa_bancos (
    record_id serial PRIMARY KEY,
    empresa_id integer NOT NULL,
    auxiliar integer DEFAULT 0,
    banco varchar(5) DEFAULT '',
    agencia varchar(10) DEFAULT '',
    conta varchar(20) DEFAULT '',
    chave_pix varchar(100) DEFAULT '',
    tipo_chave_pix integer DEFAULT 0
);

CREATE TABLE empresa_pagamentos (
    record_id serial PRIMARY KEY,
    empresa_id integer NOT NULL,
    item integer NOT NULL,
    opcao boolean DEFAULT false
);

CREATE TABLE empresa_grade_itens (
    record_id serial PRIMARY KEY,
    empresa_id integer NOT NULL,
    tipo integer DEFAULT 1,
    numero integer DEFAULT 0,
    descricao varchar(50) DEFAULT ''
);

-- Analytic chart of accounts: auxiliar is the account code used everywhere else.
CREATE TABLE plano (
    record_id serial PRIMARY KEY,
    empresa_id integer NOT NULL,
    descricao varchar(100) DEFAULT ''
);

CREATE TABLE contas (
    record_id serial PRIMARY KEY,
    empresa_id integer NOT NULL,
    descricao varchar(100) DEFAULT '',
    auxiliar integer NOT NULL,
    filho integer DEFAULT 0,
    sub_conta boolean DEFAULT false,
    tipo integer DEFAULT 0,
    titulos boolean DEFAULT false,
    situacao integer DEFAULT 0,
    grupo integer DEFAULT 0,
    contabil boolean DEFAULT false,
    financeiro boolean DEFAULT false,
    padrao boolean DEFAULT false
);

CREATE TABLE contatitulos (
    record_id serial PRIMARY KEY,
    empresa integer NOT NULL,
    conta integer NOT NULL,
    tipo integer DEFAULT 0,
    titulos integer DEFAULT 0
);

CREATE TABLE centro_custo (
    record_id serial PRIMARY KEY,
    empresa_id integer NOT NULL,
    auxiliar integer NOT NULL,
    descricao varchar(100) DEFAULT '',
    filho integer DEFAULT 0,
    grupo integer DEFAULT 0
);

CREATE TABLE centro_custo_m (
    record_id bigserial PRIMARY KEY,
    empresa_id integer NOT NULL,
    auxiliar bigint DEFAULT 0,
    auxiliar_c integer DEFAULT 0,
    data date,
    id_pedido integer DEFAULT 0,
    nrocomum integer DEFAULT 0,
    pedido integer DEFAULT 0,
    quantidade double precision DEFAULT 0,
    tipo integer DEFAULT 0,
    valor double precision DEFAULT 0
);

-- Ledger entries: one posting (nrocomum) has entries with contra false/true.
CREATE TABLE corrente (
    record_id serial PRIMARY KEY,
    empresa_id integer NOT NULL,
    numero integer DEFAULT 0,
    nrocomum integer DEFAULT 0,
    data date,
    lancamento timestamp DEFAULT now(),
    hora varchar(8) DEFAULT '',
    historico_id integer DEFAULT 0,
    historico varchar(100) DEFAULT '',
    descricao varchar(100) DEFAULT '',
    complemento varchar(200) DEFAULT '',
    valor double precision DEFAULT 0,
    valorsem_imposto double precision DEFAULT 0,
    status boolean DEFAULT true,
    situacao boolean DEFAULT true,
    contra boolean DEFAULT false,
    caixa_id integer DEFAULT -1,
    auxiliar_conta integer DEFAULT 0,
    nome_conta varchar(100) DEFAULT '',
    diversos_id integer DEFAULT 0,
    auxiliar_centrocusto integer DEFAULT 0,
    tipo integer DEFAULT 0,
    numero_banco integer DEFAULT 0,
    cartao integer DEFAULT 0,
    operacao integer DEFAULT 0,
    convenio_id integer DEFAULT 0,
    pedido integer DEFAULT 0,
    titulo integer DEFAULT 0,
    baixa smallint DEFAULT 0
);
CREATE INDEX corrente_nrocomum ON corrente (empresa_id, nrocomum);
CREATE INDEX corrente_conta ON corrente (empresa_id, auxiliar_conta, data);

CREATE TABLE contrapartida (
    record_id serial PRIMARY KEY,
    empresa_id integer NOT NULL,
    conta integer DEFAULT 0,
    contra integer DEFAULT 0,
    nrocomum integer DEFAULT 0
);

-- Receivable (posicao true) and payable (posicao false) titles; origem is corrente.numero.
CREATE TABLE titulos (
    record_id serial PRIMARY KEY,
    empresa_id integer NOT NULL,
    titulo integer NOT NULL,
    origem integer DEFAULT 0,
    nrocomum integer DEFAULT 0,
    vencimento date,
    valor double precision DEFAULT 0,
    saldo double precision DEFAULT 0,
    baixas integer DEFAULT 0,
    posicao boolean DEFAULT true,
    situacao boolean DEFAULT true,
    sispag boolean DEFAULT false,
    complemento varchar(200) DEFAULT ''
);

-- Bank slips: tipo 'RM' remittance, 'RT' return; modelo 'C' collection, 'P' payment.
CREATE TABLE sispag (
    record_id serial PRIMARY KEY,
    empresa_id integer NOT NULL,
    tipo varchar(2) DEFAULT 'RM',
    modelo varchar(1) DEFAULT 'C',
    titulo integer DEFAULT 0,
    cliente_id integer DEFAULT 0,
    nome varchar(100) DEFAULT '',
    vencimento date,
    valor double precision DEFAULT 0,
    remessa bigint DEFAULT 0,
    data date,
    banco varchar(5) DEFAULT '',
    agencia varchar(10) DEFAULT '',
    conta varchar(20) DEFAULT '',
    carteira varchar(10) DEFAULT '',
    acrescimo double precision DEFAULT 0,
    desconto double precision DEFAULT 0,
    valor_pago double precision DEFAULT 0,
    pendente boolean DEFAULT false,
    retorno_erro boolean DEFAULT false,
    baixado boolean DEFAULT false,
    ocorrencia varchar(100) DEFAULT '',
    nosso_numero varchar(30) DEFAULT '',
    linha_digitavel varchar(60) DEFAULT '',
    codigo_barra_num varchar(60) DEFAULT ''
);

-- Cash registers (one per day) and their movements.
CREATE TABLE caixa (
    record_id serial PRIMARY KEY,
    empresa_id integer NOT NULL,
    abertura_dia date,
    usuario varchar(50) DEFAULT '',
    descricao varchar(50) DEFAULT '',
    status boolean DEFAULT false
);

CREATE TABLE caixa_movimento (
    record_id serial PRIMARY KEY,
    empresa_id integer NOT NULL,
    caixa_id integer DEFAULT -1,
    tipo integer DEFAULT 0,
    historico integer DEFAULT 0,
    data timestamp DEFAULT now(),
    hora varchar(8) DEFAULT '',
    vencimento date,
    valor double precision DEFAULT 0,
    pedido integer DEFAULT 0,
    uso integer DEFAULT 1,
    nota integer DEFAULT 0,
    cupom integer DEFAULT 0,
    modelo_nota smallint DEFAULT 0,
    status boolean DEFAULT false,
    numero integer DEFAULT 0,
    nrocomum integer DEFAULT 0,
    titulo integer DEFAULT 0,
    parcela integer DEFAULT 1,
    parcelas integer DEFAULT 1,
    auxiliar integer DEFAULT 0,
    diversos_id integer DEFAULT 0,
    nome_conta varchar(100) DEFAULT '',
    cnpj_cic varchar(20) DEFAULT '',
    complemento varchar(200) DEFAULT '',
    banco varchar(5) DEFAULT '',
    agencia varchar(10) DEFAULT '',
    conta varchar(20) DEFAULT '',
    cheque varchar(20) DEFAULT '',
    linha_digitavel varchar(60) DEFAULT '',
    codigo_barra varchar(60) DEFAULT '',
    nosso_numero varchar(30) DEFAULT '',
    juros_dia double precision DEFAULT 0,
    percentual_titulo double precision DEFAULT 0,
    datalimitedesconto date,
    convenio_id integer DEFAULT 0,
    nome_rede varchar(100) DEFAULT '',
    nome_administradora varchar(100) DEFAULT '',
    operadora_cartao integer DEFAULT 0,
    cnpj_operadora_cartao varchar(20) DEFAULT '',
    operadora_nome_cartao varchar(100) DEFAULT ''
);

-- Payment plans.
CREATE TABLE planos_pagamento (
    record_id serial PRIMARY KEY,
    empresa_id integer NOT NULL,
    plano smallint NOT NULL,
    descricao varchar(50) DEFAULT '',
    juro numeric(15,2) DEFAULT 0,
    desconto numeric(15,2) DEFAULT 0,
    web boolean DEFAULT false
);

CREATE TABLE planos_condicoes (
    record_id serial PRIMARY KEY,
    plano_id integer NOT NULL,
    plano smallint NOT NULL,
    dias smallint DEFAULT 0
);

CREATE TABLE moedas (
    record_id serial PRIMARY KEY,
    empresa_id integer NOT NULL,
    de integer NOT NULL,
    valor double precision DEFAULT 1
);

-- Products, prices, units.
CREATE TABLE unidade (
    record_id serial PRIMARY KEY,
    abreviado varchar(10) DEFAULT '',
    descricao varchar(50) DEFAULT '',
    quantidade double precision DEFAULT 1
);

CREATE TABLE cfo (
    record_id serial PRIMARY KEY,
    cfo varchar(10) DEFAULT '',
    descricao varchar(200) DEFAULT ''
);

CREATE TABLE estados (
    record_id serial PRIMARY KEY,
    uf varchar(2) NOT NULL,
    nome varchar(50) DEFAULT ''
);

CREATE TABLE cidades (
    record_id serial PRIMARY KEY,
    estado_id integer NOT NULL,
    nome_cidade varchar(60) DEFAULT '',
    codigo_municipio varchar(10) DEFAULT ''
);

CREATE TABLE estoque (
    record_id serial PRIMARY KEY,
    empresa_id integer NOT NULL,
    codigo varchar(30) NOT NULL,
    nome varchar(120) DEFAULT '',
    situacao boolean DEFAULT true,
    tipo integer DEFAULT 0,
    unidade integer DEFAULT 0,
    medida_entrada integer DEFAULT 0,
    medida_saida integer DEFAULT 0,
    quantidade double precision DEFAULT 0,
    qtd_estocagem double precision DEFAULT 0,
    minimo double precision DEFAULT 0,
    maximo double precision DEFAULT 0,
    giro double precision DEFAULT 0,
    custo_medio double precision DEFAULT 0,
    custo_mercadoria double precision DEFAULT 0,
    teto double precision DEFAULT 0,
    aliquota double precision DEFAULT 0,
    aliquota_pis double precision DEFAULT 0,
    aliquota_cofins double precision DEFAULT 0,
    ipi double precision DEFAULT 0,
    icmsv double precision DEFAULT 0,
    cf varchar(10) DEFAULT '',
    cf_codigo varchar(10) DEFAULT '',
    cfo_entrada varchar(10) DEFAULT '',
    cfo_saida varchar(10) DEFAULT '',
    abc varchar(5) DEFAULT '',
    marca varchar(50) DEFAULT '',
    local varchar(50) DEFAULT '',
    atributo varchar(50) DEFAULT '',
    maquinas varchar(50) DEFAULT '',
    aquisicao varchar(20) DEFAULT '',
    moeda integer DEFAULT 1,
    controla_lote boolean DEFAULT false,
    codigo_anvisa varchar(20) DEFAULT '',
    cod_class_ibs_cbs varchar(10) DEFAULT '',
    cst_ibs_cbs varchar(10) DEFAULT '',
    adremibs double precision DEFAULT 0,
    adremcbs double precision DEFAULT 0,
    decimaisq smallint DEFAULT 2,
    decimaisu smallint DEFAULT 2,
    grade varchar(30) DEFAULT ''
);

CREATE TABLE estoque_venda (
    record_id serial PRIMARY KEY,
    empresa_id integer NOT NULL,
    codigo varchar(30) NOT NULL,
    tabela smallint DEFAULT 1,
    valor double precision DEFAULT 0
);

CREATE TABLE produtos_lote (
    record_id serial PRIMARY KEY,
    empresa_id integer NOT NULL,
    codigo varchar(30) DEFAULT '',
    lote varchar(30) DEFAULT '',
    validade date,
    quantidade double precision DEFAULT 0
);

CREATE TABLE produtos_receita (
    record_id serial PRIMARY KEY,
    empresa_id integer NOT NULL,
    codigo varchar(30) NOT NULL,
    componente varchar(30) NOT NULL,
    unidade varchar(10) DEFAULT '',
    tipo integer DEFAULT 0,
    quantidade double precision DEFAULT 0,
    custo double precision DEFAULT 0,
    observacao text DEFAULT ''
);

-- Orders (uso 1 = live) and their items.
CREATE TABLE pedido (
    record_id serial PRIMARY KEY,
    empresa_id integer NOT NULL,
    pedido integer NOT NULL,
    uso integer DEFAULT 1,
    tipo integer DEFAULT 1,
    emissao date,
    entrega date,
    hora varchar(8) DEFAULT '',
    cliente_id integer DEFAULT 0,
    cgc_cic varchar(20) DEFAULT '',
    vendedor integer DEFAULT 0,
    comissao_vendedor double precision DEFAULT 0,
    itens smallint DEFAULT 0,
    situacao boolean DEFAULT true,
    caixa integer DEFAULT 0,
    cfo varchar(10) DEFAULT '',
    tabela smallint DEFAULT 1,
    plano_pagamento smallint DEFAULT 0,
    plano_pagamento_id integer DEFAULT 0,
    cambio integer DEFAULT 1,
    cambio_dia double precision DEFAULT 0,
    em_uso boolean DEFAULT false,
    nome_maquina_uso varchar(50) DEFAULT '',
    atualizou_estoque boolean DEFAULT false,
    entregue boolean DEFAULT false,
    entregador integer DEFAULT 0,
    frete_por_conta integer DEFAULT 0,
    transporte_id integer DEFAULT 0,
    tipo_endereco integer DEFAULT 1,
    codigo_rastreio varchar(50) DEFAULT '',
    n_os integer DEFAULT 0,
    ordem_producao varchar(30) DEFAULT '',
    pedido_original varchar(30) DEFAULT '',
    pagto_loja varchar(100) DEFAULT '',
    qrcode text DEFAULT '',
    qrcode_string text DEFAULT '',
    transferencia integer DEFAULT 0,
    possui_nota boolean DEFAULT false,
    possui_cupom boolean DEFAULT false
);

CREATE TABLE pedido_item (
    record_id serial PRIMARY KEY,
    empresa_id integer NOT NULL,
    pedido integer NOT NULL,
    uso integer DEFAULT 1,
    item smallint DEFAULT 0,
    status boolean DEFAULT true,
    tipo integer DEFAULT 0,
    operacao boolean DEFAULT false,
    codigo varchar(30) DEFAULT '',
    produto varchar(120) DEFAULT '',
    produto_id integer DEFAULT 0,
    estoque_id integer DEFAULT 0,
    tipo_produto integer DEFAULT 0,
    unidade varchar(10) DEFAULT '',
    unidade_nro integer DEFAULT 0,
    quantidade double precision DEFAULT 0,
    unitario double precision DEFAULT 0,
    desconto double precision DEFAULT 0,
    frete double precision DEFAULT 0,
    peso double precision DEFAULT 0,
    teto double precision DEFAULT 0,
    aliquota double precision DEFAULT 0,
    icmsv double precision DEFAULT 0,
    icms_percentual double precision DEFAULT 0,
    ipi double precision DEFAULT 0,
    icms_st double precision DEFAULT 0,
    pis double precision DEFAULT 0,
    cofins double precision DEFAULT 0,
    imp_vii double precision DEFAULT 0,
    cfo varchar(10) DEFAULT '',
    marca varchar(50) DEFAULT '',
    grade varchar(30) DEFAULT '',
    observacao text DEFAULT '',
    conta_despesa integer DEFAULT 0,
    decimaisq smallint DEFAULT 2,
    decimaisu smallint DEFAULT 2,
    tempo_produto double precision DEFAULT 0,
    despesa double precision DEFAULT 0,
    lotes text DEFAULT ''
);

CREATE TABLE comissao (
    record_id serial PRIMARY KEY,
    empresa_id integer NOT NULL,
    pedido integer DEFAULT 0,
    vendedor integer DEFAULT 0,
    comissao double precision DEFAULT 0,
    valor numeric(15,2) DEFAULT 0
);

-- Invoices (nota) and their items.
CREATE TABLE nota (
    record_id serial PRIMARY KEY,
    empresa_id integer NOT NULL,
    nota integer NOT NULL,
    modelo_nota smallint DEFAULT 0,
    uso integer DEFAULT 1,
    pedido integer DEFAULT 0,
    cliente_id integer DEFAULT 0,
    data_emissao date,
    hora_saida time,
    itens smallint DEFAULT 0,
    total double precision DEFAULT 0,
    icms_s double precision DEFAULT 0,
    servico double precision DEFAULT 0,
    status boolean DEFAULT false,
    estornada boolean DEFAULT false,
    transportadora integer DEFAULT 0,
    protocolo_nfe varchar(50) DEFAULT '',
    recibo_nfe varchar(50) DEFAULT '',
    nfe_chave_acesso varchar(60) DEFAULT '',
    resposta_situacao text DEFAULT '',
    motivo_erro_retorno_nfe text DEFAULT ''
);

CREATE TABLE nota_item (
    record_id serial PRIMARY KEY,
    empresa_id integer NOT NULL,
    nota integer NOT NULL,
    uso integer DEFAULT 1,
    item smallint DEFAULT 0,
    cliente_id integer DEFAULT 0,
    codigo varchar(30) DEFAULT '',
    produto varchar(120) DEFAULT '',
    estoque_id integer DEFAULT 0,
    tipo_produto integer DEFAULT 0,
    unidade varchar(10) DEFAULT '',
    unidade_nro integer DEFAULT 0,
    quantidade double precision DEFAULT 0,
    unitario double precision DEFAULT 0,
    cfo varchar(10) DEFAULT '',
    cfo_saida varchar(10) DEFAULT '',
    ncm varchar(10) DEFAULT '',
    marca varchar(50) DEFAULT '',
    icms double precision DEFAULT 0,
    icms_percentual double precision DEFAULT 0,
    ipi_percentual double precision DEFAULT 0,
    aliquota_pis double precision DEFAULT 0,
    aliquota_cofins double precision DEFAULT 0
);

-- Change log written by the screens (Mestre.classes.log_empresa and Fi_20_00).
CREATE TABLE logs (
    record_id serial PRIMARY KEY,
    empresa_id integer DEFAULT 0,
    usuario varchar(50) DEFAULT '',
    data_hora timestamp DEFAULT now(),
    comando varchar(20) DEFAULT '',
    tabela varchar(50) DEFAULT '',
    id_tabela integer DEFAULT 0,
    maquina varchar(50) DEFAULT '',
    formulario varchar(50) DEFAULT '',
    campo_principal varchar(50) DEFAULT '',
    campos_alterados text DEFAULT '',
    dados_linha text DEFAULT ''
);
