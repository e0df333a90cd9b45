// Layout of the sales order screen Ge_23_23 (its designer file was not in the first commit): the controls
// and data sources its ten files read and write, in their plainest arrangement, with its handlers joined.
using System;
using System.Data;
using System.Drawing;
using System.Windows.Forms;

namespace financeiro
{
    public partial class Ge_23_23
    {
        public dataset.dts1 dts1;
        public dataset.dts2 dts2;
        public dataset.dts3 dts3;
        public dataset.dts4 dts4;
        public dataset.dts5 dts5;
        public BindingSource pedidoBindingSource, pedido_itemBindingSource, cb_clientesBindingSource, cb_vendedores_BindingSource, cfoBindingSource, bsProdutosLote;
        public DataTable TipoPedido = new DataTable(), dtTipoEndereco = new DataTable(), dtProdutosLote = new DataTable(), dtIngrediente = new DataTable();
        public int IdClienteAtual = 0;

        public TabControl tabControlNota, tabMae;
        public TabPage tabPedido, tabForma, tabPageNota, tabItens, tabLotes, tabOpcoes;
        public DataGridView grid1, grid31, gridLotes, grid_notas_ref;
        public DataGridViewTextBoxColumn item, codigo, produto, unidade, quantidade, unitario, desconto, total, cfo, tipo1, tipo_produto, qtd_estoque, colTetoDesconto, notas_ref;
        public DataGridViewCheckBoxColumn lixeira;
        public DataGridViewButtonColumn excluir_item, centro_de_custo, colRegras, ColLotes, colEstrutura;
        public Panel panel_cabecalho, panelDesconto, panel_botoes, panel_botoes_grid, panelUserSenha, pnDesconto, panelCpfCupom, panel_notas_ref,
            panel_lixeira, panelCheque, panelServico, pnAtualizacao, panel4, panel20;
        public TextBox txtPedido, txtNota, txtCupom, txtOs, txtOP, txtPo, txtCgc, txtNumeroVendedor, txtcomissaoVendedor, txtEmissao, txtDesconto, txtDescPerc, txtFrete,
            txtSenha, txtDescValor, txtDescPercent, txtCupomCpf, txtRodapePedido, txtRodapePadrao, txtCFOP, txtCotacaoDia, txtRastreio, txtCnpjTransp,
            txtDescricaoTransportadora, txtTransportadoraNota, txtCFPEntregador, txtNomeEntregador;
        public ComboBox cb_clientes, cb_vendedores, cbTipoPedido, cb_frete, cbCambio, cbRegras, cbTipoEndereco, cbEnderecos, cbTipoCupom, cbOrcPadrao, cbImpRelPadrao, comboUsuario;
        public DateTimePicker dateEntrega, dtHoraEntrega;
        public CheckBox ckAtualizaEstoque, ckEntrada, ckSaida, ck_entregue, ckFaturado, ckImpostos, ckHoraServidor, ckMostrarEstoqueMenor, ckDadosTecProd, ckMostrarDescImpPedido,
            ckImprimeOrcDireto, ckOcultaValores, ckBloqueiaAgrupamento, ckDesabilitarTroca, ckBlocUnitNGerente, ckBloqueiaSemEstoque, ckBloqueiaCoresPesquisa, ckNaoFecharPedidoLimite;
        public RadioButton radioValor, radioPorcento, rbDescValor, radioNfe, radioNfA1, radioRps;
        public Label label7, label28, lblProdutos, lblPeso, lblTotalQtde, lblUso, lbl_comissao, lbl_estornar, lbl_dados, lblStatusPagSeguro, lblPedidosAgrupados, label_eviada_sefaz;
        public LinkLabel linkLabel_sefaz;
        public Button btnNovoPedido, btnAddItem, btnFechaPedido, btnOrcamento, btnPesquisaPedido, btnCliente, btnVendedor, btnConcluido, btnGerar, btnImporta, btnRegras,
            btnTrocar, btnEmail, btnCampos, btn_ordem, btn_colunas, btn_duas_vias, btn_danfe, btn_cupom, btn_agrupamento, btn_comissao, btn_estornar, btn_remover_cupom, btnXCupom,
            btnAvancarN, btnVoltarN, btnAvancarP, btnVoltarP, btnLibUnitario, btnSalvaRodape, btnDesbloquearConfig, btnOk, btnFecharGerente, btnConfirmaDesconto, btnEnvia, btnNaoEnvia, btnCancelar,
            button_24, picNtEntradaFechar;
        public ContextMenuStrip contextMenuStrip2;

        private T Novo<T>(Control pai, string nome, int x, int y, int largura, string texto = "") where T : Control, new()
        {
            T c = new T { Name = nome, Location = new Point(x, y), Text = texto };
            if (largura > 0) c.Width = largura;
            pai.Controls.Add(c);
            return c;
        }

        private TextBox Texto(Control pai, string nome, string rotulo, int x, int y, int largura)
        {
            if (rotulo.Length > 0) Novo<Label>(pai, "lbl_" + nome, x, y, largura, rotulo).AutoSize = true;
            return Novo<TextBox>(pai, nome, x, y + 16, largura);
        }

        private ComboBox Combo(Control pai, string nome, string rotulo, int x, int y, int largura, params object[] itens)
        {
            if (rotulo.Length > 0) Novo<Label>(pai, "lbl_" + nome, x, y, largura, rotulo).AutoSize = true;
            ComboBox c = Novo<ComboBox>(pai, nome, x, y + 16, largura);
            c.DropDownStyle = ComboBoxStyle.DropDownList;
            c.Items.AddRange(itens);
            return c;
        }

        private Button Botao(Control pai, string nome, string texto, int x, int y, EventHandler clique = null)
        {
            Button b = Novo<Button>(pai, nome, x, y, 110, texto);
            b.Height = 28;
            if (clique != null) b.Click += clique;
            return b;
        }

        private T Coluna<T>(string nome, string cabecalho, string campo, int largura) where T : DataGridViewColumn, new()
        {
            T c = new T { Name = nome, HeaderText = cabecalho, DataPropertyName = campo, Width = largura };
            grid1.Columns.Add(c);
            return c;
        }

        private void InitializeComponent()
        {
            dts1 = new dataset.dts1();
            dts2 = new dataset.dts2();
            dts3 = new dataset.dts3();
            dts4 = new dataset.dts4();
            dts5 = new dataset.dts5();
            pedidoBindingSource = new BindingSource { DataSource = dts4, DataMember = "pedido" };
            pedido_itemBindingSource = new BindingSource { DataSource = dts4, DataMember = "pedido_item" };
            cb_clientesBindingSource = new BindingSource();
            cb_vendedores_BindingSource = new BindingSource();
            cfoBindingSource = new BindingSource { DataSource = dts1, DataMember = "cfo" };
            bsProdutosLote = new BindingSource { DataSource = dtProdutosLote };
            dtTipoEndereco.Columns.Add("item", typeof(int));
            dtTipoEndereco.Columns.Add("descricao", typeof(string));
            foreach (string c in new[] { "codigo", "lote", "nome", "record_id", "item", "tipo" }) dtProdutosLote.Columns.Add(c, c == "record_id" || c == "item" || c == "tipo" ? typeof(int) : typeof(string));
            dtProdutosLote.Columns.Add("quantidade", typeof(double));
            dtProdutosLote.Columns.Add("validade", typeof(DateTime));
            foreach (string c in new[] { "codigo", "produto", "codigo_pai", "abc" }) dtIngrediente.Columns.Add(c, typeof(string));
            foreach (string c in new[] { "item", "pedido", "uso" }) dtIngrediente.Columns.Add(c, typeof(int));
            dtIngrediente.Columns.Add("quantidade", typeof(double));
            contextMenuStrip2 = new ContextMenuStrip();

            SuspendLayout();
            Name = "Ge_23_23";
            Text = "Pedido de Venda";
            label_Controles.Text = "Pedido de Venda";
            ClientSize = new Size(1000, 680);

            // Order, client and seller
            panel_cabecalho = Novo<Panel>(this, "panel_cabecalho", 8, 44, 980);
            panel_cabecalho.Height = 150;
            txtPedido = Texto(panel_cabecalho, "txtPedido", "Pedido", 0, 0, 80);
            btnVoltarP = Botao(panel_cabecalho, "btnVoltarP", "<", 84, 14); btnVoltarP.Width = 24;
            btnAvancarP = Botao(panel_cabecalho, "btnAvancarP", ">", 110, 14); btnAvancarP.Width = 24;
            btnPesquisaPedido = Botao(panel_cabecalho, "btnPesquisaPedido", "Pesquisar", 138, 14, btnPesquisaPedido_Click); btnPesquisaPedido.Width = 70;
            txtNota = Texto(panel_cabecalho, "txtNota", "Nota", 212, 0, 70);
            btnVoltarN = Botao(panel_cabecalho, "btnVoltarN", "<", 284, 14); btnVoltarN.Width = 24;
            btnAvancarN = Botao(panel_cabecalho, "btnAvancarN", ">", 310, 14); btnAvancarN.Width = 24;
            txtCupom = Texto(panel_cabecalho, "txtCupom", "Cupom", 338, 0, 60);
            cbTipoCupom = Combo(panel_cabecalho, "cbTipoCupom", "Tipo", 402, 0, 70, "ECF", "CFE", "NFC-e");
            txtOs = Texto(panel_cabecalho, "txtOs", "O.S.", 476, 0, 60);
            txtOP = Texto(panel_cabecalho, "txtOP", "O.P.", 540, 0, 60);
            txtPo = Texto(panel_cabecalho, "txtPo", "Pedido original", 604, 0, 90);
            txtEmissao = Texto(panel_cabecalho, "txtEmissao", "Emissão", 698, 0, 80);
            txtEmissao.ReadOnly = true;
            Novo<Label>(panel_cabecalho, "lbl_entrega", 782, 0, 90, "Entrega");
            dateEntrega = Novo<DateTimePicker>(panel_cabecalho, "dateEntrega", 782, 16, 100);
            dateEntrega.Format = DateTimePickerFormat.Short;
            dtHoraEntrega = Novo<DateTimePicker>(panel_cabecalho, "dtHoraEntrega", 886, 16, 70);
            dtHoraEntrega.Format = DateTimePickerFormat.Custom;
            dtHoraEntrega.CustomFormat = "HH:mm";
            dtHoraEntrega.ShowUpDown = true;
            radioNfe = Novo<RadioButton>(panel_cabecalho, "radioNfe", 212, 40, 50, "NF-e");
            radioNfA1 = Novo<RadioButton>(panel_cabecalho, "radioNfA1", 264, 40, 50, "NF A1");
            radioRps = Novo<RadioButton>(panel_cabecalho, "radioRps", 316, 40, 50, "RPS");
            radioNfe.Checked = true;

            txtCgc = Texto(panel_cabecalho, "txtCgc", "CNPJ/CPF", 0, 62, 130);
            cb_clientes = Combo(panel_cabecalho, "cb_clientes", "Cliente", 134, 62, 330);
            cb_clientes.DataSource = cb_clientesBindingSource;
            btnCliente = Botao(panel_cabecalho, "btnCliente", "...", 468, 76); btnCliente.Width = 30;
            txtNumeroVendedor = Texto(panel_cabecalho, "txtNumeroVendedor", "Vendedor", 504, 62, 50);
            cb_vendedores = Combo(panel_cabecalho, "cb_vendedores", "", 558, 78, 220);
            cb_vendedores.DataSource = cb_vendedores_BindingSource;
            btnVendedor = Botao(panel_cabecalho, "btnVendedor", "...", 782, 76); btnVendedor.Width = 30;
            txtcomissaoVendedor = Texto(panel_cabecalho, "txtcomissaoVendedor", "% Comissão", 816, 62, 60);
            cbTipoPedido = Combo(panel_cabecalho, "cbTipoPedido", "Tipo do pedido", 0, 104, 130, "01 - VENDA");
            cbTipoEndereco = Combo(panel_cabecalho, "cbTipoEndereco", "Endereço", 134, 104, 150);
            cbTipoEndereco.DataSource = dtTipoEndereco;
            cbTipoEndereco.DisplayMember = "descricao";
            cbTipoEndereco.ValueMember = "item";
            cbEnderecos = Combo(panel_cabecalho, "cbEnderecos", "", 288, 120, 176);
            cbCambio = Combo(panel_cabecalho, "cbCambio", "Câmbio", 468, 104, 150, "1 - REAL(R$)", "2 - DÓLAR(US$)", "3 - EURO(€)", "4 - GUARANI(₲)",
                "5 - PESO ARGENTINA($)", "6 - PESO CHILE($)", "7 - LIBRA REINO UNIDO(£)");
            txtCotacaoDia = Texto(panel_cabecalho, "txtCotacaoDia", "Cotação", 622, 104, 60);
            txtCotacaoDia.Text = "1,00";
            cbRegras = Combo(panel_cabecalho, "cbRegras", "Regra de impostos", 686, 104, 180);
            lblUso = Novo<Label>(panel_cabecalho, "lblUso", 870, 120, 110, "PEDIDO EM USO");
            lblUso.ForeColor = Color.Red;
            lblUso.Visible = false;
            ck_entregue = Novo<CheckBox>(panel_cabecalho, "ck_entregue", 870, 100, 80, "Entregue");

            // The items, payments and invoice tabs
            tabControlNota = Novo<TabControl>(this, "tabControlNota", 8, 198, 980);
            tabControlNota.Height = 330;
            tabPedido = new TabPage("Itens") { Name = "tabPedido" };
            tabForma = new TabPage("Formas de pagamento") { Name = "tabForma" };
            tabPageNota = new TabPage("Nota") { Name = "tabPageNota" };
            tabOpcoes = new TabPage("Opções") { Name = "tabOpcoes" };
            tabControlNota.TabPages.AddRange(new[] { tabPedido, tabForma, tabPageNota, tabOpcoes });
            tabMae = Novo<TabControl>(tabPedido, "tabMae", 0, 0, 0);
            tabMae.Dock = DockStyle.Fill;
            tabItens = new TabPage("Produtos") { Name = "tabItens" };
            tabLotes = new TabPage("Lotes") { Name = "tabLotes" };
            tabMae.TabPages.AddRange(new[] { tabItens, tabLotes });
            grid1 = Novo<DataGridView>(tabItens, "grid1", 0, 0, 0);
            grid1.Dock = DockStyle.Fill;
            grid1.AutoGenerateColumns = false;
            grid1.AllowUserToAddRows = false;
            item = Coluna<DataGridViewTextBoxColumn>("item", "Item", "item", 40);
            codigo = Coluna<DataGridViewTextBoxColumn>("codigo", "Código", "codigo", 90);
            produto = Coluna<DataGridViewTextBoxColumn>("produto", "Produto", "produto", 240);
            unidade = Coluna<DataGridViewTextBoxColumn>("unidade", "Un.", "unidade", 40);
            quantidade = Coluna<DataGridViewTextBoxColumn>("quantidade", "Quantidade", "quantidade", 80);
            unitario = Coluna<DataGridViewTextBoxColumn>("unitario", "Unitário", "unitario", 80);
            desconto = Coluna<DataGridViewTextBoxColumn>("desconto", "Desconto", "desconto", 70);
            total = Coluna<DataGridViewTextBoxColumn>("total", "Total", "total", 90);
            total.ReadOnly = true;
            cfo = Coluna<DataGridViewTextBoxColumn>("cfo", "CFOP", "cfo", 50);
            tipo1 = Coluna<DataGridViewTextBoxColumn>("tipo1", "Tipo", "tipo", 40);
            tipo_produto = Coluna<DataGridViewTextBoxColumn>("tipo_produto", "Tipo produto", "tipo_produto", 40);
            tipo_produto.Visible = false;
            qtd_estoque = Coluna<DataGridViewTextBoxColumn>("qtd_estoque", "Estoque", "qtd_estoque", 70);
            qtd_estoque.ReadOnly = true;
            colTetoDesconto = Coluna<DataGridViewTextBoxColumn>("colTetoDesconto", "Teto desc.", "teto", 60);
            colTetoDesconto.Visible = false;
            lixeira = Coluna<DataGridViewCheckBoxColumn>("lixeira", "Ativo", "situacao", 40);
            lixeira.Visible = false;
            notas_ref = Coluna<DataGridViewTextBoxColumn>("notas_ref", "Notas ref.", "", 60);
            notas_ref.Visible = false;
            // The item's cost, filled by the order-sheet import Ge_23_03_1.
            Coluna<DataGridViewTextBoxColumn>("custo_mercadoria", "Custo", "", 70).Visible = false;
            centro_de_custo = Coluna<DataGridViewButtonColumn>("centro_de_custo", "C. custo", "", 50);
            colRegras = Coluna<DataGridViewButtonColumn>("colRegras", "Regras", "", 50);
            ColLotes = Coluna<DataGridViewButtonColumn>("ColLotes", "Lotes", "", 50);
            colEstrutura = Coluna<DataGridViewButtonColumn>("colEstrutura", "Estrutura", "", 60);
            excluir_item = Coluna<DataGridViewButtonColumn>("excluir_item", "Excluir", "", 50);
            excluir_item.Text = "X";
            excluir_item.UseColumnTextForButtonValue = true;
            gridLotes = Novo<DataGridView>(tabLotes, "gridLotes", 0, 0, 0);
            gridLotes.Dock = DockStyle.Fill;
            gridLotes.DataSource = bsProdutosLote;
            grid31 = Novo<DataGridView>(tabForma, "grid31", 0, 0, 0);
            grid31.Dock = DockStyle.Fill;
            grid31.AllowUserToAddRows = gridLotes.AllowUserToAddRows = false;
            grid31.DataSource = new BindingSource { DataSource = dts1, DataMember = "caixa_movimento" };
            label_eviada_sefaz = Novo<Label>(tabPageNota, "label_eviada_sefaz", 8, 8, 80);
            linkLabel_sefaz = Novo<LinkLabel>(tabPageNota, "linkLabel_sefaz", 8, 30, 600, "Consultar a nota no portal da NF-e".PadRight(90));
            txtTransportadoraNota = Texto(tabPageNota, "txtTransportadoraNota", "Transportadora", 8, 56, 300);
            panelServico = Novo<Panel>(tabPageNota, "panelServico", 8, 100, 300);
            panelServico.Visible = false;

            // Options of the screen (item 34 of empresa_parametro)
            panel4 = Novo<Panel>(tabOpcoes, "panel4", 8, 8, 460);
            panel4.Height = 280;
            txtRodapePadrao = Texto(panel4, "txtRodapePadrao", "Rodapé padrão", 0, 0, 440);
            txtCFOP = Texto(panel4, "txtCFOP", "CFOP padrão", 0, 40, 60);
            ckImpostos = Novo<CheckBox>(panel4, "ckImpostos", 70, 56, 120, "Calcula impostos");
            ckHoraServidor = Novo<CheckBox>(panel4, "ckHoraServidor", 200, 56, 140, "Hora do servidor");
            ckMostrarEstoqueMenor = Novo<CheckBox>(panel4, "ckMostrarEstoqueMenor", 0, 84, 220, "Mostrar estoque menor");
            ckDadosTecProd = Novo<CheckBox>(panel4, "ckDadosTecProd", 230, 84, 220, "Dados técnicos do produto");
            ckMostrarDescImpPedido = Novo<CheckBox>(panel4, "ckMostrarDescImpPedido", 0, 108, 220, "Desconto na impressão");
            ckImprimeOrcDireto = Novo<CheckBox>(panel4, "ckImprimeOrcDireto", 230, 108, 220, "Imprime orçamento direto");
            ckBloqueiaAgrupamento = Novo<CheckBox>(panel4, "ckBloqueiaAgrupamento", 0, 132, 220, "Bloqueia agrupamento");
            ckDesabilitarTroca = Novo<CheckBox>(panel4, "ckDesabilitarTroca", 230, 132, 220, "Desabilitar troca");
            ckBlocUnitNGerente = Novo<CheckBox>(panel4, "ckBlocUnitNGerente", 0, 156, 220, "Unitário só gerente");
            ckBloqueiaSemEstoque = Novo<CheckBox>(panel4, "ckBloqueiaSemEstoque", 230, 156, 220, "Bloqueia sem estoque");
            ckBloqueiaCoresPesquisa = Novo<CheckBox>(panel4, "ckBloqueiaCoresPesquisa", 0, 180, 220, "Sem cores na pesquisa");
            ckNaoFecharPedidoLimite = Novo<CheckBox>(panel4, "ckNaoFecharPedidoLimite", 230, 180, 220, "Não fechar acima do limite");
            cbOrcPadrao = Combo(panel4, "cbOrcPadrao", "Orçamento padrão", 0, 204, 150, "Fa_17_01", "Fa_17_05", "Fa_17_06", "Fa_17_22");
            cbImpRelPadrao = Combo(panel4, "cbImpRelPadrao", "Impressão padrão", 160, 204, 150, "Visualizar", "Imprimir");
            btnSalvaRodape = Botao(panel4, "btnSalvaRodape", "Salvar", 320, 218);
            panel20 = Novo<Panel>(tabOpcoes, "panel20", 480, 8, 300);
            ckFaturado = Novo<CheckBox>(panel20, "ckFaturado", 0, 0, 120, "Faturado");
            ckOcultaValores = Novo<CheckBox>(panel20, "ckOcultaValores", 0, 24, 160, "Ocultar valores na impressão");
            btnDesbloquearConfig = Botao(tabOpcoes, "btnDesbloquearConfig", "Desbloquear", 480, 120);

            // Totals, discount and freight
            panelDesconto = Novo<Panel>(this, "panelDesconto", 8, 532, 980);
            panelDesconto.Height = 60;
            radioValor = Novo<RadioButton>(panelDesconto, "radioValor", 0, 0, 70, "Valor");
            radioPorcento = Novo<RadioButton>(panelDesconto, "radioPorcento", 0, 22, 70, "%");
            radioValor.Checked = true;
            txtDesconto = Texto(panelDesconto, "txtDesconto", "Desconto", 74, 0, 80);
            txtDescPerc = Texto(panelDesconto, "txtDescPerc", "% Desconto", 158, 0, 60);
            txtDescPerc.Enabled = false;
            txtDesconto.Text = txtDescPerc.Text = "0,00";
            cb_frete = Combo(panelDesconto, "cb_frete", "Frete por conta", 222, 0, 150, "0 - Emitente", "1 - Destinatário", "2 - Terceiros", "9 - Sem frete", "4 - Próprio destinatário");
            txtFrete = Texto(panelDesconto, "txtFrete", "Frete", 376, 0, 80);
            txtFrete.Text = "0,00";
            Novo<Label>(panelDesconto, "lbl_produtos", 470, 0, 70, "Produtos");
            lblProdutos = Novo<Label>(panelDesconto, "lblProdutos", 470, 18, 90, "0,00");
            Novo<Label>(panelDesconto, "lbl_total", 570, 0, 70, "Total");
            label7 = Novo<Label>(panelDesconto, "label7", 570, 18, 100, "0,00");
            label7.Font = new Font(Font, FontStyle.Bold);
            Novo<Label>(panelDesconto, "lbl_peso", 680, 0, 60, "Peso");
            lblPeso = Novo<Label>(panelDesconto, "lblPeso", 680, 18, 70, "0,00");
            Novo<Label>(panelDesconto, "lbl_qtde", 760, 0, 60, "Qtde.");
            lblTotalQtde = Novo<Label>(panelDesconto, "lblTotalQtde", 760, 18, 70, "0,00");
            ckAtualizaEstoque = Novo<CheckBox>(panelDesconto, "ckAtualizaEstoque", 840, 0, 130, "Atualiza estoque");
            ckEntrada = Novo<CheckBox>(panelDesconto, "ckEntrada", 840, 20, 70, "Entrada");
            ckSaida = Novo<CheckBox>(panelDesconto, "ckSaida", 910, 20, 60, "Saída");
            ckSaida.Checked = true;
            txtRodapePedido = Novo<TextBox>(this, "txtRodapePedido", 8, 596, 480);
            txtRastreio = Texto(this, "txtRastreio", "", 492, 596, 100);
            txtCFPEntregador = Novo<TextBox>(this, "txtCFPEntregador", 596, 596, 110);
            txtNomeEntregador = Novo<TextBox>(this, "txtNomeEntregador", 710, 596, 150);
            txtCnpjTransp = Novo<TextBox>(this, "txtCnpjTransp", 596, 620, 110);
            txtDescricaoTransportadora = Novo<TextBox>(this, "txtDescricaoTransportadora", 710, 620, 150);
            lblStatusPagSeguro = Novo<Label>(this, "lblStatusPagSeguro", 864, 596, 120);
            lblPedidosAgrupados = Novo<Label>(this, "lblPedidosAgrupados", 864, 616, 120, "Pedidos Agrupado");
            lblPedidosAgrupados.Visible = false;

            // Buttons
            panel_botoes = Novo<Panel>(this, "panel_botoes", 8, 644, 980);
            panel_botoes.Height = 34;
            btnNovoPedido = Botao(panel_botoes, "btnNovoPedido", "Novo", 0, 2, btnNovoPedido_Click); btnNovoPedido.Width = 60;
            btnAddItem = Botao(panel_botoes, "btnAddItem", "Itens", 62, 2, btnAddItem_Click); btnAddItem.Width = 60;
            btnFechaPedido = Botao(panel_botoes, "btnFechaPedido", "Fechar pedido", 124, 2, btnFechaPedido_Click); btnFechaPedido.Width = 90;
            btnOrcamento = Botao(panel_botoes, "btnOrcamento", "Orçamento", 216, 2, btnOrcamento_Click); btnOrcamento.Width = 70;
            btn_duas_vias = Botao(panel_botoes, "btn_duas_vias", "Imprimir", 288, 2, btn_duas_vias_Click); btn_duas_vias.Width = 60;
            btn_cupom = Botao(panel_botoes, "btn_cupom", "Cupom", 350, 2, btn_cupom_Click); btn_cupom.Width = 56;
            btn_cupom.Visible = false;
            btnXCupom = Botao(panel_botoes, "btnXCupom", "X Cupom", 408, 2, btnXCupom_Click); btnXCupom.Width = 56;
            btnEmail = Botao(this, "btnEmail", "E-mail do pedido", 8, 620, (s, e) => MetodoEnviarEmail(true)); btnEmail.Height = 22;
            btn_danfe = Botao(panel_botoes, "btn_danfe", "DANFE", 466, 2, btn_danfe_Click); btn_danfe.Width = 50;
            btn_agrupamento = Botao(panel_botoes, "btn_agrupamento", "Agrupar", 518, 2, btn_agrupamento_Click); btn_agrupamento.Width = 56;
            btnGerar = Botao(panel_botoes, "btnGerar", "Gerar nota", 576, 2, btnGerar_Click); btnGerar.Width = 66;
            btnImporta = Botao(panel_botoes, "btnImporta", "Importar", 644, 2, btnImporta_Click); btnImporta.Width = 60;
            btnRegras = Botao(panel_botoes, "btnRegras", "Regras", 706, 2); btnRegras.Width = 50;
            btnTrocar = Botao(panel_botoes, "btnTrocar", "Trocar", 758, 2); btnTrocar.Width = 50;
            label28 = Novo<Label>(panel_botoes, "label28", 810, 0, 10);
            btn_comissao = Botao(panel_botoes, "btn_comissao", "Comissão", 822, 2, btn_comissao_Click); btn_comissao.Width = 60;
            lbl_comissao = Novo<Label>(panel_botoes, "lbl_comissao", 822, 0, 10);
            btn_estornar = Botao(panel_botoes, "btn_estornar", "Estornar", 884, 2); btn_estornar.Width = 56;
            btn_estornar.Visible = false;
            lbl_estornar = Novo<Label>(panel_botoes, "lbl_estornar", 884, 0, 10);
            lbl_estornar.Visible = false;
            btnCampos = Botao(panel_botoes, "btnCampos", "...", 942, 2); btnCampos.Width = 30;
            btnCampos.MouseClick += btnCampos_MouseClick;
            btnConcluido = Botao(panel_botoes, "btnConcluido", "Concluído", 0, 0); btnConcluido.Visible = false;
            btn_remover_cupom = Botao(panel_botoes, "btn_remover_cupom", "Remover cupom", 0, 0); btn_remover_cupom.Visible = false;
            btnLibUnitario = Botao(panel_botoes, "btnLibUnitario", "Liberar unitário", 0, 0); btnLibUnitario.Visible = false;
            lbl_dados = Novo<Label>(panel_botoes, "lbl_dados", 0, 0, 10);
            panel_botoes_grid = Novo<Panel>(this, "panel_botoes_grid", 0, 0, 10);
            panel_botoes_grid.Visible = false;
            btn_ordem = new Button { Name = "btn_ordem" };
            btn_ordem.Click += btn_ordem_Click;
            btn_colunas = new Button { Name = "btn_colunas" };
            btn_colunas.Click += btn_colunas_Click;
            contextMenuStrip2.Items.Add("Ordem dos itens", null, btn_ordem_Click);
            contextMenuStrip2.Items.Add("Colunas", null, btn_colunas_Click);
            button_24 = Botao(this, "button_24", "Pesquisa", 0, 0, button_24_Click); button_24.Visible = false;

            // Manager's password (commission change)
            panelUserSenha = Novo<Panel>(this, "panelUserSenha", 380, 220, 214);
            panelUserSenha.BorderStyle = BorderStyle.FixedSingle;
            panelUserSenha.Visible = false;
            comboUsuario = Combo(panelUserSenha, "comboUsuario", "Gerente", 8, 8, 190);
            comboUsuario.DataSource = dts3.empresa_senhas;
            comboUsuario.DisplayMember = "usuario";
            comboUsuario.ValueMember = "senha";
            txtSenha = Texto(panelUserSenha, "txtSenha", "Senha", 8, 52, 190);
            txtSenha.UseSystemPasswordChar = true;
            // The password box's validation runs OK as the mouse goes down; the click that follows on the hidden button
            // is not run (Mono, unlike .NET, raises it).
            btnOk = Botao(panelUserSenha, "btnOk", "OK", 8, 100, (s, e) => { if (btnOk.Visible) btnOk_Click(s, e); }); btnOk.Width = 90;
            btnFecharGerente = Botao(panelUserSenha, "btnFecharGerente", "Fechar", 108, 100, btnFecharGerente_Click); btnFecharGerente.Width = 90;

            // Discount of a single item
            pnDesconto = Novo<Panel>(this, "pnDesconto", 380, 220, 220);
            pnDesconto.Height = 100;
            pnDesconto.BorderStyle = BorderStyle.FixedSingle;
            pnDesconto.Visible = false;
            rbDescValor = Novo<RadioButton>(pnDesconto, "rbDescValor", 8, 4, 80, "Valor");
            txtDescValor = Texto(pnDesconto, "txtDescValor", "Desconto", 8, 26, 90);
            txtDescPercent = Texto(pnDesconto, "txtDescPercent", "%", 108, 26, 90);
            btnConfirmaDesconto = Botao(pnDesconto, "btnConfirmaDesconto", "OK", 8, 68, btnConfirmaDesconto_Click); btnConfirmaDesconto.Width = 90;

            // CPF on the coupon
            panelCpfCupom = Novo<Panel>(this, "panelCpfCupom", 380, 220, 240);
            panelCpfCupom.Height = 90;
            panelCpfCupom.BorderStyle = BorderStyle.FixedSingle;
            panelCpfCupom.Visible = false;
            txtCupomCpf = Texto(panelCpfCupom, "txtCupomCpf", "CPF/CNPJ no cupom", 8, 4, 220);
            btnEnvia = Botao(panelCpfCupom, "btnEnvia", "Enviar", 8, 50, btnEnvia_Click); btnEnvia.Width = 70;
            btnNaoEnvia = Botao(panelCpfCupom, "btnNaoEnvia", "Sem CPF", 82, 50, btnNaoEnvia_Click); btnNaoEnvia.Width = 70;
            btnCancelar = Botao(panelCpfCupom, "btnCancelar", "Cancelar", 156, 50, btnCancelar_Click); btnCancelar.Width = 70;

            // Referenced purchase notes, trash, cheque and update notices
            panel_notas_ref = Novo<Panel>(this, "panel_notas_ref", 300, 260, 400);
            panel_notas_ref.Height = 160;
            panel_notas_ref.Visible = false;
            grid_notas_ref = Novo<DataGridView>(panel_notas_ref, "grid_notas_ref", 0, 20, 400);
            grid_notas_ref.Height = 140;
            grid_notas_ref.AllowUserToAddRows = false;
            picNtEntradaFechar = Botao(panel_notas_ref, "picNtEntradaFechar", "X", 376, 0, picNtEntradaFechar_Click); picNtEntradaFechar.Width = 24;
            panel_lixeira = Novo<Panel>(this, "panel_lixeira", 0, 0, 10);
            panel_lixeira.Visible = false;
            panelCheque = Novo<Panel>(this, "panelCheque", 0, 0, 10);
            panelCheque.Visible = false;
            pnAtualizacao = Novo<Panel>(this, "pnAtualizacao", 0, 0, 10);
            pnAtualizacao.Visible = false;
            foreach (Control c in new Control[] { panelUserSenha, pnDesconto, panelCpfCupom, panel_notas_ref }) c.BringToFront();

            txtPedido.Validating += txtPedido_Validating;
            txtPedido.PreviewKeyDown += txtPedido_PreviewKeyDown;
            txtOs.PreviewKeyDown += txtOs_PreviewKeyDown;
            txtCgc.Validating += txtCgc_Validating;
            txtCgc.PreviewKeyDown += txtCgc_PreviewKeyDown;
            cb_clientes.SelectedIndexChanged += cb_clientes_SelectedIndexChanged;
            cb_vendedores.SelectedIndexChanged += cb_vendedores_SelectedIndexChanged;
            txtNumeroVendedor.Validating += txtNumeroVendedor_Validating;
            txtNumeroVendedor.PreviewKeyDown += txtNumeroVendedor_PreviewKeyDown;
            cbTipoEndereco.SelectedIndexChanged += cbTipoEndereco_SelectedIndexChanged;
            txtDesconto.Validating += txtDesconto_Validating;
            txtDesconto.Enter += txtDesconto_Enter;
            txtDesconto.PreviewKeyDown += txtDesconto_PreviewKeyDown;
            txtDescPerc.Validating += txtDescPerc_Validating;
            txtDescPerc.Enter += txtDescPerc_Enter;
            radioValor.Click += radioValor_Click;
            radioPorcento.Click += radioValor_Click;
            txtFrete.Validating += txtFrete_Validating;
            txtFrete.PreviewKeyDown += txtFrete_PreviewKeyDown;
            txtSenha.Validating += txtSenha_Validating;
            txtSenha.PreviewKeyDown += txtSenha_PreviewKeyDown;
            grid1.CellContentClick += grid1_CellContentClick;
            grid1.DataError += grid1_DataError;
            grid1.Scroll += grid1_Scroll;
            Shown += Ge_23_23_Shown;
            FormClosing += Ge_23_23_FormClosing;
            ResumeLayout(false);
        }

        protected override void Dispose(bool disposing)
        {
            if (disposing && components != null) components.Dispose();
            base.Dispose(disposing);
        }
    }
}
