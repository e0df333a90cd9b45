/*
 * A Windows Forms screen for entering an order. Its constructor sets up in-memory tables, sizes
 * the form to the primary screen and stores itself in a static field. Loader methods fetch company
 * parameters, sellers, clients and address types through comandos_sql and bind or merge them into
 * the dts3 dataset. Totals are recomputed from the rows of dts4.pedido_item into labels, together
 * with the discount typed in txtDesconto. alteraPrecoVenda reprices the grid rows from the price
 * table in TabelaCliente, converting foreign currency, and then calls totalpedido, so the labels
 * always follow a repricing.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Data;
using System.Data.Common;
using System.Drawing;
using System.Linq;
using System.Windows.Forms;
using Npgsql;
using dataset;
using Mestre;
using Mestre.classes;
using padrao;
using nota;
using Meus_Controles;
using CrystalDecisions.CrystalReports.Engine;


namespace financeiro
{
    public partial class Ge_23_23 : Form_pai2
    {
        #region Variáveis Globais

        /// <summary>
        /// Assigned in the constructor, so it points at the most recently created instance; other
        /// code can reach the open screen through it without holding a reference.
        /// </summary>
        public static Ge_23_23 ge_23_00;

        #region Controle da tela

        private bool gera_log = false;
        /// <summary>
        /// Result flag of verifica_form: false when an MDI child with the requested name is already
        /// open.
        /// </summary>
        private bool abrir = true;
        private bool QuantidadeHabilitado = false;
        private bool UnitarioHabilitado = false;
        private bool Vquantidade = false;
        private bool pesquisaNota = false;
        private bool chamadaSeta = false;
        private bool pesquisando_pedido = false;
        private bool pedidoOriginalUnico = true;
        private bool Verificou_nota = true;
        public bool bloquear = false;
        private double comissao_vendedor = 0;
        private double desconto_vendedor = 0;
        private double valorAtual = 0;
        private double QuantidadeAtual = 0;
        private double ValorCusto = 0;
        private double ComissaoAtual = 0;
        public double valor_unitário = 0;
        /// <summary>
        /// Kept apart from casas_decimais_valor; only casas_decimais_valor is changed by parameter
        /// 93 in carregaParametros.
        /// </summary>
        public int casas_decimais_total = 2;
        private string impressao = "";
        /// <summary>
        /// Loaded from company parameter 82; the value 1 shows the desconto control and disables
        /// panelDesconto, and any other value does the reverse.
        /// </summary>
        public int tipo_desconto = 0;
        public string campo_ordenacao = "";
        private double desconto_vendedor1 = 0;
        public double ComissaoPadrao = 0;
        public double TotalOrcamento = 0;
        public double PesoTotal = 0;
        public double quantidadeTotal = 0;
        public double plano_pagamento_id = 0;
        public bool TemComissao = false;
        public bool PedidoComCupom = false;
        public bool pedido_uso = false;
        public bool chamada_nota = false;
        public bool PEDIDO = false;
        public bool NOTA = false;
        public bool CUPOM = false;
        public bool OS = false;
        public bool OP = false;
        public bool uma_via = false;
        public bool duas_vias = false;
        public bool Verificou_estoque = false;
        public bool PainelCpfCnpj = false;
        public bool EnviaCPF = false;
        public bool Orcamento = false;
        public bool CanceladoCupom = false;
        public bool agrupamento = false;
        public bool chamada_cupom = false;
        public bool devolucao = false;
        public bool possiu_menu_financeiro = false;
        public bool chamando_codigo_barra = false;
        public bool verifica_financeiro = false;
        /// <summary>
        /// Price table number used as the ev.tabela filter when alteraPrecoVenda reloads unit
        /// prices.
        /// </summary>
        public short TabelaCliente = 0;
        public short NumeroIndice = 0;
        public int Cliente_id = 0;
        public int NVendedor = 0;
        /// <summary>
        /// Company key used in every SELECT here; the INSERTs for missing parameters use Empresa,
        /// read from the application settings, instead.
        /// </summary>
        public int Empresa_id = 0;
        public int NotaNumero = 0;
        public int PedidoNumero = 0;
        public int modelo_nota = 0;
        public int osNumero = 0;
        public int CfoNumero = 0;
        public int CupomNumero = 0;
        public int Pedido_Atual = 0;
        public int nota_atual = 0;
        public int casas_decimais_qtd = 2;
        /// <summary>
        /// Starts at 2 and is replaced only when parameter 93 holds a value of zero or more.
        /// </summary>
        public int casas_decimais_valor = 2;
        public string lista_produtos_pedido_ = "";
        /// <summary>
        /// Copied into the cfo cell of every grid row by alteraCfoCliente.
        /// </summary>
        public string CfoCliente = "";
        public string Mensagem_Padrao_Rodape = "";
        public string CNPJCUPOM = "";
        public string Mensagem_ = "";
        public string Cnpj_cpf = "";
        private long up_estoque = 0;
        public bool unitario_readonly = false;
        public bool controla_lote = false;
        public bool agrupa = false;

        private System.ComponentModel.IContainer components = null;

        #endregion

        /// <summary>
        /// Shared instance used by alteraPrecoVenda; the loader methods declare a local sql_ that
        /// hides this field.
        /// </summary>
        comandos_sql sql_ = new comandos_sql();
        comandos_sql sql_estoque = new comandos_sql();
        sql_padrao1 sql_padrao_ = new sql_padrao1();
        comandos_sql sql_ref = new comandos_sql();

        log_empresa log_ = new log_empresa();
        public Calculos_Nota Calcular_Impostos = new Calculos_Nota();

        #region Datatables

        DataTable Vendedores = new DataTable();
        public DataTable tabelas_preco = new DataTable();

        public DataTable dtClientes = new DataTable();
        public DataTable DTcentro_custo_m = new DataTable();

        DataTable Pedido_ = new DataTable();
        DataTable dt_comissao = new DataTable();
        DataTable Pedido_Item_ = new DataTable();
        DataTable Caixa_Movimento = new DataTable();
        public DataTable ImpressoraFiscal = new DataTable();
        DataTable ClientePadrao = new DataTable();
        DataTable dtTodosVendedores = new DataTable();
        public DataTable ClienteNotaPaulista = new DataTable();

        /// <summary>
        /// Any rows here make totalpedido and tipo_descontototalpedido show notas_ref.
        /// </summary>
        public DataTable dtNotasCoprasRef = new DataTable();
        /// <summary>
        /// Its columns are defined in the constructor, so it starts empty but with a schema.
        /// </summary>
        public DataTable dtNfRefPesqProd = new DataTable();

        public DataTable Notas_estrutura = new DataTable();

        public DataTable dtRegras = new DataTable();

        public DataTable dtTransportadora = new DataTable();

        public DataTable dtEstoque = new DataTable();

        public List<string> notas_ref_compra = new List<string>();
        private DataTable dtPedidoExistente = new DataTable();

        public DataTable dtEstrutura = new DataTable();
        public DataTable dtPedidosAgrupados = new DataTable();
        public DataTable dtCalculaValorDeCadaProduto = new DataTable();

        #endregion

        #region Strings e Inteiros

        public int pedidoExterno = 0;

        public double limite_venda = 0;

        public int pega_tipo = 0;
        public int pega_item = 0;

        List<string> strConsultas = new List<string>();
        public List<string> lista_auxiliar = new List<string>();

        private bool liberou_desconto = false;

        public int op_ind_agrupamento = 0;

        public List<int> ops_agrupamentos = new List<int>();

        public comandos_sql ConsultaSQL = new comandos_sql();
        public impressoras_nao_fiscais Impressoras_nao_fiscais = new impressoras_nao_fiscais();

        /// <summary>
        /// Read once from the application settings when the form is created, not from Empresa_id.
        /// </summary>
        int Empresa = Mestre.Properties.Settings.Default.SettingEmpresa;

        string nome_usuario = "";

        public string ge = " ";

        /// <summary>
        /// When true, totalpedido reports only the gross product value and ignores return lines,
        /// freight and discount.
        /// </summary>
        public bool tipo_devolucao = false;
        public string pega_numero_pedido = "";

        string item_produto = "";
        string codigo_produto = "";
        string descricao_produto = "";
        string numero_pedido = "";

        public int tipo_desconto_aplicado = 1;
        public bool tipo_desconto_ativo = false;

        public double TetoDescontoEmpresa = 999;
        public double TetoDescontoProduto = 999;
        public int tipo_desconto_aplicado_parametro95 = 1;
        public int tipo_desconto_aplicado_parametro82 = 0;
        public bool imprime_orc_direto = false;
        public bool gerando_pedido_agrupamento = false;
        #endregion

        #endregion

        public Ge_23_23()
        {
            // The InitializeComponent() call is required for Windows Forms designer support.
            InitializeComponent();
            // Registers this instance before any loading happens, so code reached later through
            // ge_23_00 sees this form.
            ge_23_00 = this;
            // Schema for the referenced-note product search: product code, quantity, note number,
            // record id, item and the order list as text.
            dtNfRefPesqProd.Columns.Add("codigo", typeof(string));
            dtNfRefPesqProd.Columns.Add("quantidade", typeof(double));
            dtNfRefPesqProd.Columns.Add("nota", typeof(int));
            dtNfRefPesqProd.Columns.Add("record_id", typeof(Int64));
            dtNfRefPesqProd.Columns.Add("item", typeof(int));
            dtNfRefPesqProd.Columns.Add("pedidos", typeof(string));
            dtPedidosAgrupados.Columns.Add("pedidos", typeof(string));
            // The lot grid is for display only.
            gridLotes.ReadOnly = true;
            panelUserSenha.Size = new Size(214, 246);

            btnTrocar.Enabled = true;

            // Setting index 0 needs the combo to already hold items from the designer, or this
            // throws.
            this.cbCambio.SelectedIndex = 0;

            this.cbTipoPedido.SelectedIndex = 0;

            //Controlando o tamanho do form
            Int32 x = Screen.PrimaryScreen.WorkingArea.Width;
            Int32 y = Screen.PrimaryScreen.WorkingArea.Height;
            this.ClientSize = new System.Drawing.Size(x - 45, y - 115);
            this.Location = new Point(17, 0);
            Int32 centro = this.Size.Width;
            // Integer division centres the tab control across the form width; with a form width of
            // 1900 and a tab width of 1200 the new X is 950 - 600 = 350, and its Y is left
            // unchanged.
            Int32 centro_grid = Convert.ToInt32((centro / 2) - (this.tabControlNota.Width / 2));
            this.tabControlNota.Location = new Point(centro_grid, this.tabControlNota.Location.Y);
            Int32 centro_botoes = Convert.ToInt32((centro / 2) - (this.panel_botoes.Width / 2));
            this.panel_botoes.Location = new Point(centro_botoes, this.panel_botoes.Location.Y);

            // The discount panel is centred both ways using the outer form size that was just set.
            this.pnDesconto.Left = this.Width / 2 - this.pnDesconto.Width / 2;
            this.pnDesconto.Top = this.Height / 2 - this.pnDesconto.Height / 2;
        }

        #region Carregamento de parâmetros

        public void verifica_form(string lcNomeForm)
        {
            // Reset first so a false result from an earlier call does not carry over; the loop
            // then clears it on any name match among the main window's MDI children.
            abrir = true;
            for(int k = 0; k < Mestre.Ge_00_00.mestre.MdiChildren.GetLength(0); k++)
            {
                if (Mestre.Ge_00_00.mestre.MdiChildren[k].Name.ToString() == lcNomeForm)
                {
                    abrir = false;
                }
            }
        }

        public void totalpedido()
        {
            // Committing pending edits first makes a value still being typed in a cell count in
            // the totals.
            pedido_itemBindingSource.EndEdit();
            grid1.EndEdit();
            double lcValor = 0, lcprodutos = 0, Ldesconto = 0, valor = 0, peso = 0, quant = 0, lFrete = 0, ldevolucao = 0;
            for (int i = 0; i < dts4.pedido_item.Rows.Count; i++)
            {
                // Deleted and detached rows are skipped; reading fields of a deleted row would
                // throw.
                if (dts4.pedido_item.Rows[i].RowState.ToString() != "Deleted" && dts4.pedido_item.Rows[i].RowState != DataRowState.Detached)
                {
                    // The direct (double) casts need quantidade and peso to be non-null double
                    // columns; weight is quantity times unit weight.
                    quant = quant + (double)dts4.pedido_item.Rows[i]["quantidade"];
                    peso = peso + ((double)dts4.pedido_item.Rows[i]["quantidade"] * (double)dts4.pedido_item.Rows[i]["peso"]);
                    // Gross value of every live row, whatever its tipo; it fills lblProdutos and,
                    // in return mode, the total.
                    lcprodutos = lcprodutos + (Convert.ToDouble(dts4.pedido_item.Rows[i]["unitario"]) *
                        Convert.ToDouble(dts4.pedido_item.Rows[i]["quantidade"]));
                    // Freight is added for every tipo except 2 and 12.
                    if (Convert.ToInt32(dts4.pedido_item.Rows[i]["tipo"]) != 2 && Convert.ToInt32(dts4.pedido_item.Rows[i]["tipo"]) != 12)
                    {
                        lFrete = lFrete + Convert.ToDouble(dts4.pedido_item.Rows[i]["frete"]);
                    }

                    if (Convert.ToInt32(dts4.pedido_item.Rows[i]["tipo"]) == 2)
                    {
                        // tipo 2 lines are rounded per line to two places with banker's rounding
                        // (2.345 becomes 2.34) and later subtracted from the total.
                        valor = valor + Math.Round((Convert.ToDouble(dts4.pedido_item.Rows[i]["unitario"]) * Convert.ToDouble(dts4.pedido_item.Rows[i]["quantidade"])),2, 
                            MidpointRounding.ToEven);
                    }
                    else if (Convert.ToInt32(dts4.pedido_item.Rows[i]["tipo"]) == 1 || Convert.ToInt32(dts4.pedido_item.Rows[i]["tipo"]) == 11)
                    {
                        // tipo 1 and 11 lines add to the total unrounded; any other tipo besides 2
                        // and 12 only affects quantity, weight, gross value and freight.
                        lcValor = lcValor + (Convert.ToDouble(dts4.pedido_item.Rows[i]["unitario"]) *
                            Convert.ToDouble(dts4.pedido_item.Rows[i]["quantidade"]));
                    }else if (Convert.ToInt32(dts4.pedido_item.Rows[i]["tipo"]) == 12)
                    {
                        // tipo 12 lines are subtracted only in normal mode; in return mode the
                        // total ignores them anyway.
                        if (!tipo_devolucao)
                        {
                            ldevolucao = ldevolucao + Math.Round((Convert.ToDouble(dts4.pedido_item.Rows[i]["unitario"]) *
                                Convert.ToDouble(dts4.pedido_item.Rows[i]["quantidade"])), 2, MidpointRounding.ToEven);
                        }
                    }
                }
            }
            try
            {
                // Parsed with the current culture; if the text does not parse, the discount
                // becomes 0 and the box is reset to "0,00".
                Ldesconto = Convert.ToDouble(string.IsNullOrEmpty(this.txtDesconto.Text) ? "0" : this.txtDesconto.Text);
            }
            catch
            {
                Ldesconto = 0;
                this.txtDesconto.Text = "0,00";
            }

            double valor_total;
            if (tipo_devolucao)
                valor_total = lcprodutos;
            else
                valor_total = lcValor - valor - ldevolucao + lFrete - Ldesconto;
            
            lblPeso.Text = peso.ToString("n2");
            lblTotalQtde.Text = quant.ToString("n2");
            lblProdutos.Text = Math.Round(lcprodutos,2,MidpointRounding.ToEven).ToString("n2");
            txtFrete.Text = lFrete.ToString("n2");
            label7.Text = Math.Round(valor_total, 2, MidpointRounding.ToEven).ToString("n2");
            // Only ever shows notas_ref; neither totalling method hides it again.
            if (dtNotasCoprasRef.Rows.Count > 0)
                notas_ref.Visible = true;
        }

        /// <summary>
        /// Alternative total that ignores the tipo column: every live row adds its value and
        /// freight, and the discount is subtracted once.
        /// </summary>
        public void tipo_descontototalpedido()
        {
            pedido_itemBindingSource.EndEdit();
            grid1.EndEdit();
            double valor_total = 0, valor = 0, Ldesconto = 0, peso = 0, quant = 0, frete = 0;
            for (int i = 0; i < dts4.pedido_item.Rows.Count; i++)
            {
                if (dts4.pedido_item.Rows[i].RowState.ToString() != "Deleted" && dts4.pedido_item.Rows[i].RowState != DataRowState.Detached)
                {
                    // Unlike totalpedido, weight here is the sum of the peso column, not quantity
                    // times peso.
                    peso = peso + (double)dts4.pedido_item.Rows[i]["peso"];
                    quant = quant + (double)dts4.pedido_item.Rows[i]["quantidade"];
                    valor = valor + (Convert.ToDouble(dts4.pedido_item.Rows[i]["unitario"]) *
                        Convert.ToDouble(dts4.pedido_item.Rows[i]["quantidade"]));
                    frete = frete + Convert.ToDouble(dts4.pedido_item.Rows[i]["frete"]);
                }
            }
            try
            {
                Ldesconto = Convert.ToDouble(string.IsNullOrEmpty(this.txtDesconto.Text) ? "0" : this.txtDesconto.Text);
            }
            catch
            {
                Ldesconto = 0;
                this.txtDesconto.Text = "0,00";
            }

            // Example: items worth 50, freight 4 and a discount of 5 give 49; no rounding happens
            // before the "n2" formatting.
            valor_total = (valor + frete) - Ldesconto;

            lblPeso.Text = peso.ToString("n2");
            lblTotalQtde.Text = quant.ToString("n2");
            lblProdutos.Text = valor.ToString("n2");
            txtFrete.Text = frete.ToString("n2");
            label7.Text = valor_total.ToString("n2");
            if (dtNotasCoprasRef.Rows.Count > 0)
                notas_ref.Visible = true;
        }

        void carregaParametros()
        {
            try
            {
                comandos_sql sql_ = new comandos_sql();
                // Loads the listed parameter items for this company and merges them into
                // dts3.empresa_parametro, so later lookups can read them from the dataset.
                DataTable dt1 = sql_.RetornaDataSet("SELECT *  FROM empresa_parametro " +
                    " WHERE empresa_id=" + Empresa_id.ToString() +
                    " AND item in(5, 9, 11, 16, 20, 22,23, 25, 26, 29, 32, 33, 34, 36, 37, 38, 48 ,66, 67, 53, 82,93)").Tables[0];
                dts3.empresa_parametro.Merge(dt1);

                // Item 11 holds the default client id; if it is missing, row[0] throws and the
                // catch below logs the error and closes the form.
                DataRow[] row = dt1.Select("item = 11");
                IdClienteAtual = (int)row[0]["campo_valor"];
                // Default client lookup; rows with tipo_cadastro 7 are excluded.
                ClientePadrao = sql_.RetornaDataSet("SELECT d.nome,d.cgc_cic, ec.* " +
                    " FROM diversos d, empresa_clientes ec " +
                    " WHERE ec.empresa_id = " + Empresa_id.ToString() +
                    " AND ec.cliente_id = d.record_id " +
                    " AND ec.cliente_id =" + IdClienteAtual.ToString() +
                    " AND ec.tipo_cadastro != 7").Tables[0];


                // When parameter 82 is missing, a row with status false is inserted and
                // tipo_desconto keeps its current value.
                DataRow[] lrow82 = dt1.Select("item = 82");
                //Tipo de desconto
                if (lrow82.Length == 0)
                    ConsultaSQL.RetornaUpdate("INSERT INTO empresa_parametro(empresa_id,item, status,usuario,grupo,tabela ) " +
                            "VALUES(" + Empresa.ToString() + ", 82, false, 4, 1, 2)");
                else
                    tipo_desconto = Convert.ToInt32(lrow82[0]["campo_valor"]);

                // When parameter 93 is missing, -1 is inserted; a stored 3 gives 3 decimal places,
                // while -1 or any negative keeps the default of 2.
                DataRow[] lrow93 = dt1.Select("item = 93");
                //Casas decimais do total ref 93
                if (lrow93.Length == 0)
                    ConsultaSQL.RetornaUpdate("INSERT INTO empresa_parametro(empresa_id,item, campo_valor,usuario,grupo,tabela ) " +
                            "VALUES(" + Empresa.ToString() + ", 93, -1, 4, 1, 2)");
                else
                    if (Convert.ToInt32(lrow93[0]["campo_valor"]) >= 0)
                        casas_decimais_valor = Convert.ToInt32(lrow93[0]["campo_valor"]);


                // The discount UI depends on the parameter-82 value read above.
                if (tipo_desconto != 1)
                {
                    desconto.Visible = false;
                    panelDesconto.Enabled = true;
                }
                else
                {
                    desconto.Visible = true;
                    panelDesconto.Enabled = false;
                }
            }
            catch (Exception ex)
            {
                // Any failure while loading parameters is reported through relata_erros and the
                // form is closed, so it never runs without its parameters.
                sql_padrao_.relata_erros(this.Name, ex.Message, "carregaParametros()", ex.StackTrace.ToString());
                this.Close();
            }
        }

        /// <summary>
        /// Loads the company's sellers (tipo_cadastro 4) into the combo binding, and user passwords
        /// of tipo_usuario 2 into dts3.empresa_senhas.
        /// </summary>
        private void CarregaVendedores()
        {
            comandos_sql sql_ = new comandos_sql();
            Vendedores = sql_.RetornaDataSet("SELECT d.nome,d.cgc_cic,ec.* " +
                " FROM diversos d, empresa_clientes ec " +
                " WHERE ec.empresa_id =" + Empresa_id.ToString() +
                " AND ec.tipo_cadastro = 4 " +
                " AND d.record_id = ec.cliente_id")
                .Tables[0];

            // Commits any pending edit before the data source is swapped for the new table.
            cb_vendedores_BindingSource.EndEdit();
            cb_vendedores_BindingSource.DataSource = Vendedores;
            DataTable dt1 = sql_.RetornaDataSet("SELECT * FROM empresa_senhas " +
                            " WHERE empresa_id = " + Empresa_id.ToString() +
                            " AND tipo_usuario = 2").Tables[0];
            dts3.empresa_senhas.Merge(dt1);
        }
        
        private void CarregarTabEndereco()
        {
            comandos_sql sql_ = new comandos_sql();
            // Cleared first so repeated calls do not pile up rows; MissingSchemaAction.Add adds
            // any columns the table lacks.
            dtTipoEndereco.Rows.Clear();
            dtTipoEndereco.Merge(sql_.RetornaDataSet("SELECT item, descricao FROM tabelasitens " +
                    "WHERE tabela_id = 4 " +
                    "ORDER BY item").Tables[0], true, MissingSchemaAction.Add);
                // Selects the first address type when nothing is selected yet.
                if (cbTipoEndereco.SelectedIndex < 0)
                    cbTipoEndereco.SelectedIndex = 0;
        }

        private void carrega_clientes()
        {
            comandos_sql sql_ = new comandos_sql();
            // Clears the old table, which may still be bound, before a new table replaces the
            // field.
            dtClientes.Clear();
            // The nome column joins name and document number with a hyphen for display; cadastro
            // types 0 and 7 are left out.
            dtClientes = sql_.RetornaDataSet("SELECT d.record_id,(d.nome || '-' || d.cgc_cic) as nome , d.cgc_cic, ec.* " +
                " FROM diversos d,empresa_clientes ec " +
                " WHERE ec.empresa_id = " + Empresa_id +
                "  AND ec.tipo_cadastro not in(0,7) " +
                " AND ec.cliente_id = d.record_id " +
                " ORDER BY d.nome ").Tables[0];
            cb_clientesBindingSource.EndEdit();
            cb_clientesBindingSource.DataSource = dtClientes;
        }

        public void alteraPrecoVenda()
        {
            // Codes are trimmed, have single quotes doubled and are wrapped in quotes to build the
            // SQL IN list.
            List<string> lcCodigo = new List<string>();
            for (int i = 0; i < grid1.Rows.Count; i++)
            {
                lcCodigo.Add("'" + grid1.Rows[i].Cells["codigo"].Value.ToString().Trim().Replace("'", "''") + "'");
            }
            // With no grid rows, no query is run and the totals are not recomputed.
            if (lcCodigo.Count > 0)
            {
                dts3.estoque_venda.Clear();

                // Prices for the client's table TabelaCliente, with the currency of each product
                // taken from estoque.
                dts3.estoque_venda.Merge(sql_.RetornaDataSet("SELECT ev.*, e.moeda FROM estoque_venda ev, estoque e WHERE e.empresa_id = ev.empresa_id AND e.codigo = ev.codigo AND e.empresa_id = " + Empresa_id.ToString() + " AND e.codigo  in (" + String.Join(",", lcCodigo) + ") AND ev.tabela = " + TabelaCliente).Tables[0]);

                Pa_28_00 ge = new Pa_28_00();
                // Exchange rates for this company, keyed by the column de.
                DataTable dtMoedas = sql_.RetornaDataSet("SELECT valor, de FROM moedas WHERE empresa_id = " + Empresa_id).Tables[0];
                for (int i = 0; i < grid1.Rows.Count; i++)
                {
                    // The first price row for the code is used; rows without a price keep their
                    // current unitario.
                    DataRow[] row = dts3.estoque_venda.Select("codigo = '" + grid1.Rows[i].Cells["codigo"].Value?.ToString().Replace("'", "''") + "'");
                    if (row.Length > 0)
                    {
                        Int32 moeda_produto = Convert.ToInt32(row[0]["moeda"]);
                        // Currency codes above 1 are converted: a price of 10 with a rate of 5.2
                        // gives 52. Without a rate row the raw price is kept.
                        if (moeda_produto > 1)
                        {
                            DataRow[] linha = dtMoedas.Select("de = " + moeda_produto);
                            if (linha.Length > 0)
                                grid1.Rows[i].Cells["unitario"].Value = (Convert.ToDouble(row[0]["valor"]) * Convert.ToDouble(linha[0]["valor"]));
                            else
                                grid1.Rows[i].Cells["unitario"].Value = Convert.ToDouble(row[0]["valor"]);
                        }
                        else
                            grid1.Rows[i].Cells["unitario"].Value = row[0]["valor"];
                    }
                }
                // Refreshes the labels from the new unit prices.
                totalpedido();
            }
        }

        /// <summary>
        /// Overwrites the cfo cell of every grid row with CfoCliente, whatever value the row had
        /// before.
        /// </summary>
        public void alteraCfoCliente()
        {
            for (int i = 0; i < this.grid1.Rows.Count; i++)
            {
                this.grid1.Rows[i].Cells["cfo"].Value = CfoCliente;
            }
        }
        #endregion

    }
}
