/*
 * Sets up the title-settlement form and loads its lookup data. The constructor builds the
 * controls, sizes the window against the main window, publishes the instance through the static
 * fi_02_00 field and wires the help pictures and the two combo boxes. Loader methods fill
 * DataTables for the current company with concatenated SQL. Some empty an existing table and merge
 * into it so bindings keep the same object; others replace the field with a new table.
 * carrega_parametros turns parameters 87 and 107 into public fields and checks the accounts named
 * by parameter 87 against the account tables, so those tables must be loaded before it runs. somar
 * recomputes the count and total labels from dt_titulos.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.Windows.Forms;
using System.Linq;
using Mestre;
using financeiro;
using Npgsql;
using padrao;
using Meus_Controles;
using dataset;

namespace financeiro
{
    public partial class Fi_02_00 : Form_pai2
    {
        /// <summary>
        /// Holds the most recently constructed instance, because the constructor assigns it; code
        /// that reaches the form through this field sees the latest one created.
        /// </summary>
        public static Fi_02_00 fi_02_00;

        #region CONTROLES

        public System.Windows.Forms.RadioButton radioReceber;
        public System.Windows.Forms.RadioButton radioPagar;
        private Meus_Controles.GroupBoxCustom groupBoxCustom2;
        private Meus_Controles.GroupBoxCustom groupBoxCustom3;
        private System.Windows.Forms.Panel panel4;
        public System.Windows.Forms.DateTimePicker dataInicial;
        private System.Windows.Forms.Label label10;
        private System.Windows.Forms.Panel panel5;
        public System.Windows.Forms.DateTimePicker dataFinal;
        private System.Windows.Forms.Label label9;
        private Meus_Controles.GroupBoxCustom groupBoxCustom1;
        public System.Windows.Forms.RadioButton rb_todos_titular;
        public System.Windows.Forms.RadioButton rb_titular;
        private Meus_Controles.GroupBoxCustom group_titular;
        private System.Windows.Forms.Label lblDescricao;
        private System.Windows.Forms.Label lblCnpj;
        public Meus_Controles.mascara_validar_campos txtCnpjCpf;
        private System.Windows.Forms.Label lbl_vencidos;
        private System.Windows.Forms.Label lbl_titulos_vencidos;
        private System.Windows.Forms.BindingSource vencidos_receberBindingSource;
        private System.Windows.Forms.Label label2;
        private System.Windows.Forms.Label label3;
        private System.Windows.Forms.Label lbl_receber;
        private System.Windows.Forms.Label lbl_pagar;
        public dataset.dts1 dts1;
        private System.Windows.Forms.BindingSource vencidos_pagarBindingSource;
        public Meus_Controles.Grid3 grid_titulos;
        private Meus_Controles.Grid3 grid_tipo_pagto;
        private System.Windows.Forms.BindingSource titulos_gridBindingSource;
        private System.Windows.Forms.Panel panel_vencidos;
        private Meus_Controles.GroupBoxCustom groupBoxCustom4;
        private System.Windows.Forms.Label label4;
        private dataset.dts2 dts2;
        private System.Windows.Forms.Label lbl_fecha_filtros;
        public System.Windows.Forms.RadioButton rb_sem_filtro;
        public System.Windows.Forms.RadioButton rb_valor;
        public System.Windows.Forms.RadioButton rb_cheque;
        public System.Windows.Forms.RadioButton rb_nota;
        public System.Windows.Forms.RadioButton rb_pedido;
        public System.Windows.Forms.RadioButton rb_complemento;
        private System.Windows.Forms.Label label11;
        private System.Windows.Forms.Label label8;
        private System.Windows.Forms.Label label7;
        private System.Windows.Forms.Label label6;
        private System.Windows.Forms.Label label5;
        private System.Windows.Forms.Label label12;
        private System.Windows.Forms.PictureBox pic_info;
        private System.Windows.Forms.Label label1;
        private System.Windows.Forms.BindingSource tipo_pagtoBindingSource;
        public dataset.dts3 dts3;
        private System.Windows.Forms.ImageList imageList1;
        public System.ComponentModel.BackgroundWorker backgroundWorker;
        public System.Windows.Forms.Label lbl_filtro;
        public System.Windows.Forms.Label lbl_encontrados;
        public System.Windows.Forms.CheckBox ck_selecionar_todos;
        public System.Windows.Forms.ToolTip toolTip1;
        public Meus_Controles.combo_help cb_titulares;
        public Meus_Controles.combo_help cb_clientes;
        private System.Windows.Forms.BindingSource cb_clientesBindingSource;
        private System.Windows.Forms.PictureBox pic_sem_filtros;
        private System.Windows.Forms.ComboBox cb_ordem;
        private System.Windows.Forms.ComboBox cb_tipo_ordem;
        private Meus_Controles.painel_com_bordas panel_ordem;
        private System.Windows.Forms.Label lbl_fecha_ordem;
        private System.Windows.Forms.Label label20;
        private System.Windows.Forms.Label label19;
        private System.Windows.Forms.PictureBox pictureBox1;
        public System.Windows.Forms.RadioButton radioVencimento;
        public System.Windows.Forms.RadioButton radioEmissao;
        private System.Windows.Forms.Panel panel1;
        private System.Windows.Forms.DataGridViewTextBoxColumn descricao;
        private System.Windows.Forms.DataGridViewCheckBoxColumn st;
        private System.Windows.Forms.DataGridViewTextBoxColumn item;
        public Meus_Controles.BotaoGrad2 btnFiltrar;
        public Meus_Controles.BotaoGrad2 btn_filtros;
        public Meus_Controles.BotaoGrad2 btnPesquisa;
        public Meus_Controles.BotaoGrad2 btn_ordem;
        private System.Windows.Forms.Label label17;
        public Meus_Controles.BotaoGrad2 btn_baixar;
        public Meus_Controles.BotaoGrad2 botaoGrad21;
        private Meus_Controles.painel_com_bordas painel_com_bordas1;
        private System.Windows.Forms.Label label21;
        private System.Windows.Forms.PictureBox pictureBox2;
        private Meus_Controles.painel_com_bordas painel_com_bordas2;
        public System.Windows.Forms.Label lbl_editado;
        private System.Windows.Forms.Label label16;
        private System.Windows.Forms.Label label13;
        private System.Windows.Forms.Label label15;
        private System.Windows.Forms.Label label14;
        public System.Windows.Forms.Label lblTotal;
        public System.Windows.Forms.Label lblTotSel;
        public System.Windows.Forms.Label lbl_count_selecionados;
        private System.Windows.Forms.Label label18;
        private System.Windows.Forms.PictureBox pictureBox3;
        private Meus_Controles.BotaoGrad2 btn_config;
        private Meus_Controles.TextBox_global txt_valor;
        private Meus_Controles.TextBox_global txt_nota;
        private Meus_Controles.TextBox_global txt_cheque;
        private Meus_Controles.TextBox_global txt_pedido;
        private Meus_Controles.TextBox_global txt_complemento;
        public System.Data.DataTable dtOperadora;
        private System.Data.DataColumn dataColumn8;
        private System.Data.DataColumn dataColumn9;
        private System.Data.DataColumn dataColumn10;
        private System.Data.DataColumn dataColumn11;
        private System.Data.DataColumn dataColumn12;
        private System.Data.DataColumn dataColumn13;
        private System.Data.DataColumn dataColumn14;
        private System.Data.DataColumn dataColumn15;
        public System.Windows.Forms.RadioButton rbNumeroTitulo;
        private System.Windows.Forms.Label label22;
        public Meus_Controles.TextBox_global txtNumeroTitulo;
        public Meus_Controles.GroupBoxCustom group_filtros;
        private System.Windows.Forms.DataGridViewTextBoxColumn titular;
        private System.Windows.Forms.DataGridViewTextBoxColumn complemento;
        private System.Windows.Forms.DataGridViewImageColumn editar;
        private System.Windows.Forms.DataGridViewTextBoxColumn total;
        private System.Windows.Forms.DataGridViewTextBoxColumn valor;
        private System.Windows.Forms.DataGridViewCheckBoxColumn selecionado;
        private System.Windows.Forms.DataGridViewButtonColumn cheque;
        private System.Windows.Forms.DataGridViewButtonColumn pedido;
        private System.Windows.Forms.DataGridViewButtonColumn nota;
        private System.Windows.Forms.DataGridViewButtonColumn juros;
        private System.Windows.Forms.DataGridViewButtonColumn Desconto;
        private System.Windows.Forms.DataGridViewButtonColumn valor_multa;
        private System.Windows.Forms.DataGridViewTextBoxColumn emissao;
        private System.Windows.Forms.DataGridViewTextBoxColumn vencimento;
        private System.Windows.Forms.DataGridViewTextBoxColumn tipo;
        private System.Windows.Forms.DataGridViewTextBoxColumn titulo;
        private System.Windows.Forms.DataGridViewTextBoxColumn numero;
        private System.Windows.Forms.DataGridViewCheckBoxColumn p_cheque;
        private System.Windows.Forms.DataGridViewTextBoxColumn editado;
        private System.Windows.Forms.DataGridViewTextBoxColumn cnpj_cpf;
        private System.ComponentModel.IContainer components = null;

        #endregion

        /// <summary>
        /// Empresa_id and Empresa below both read the same setting once, when the form is created.
        /// The carrega_* methods use Empresa_id and the Carrega* methods use Empresa, so changing
        /// only one of them splits the queries between companies.
        /// </summary>
        public int Empresa_id = Mestre.Properties.Settings.Default.SettingEmpresa;
        public int cliente_id = 0;
        public int tamanho_w = 0;
        public int tamanho_H = 0;
        double soma = 0;
        double soma_editados = 0;
        int conta_juro = 0;
        int conta_desconto = 0;
        int conta_multa = 0;
        /// <summary>
        /// Set to true by WndProc when a close message reaches the window; it never goes back to
        /// false in this class.
        /// </summary>
        bool Fechar = false;
        /// <summary>
        /// Gate for comboBox_help_SelectionChangeCommitted: while it is false, choosing a client
        /// does not update cliente_id or copy the client's document number.
        /// </summary>
        bool passou_entrada = false;

        public bool recebimento = true;
        public bool chamando_fa_10 = false;
        public bool verifica_cliente_devendo = false;

        string filtro_ = string.Empty;
        string str_filtro_label = string.Empty;

        /// <summary>
        /// Read from the main window once, at construction; later changes there are not seen by
        /// this form.
        /// </summary>
        public int tipo_usuario = Mestre.Ge_00_00.mestre.TipoUsuario;

        /// <summary>
        /// Two separate query helpers exist. Consulta_SQL feeds the Carrega* loaders, and
        /// ConsultaSQL issues the parameter inserts in carrega_parametros. Each carrega_* loader
        /// creates its own local helper instead.
        /// </summary>
        Mestre.classes.comandos_sql Consulta_SQL = new Mestre.classes.comandos_sql();
        public int Empresa = Mestre.Properties.Settings.Default.SettingEmpresa;

        public Mestre.classes.comandos_sql ConsultaSQL = new Mestre.classes.comandos_sql();

        #region PARÂMETRO 87

        public double percent_juros_param_87 = 0;
        public bool status_param_87 = false;
        /// <summary>
        /// These are defaults used when parameter 87 is missing, or when its stored string has no
        /// '¥' section. In every other case carrega_parametros overwrites them from fields 0 to 6
        /// of the '|' list.
        /// </summary>
        public string percentual_juros = "0,00";
        public int aux_contabil_juros = 0;
        public string percentual_desconto = "0,00";
        public int aux_contabil_desconto = 0;
        public int aux_contabil_desconto_operadora = 0;
        public string cnpj_operadora = "";
        public string nome_nomerazao_operadora = "";
        public string percentual_desconto_cartao_debito = "0,00";
        public string percentual_desconto_cartao_credito = "0,000";
        /// <summary>
        /// rbAtivar and rbDesativar come from positions 4 and 5 of the stored list. The default
        /// record writes false and true there, which matches these initial values.
        /// </summary>
        public bool rbAtivar = false;
        public bool rbDesativar = true;

        #endregion

        #region CONCILIAÇÃO BOLETO
        public string BancoConciliacao = "";
        public string FITIDConciliacao = "";
        public List<int> titulo_conciliacao = new List<int>();
        #endregion

        #region VARIAVEIS DA DATASET

        /// <summary>
        /// Working tables. dt_TipoPagto is refilled in place, so it stays the same object;
        /// dt_Clientes is replaced by a new instance on each load.
        /// </summary>
        DataTable dt_vencidos_receber = new DataTable();
        DataTable dt_vencidos_pagar = new DataTable();
        DataTable dt_TipoPagto = new DataTable();
        DataTable dt_cheques = new DataTable();
        DataTable dt_selecionados = new DataTable();
        DataTable dt_Clientes = new DataTable();

        public DataTable dt_titulos = new DataTable();

        /// <summary>
        /// carrega_conta_juro_desconto replaces this table rather than refilling it. It holds the
        /// accounts of situacao 6, 7 and 8 together in one table.
        /// </summary>
        public DataTable dt_conta_juro_desconto = new DataTable();

        #endregion

        #region CONTA ANALITICA JURO DESCONTO - PARÂMETRO 87

        /// <summary>
        /// Account lists that carrega_parametros searches by auxiliar. Each must be filled by its
        /// Carrega* method before that search; otherwise the search finds no row and the form
        /// closes.
        /// </summary>
        public DataTable dtContaContabilJuros;
        public DataTable dtContaContabilDesconto;
        public DataTable dtContaContabilDescontoOperadora;

        /// <summary>
        /// Empties the table and merges in the company's situacao 7 accounts. Rows.Clear keeps the
        /// same instance, so bindings and the lookups in carrega_parametros see the new rows. Merge
        /// with MissingSchemaAction.Add adds any result column the table lacks, so a table without
        /// schema gains one on its first load.
        /// </summary>
        private void CarregaContaContabilDescontoOperadora()
        {
            dtContaContabilDescontoOperadora.Rows.Clear();
            // carrega a data table apenas com as contas analíticas
            dtContaContabilDescontoOperadora.Merge(Consulta_SQL.RetornaDataSet("SELECT descricao, auxiliar, situacao " +
                                "FROM contas " +
                                " WHERE empresa_id = " + Empresa.ToString() + " AND situacao = 7").Tables[0], true, MissingSchemaAction.Add);

        }

        /// <summary>
        /// Runs the same situacao 7 query as CarregaContaContabilDescontoOperadora. Both tables
        /// therefore hold the same accounts, and the discount auxiliary and the operator auxiliary
        /// are checked against equal lists.
        /// </summary>
        private void CarregaContaContabilDesconto()
        {
            dtContaContabilDesconto.Rows.Clear();
            // carrega a data table apenas com as contas analíticas
            dtContaContabilDesconto.Merge(Consulta_SQL.RetornaDataSet("SELECT descricao, auxiliar, situacao " +
                                "FROM contas " +
                                " WHERE empresa_id = " + Empresa.ToString() + " AND situacao = 7").Tables[0], true, MissingSchemaAction.Add);

        }

        /// <summary>
        /// Same pattern as the two loaders above, but for situacao 6 accounts. The interest
        /// auxiliary of parameter 87 is checked against these rows.
        /// </summary>
        private void CarregaContaContabilJuros()
        {
            dtContaContabilJuros.Rows.Clear();
            // carrega a data table apenas com as contas analíticas
            dtContaContabilJuros.Merge(Consulta_SQL.RetornaDataSet("SELECT descricao, auxiliar, situacao " +
                                "FROM contas " +
                                " WHERE empresa_id = " + Empresa.ToString() + " AND situacao = 6").Tables[0], true, MissingSchemaAction.Add);

        }

        DataSet ds;
        DataTable dtEmpresaSenhas;
        private DataColumn dataColumn1;
        private DataColumn dataColumn2;
        private DataColumn dataColumn3;
        private DataColumn dataColumn4;
        private DataColumn dataColumn5;
        private DataColumn dataColumn6;
        private DataColumn dataColumn7;

        /// <summary>
        /// Reloads every column of the company's empresa_senhas rows whose tipo_usuario is 2.
        /// Clearing first keeps the same table object while preventing old and new rows from
        /// mixing.
        /// </summary>
        private void CarregaEmpresaSenhas()
        {
            dtEmpresaSenhas.Rows.Clear();
            dtEmpresaSenhas.Merge(Consulta_SQL.RetornaDataSet("SELECT * " +
                                "FROM empresa_senhas " +
                                " WHERE empresa_id = " + Empresa.ToString() + " AND tipo_usuario = 2").Tables[0], true, MissingSchemaAction.Add);

        }
        #endregion

        public Fi_02_00()
        {
            // Must run first: every control touched below is created here, and any access before
            // it would find a null field.
            InitializeComponent();
            this.Left = 15;
            // The size follows the main window at construction time only: 100 pixels shorter and
            // 50 narrower. Later resizes of the main window do not change it.
            this.Height = Mestre.Ge_00_00.mestre.Height - 100;
            this.Width = Mestre.Ge_00_00.mestre.Width - 50;
            fi_02_00 = this;

            // A change of selected value in the titulares combo is forwarded to
            // cb_titulares_SelectedIndexChanged. Autocomplete suggests entries only from the items
            // already in the list.
            cb_titulares.comboBox_help.SelectedValueChanged += new EventHandler(comboBox_help_SelectedValueChanged);
            cb_titulares.comboBox_help.AutoCompleteSource = AutoCompleteSource.ListItems;
            cb_titulares.comboBox_help.AutoCompleteMode = AutoCompleteMode.SuggestAppend;
            cb_titulares.pic_help.Click += new EventHandler(pic_help_Click);
            // The Tag decides which help text pic_help_Click shows. The clientes picture gets no
            // Tag in this constructor.
            cb_titulares.pic_help.Tag = "titulares";

            cb_clientes.pic_help.Click += new EventHandler(pic_help_Click);
            // SelectionChangeCommitted is raised only when the user commits a choice, not when the
            // list is rebound or set by code. Loading the clients therefore does not trigger the
            // CNPJ/CPF copy.
            cb_clientes.comboBox_help.SelectionChangeCommitted += new EventHandler(comboBox_help_SelectionChangeCommitted);

            toolTip1.SetToolTip(this.cb_clientes.comboBox_help, "Selecione o cliente na lista, ou digite o nome para filtrar");
            toolTip1.SetToolTip(this.cb_clientes.pic_help, "Clique para visualizar uma descrição detalhada");

            this.toolTip1.SetToolTip(this.txt_complemento, "Pesquisa títulos cujo complemento contenha o texto digitado neste campo");
            this.toolTip1.SetToolTip(this.txt_cheque, "Pesquisa títulos que contenham o número de cheque digitado neste campo");
            this.toolTip1.SetToolTip(this.txt_nota, "Pesquisa títulos que tenham sido emitidos pelo número de nota digitado neste campo");
            this.toolTip1.SetToolTip(this.txt_pedido, "Pesquisa títulos que tenham sido emitidos pelo número de pedido digitado neste campo");
            this.toolTip1.SetToolTip(this.txt_valor, "Pesquisa títulos com saldo igual ao valor digitado neste campo");
        }

        /// <summary>
        /// Picks a help text by the Tag of the clicked picture and shows it in a modal Ge_61_00
        /// window, hiding this form until that window starts closing. The filter tags also move the
        /// cursor into the matching text box with its content selected. A Tag that matches no
        /// branch does nothing.
        /// </summary>
        private void pic_help_Click(object sender, EventArgs e)
        {
            if (((PictureBox)sender).Tag.ToString() == "clientes")
            {
                string conteudo = "Ao abrir a tela de baixa o sistema automáticamente carrega toda sua lista de clientes/fornecedores/diversos em ordem alfabética para melhor visualização!" + Environment.NewLine + Environment.NewLine +
                    "Ao expandir a lista e clicar sobre o nome de algum titular, o sistema já realiza a busca dos títulos relacionados ao mesmo no período selecionado!" + Environment.NewLine + Environment.NewLine +
                    "É possível também realizar a busca através de pesquisa, digitando as letras iniciais do nome do titular na lista, o sistema realiza um filtro, facilitando assim encontrar o titular desejado!";

                Ge_61_00 g = new Ge_61_00("BAIXA DE TÍTULOS", conteudo, "SELEÇÃO DE TITULAR");

                g.FormClosing += g_FormClosing;
                // The form is hidden before ShowDialog, which blocks until the help window closes;
                // g_FormClosing makes this form visible again.
                this.Visible = false;
                g.ShowDialog();
            }
            else if (((PictureBox)sender).Tag == "titulares")
            {
                string conteudo = "Esta lista é criada cada vez que gerar uma nova pesquisa de títulos, ela traz os títulares correspondentes aos títulos do período selecionado! " + Environment.NewLine + Environment.NewLine +
                    "Ao expandir a lista e clicar sobre o nome de algum titular, o sistema exibe apenas os títulos referentes ao titular selecionado!" + Environment.NewLine + Environment.NewLine +
                    "É possível também realizar a busca através de pesquisa, digitando as letras iniciais do nome do titular na lista, o sistema realiza um filtro, facilitando assim encontrar o titular desejado!" + Environment.NewLine + Environment.NewLine +
                    "Esta opção é apenas para facilitar a visualização por titular, e não descarta títulos selecionados e editados que correspondem a outros titulares, poderá verificar que os totais e quantidade selecionados permanecem inalterados durante a seleção do titular!";

                Ge_61_00 g = new Ge_61_00("BAIXA DE TÍTULOS", conteudo, "FILTRO DE TITULAR NA GRADE");

                g.FormClosing += g_FormClosing;
                this.Visible = false;
                g.ShowDialog();

            }
            else if (((PictureBox)sender).Tag == "complemento")
            {
                txt_complemento.Focus();
                txt_complemento.SelectAll();
                string conteudo = "Este campo, quando selecionado, permite realizar um filtro por complemento, pesquisando todos os títulos em aberto que CONTENHAM o texto inserido, independente do período selecionado." +
                    "Mas será respeitada a seleção PAGAR ou RECEBER" + Environment.NewLine +
                    "O filtro apenas será realizado ao clicar no botão 'PESQUISAR'";

                Ge_61_00 g = new Ge_61_00("BAIXA DE TÍTULOS", conteudo, "FILTROS: COMPLEMENTO");

                g.FormClosing += g_FormClosing;
                this.Visible = false;
                g.ShowDialog();

            }
            else if (((PictureBox)sender).Tag == "nota")
            {
                txt_nota.Focus();
                txt_nota.SelectAll();
                string conteudo = "Este campo, quando selecionado, permite realizar um filtro por número de nota, pesquisando todos os títulos em aberto que tenham sido emitidos pelo número da nota inserida, independente do período selecionado." +
                    " Mas será respeitada a seleção PAGAR ou RECEBER" + Environment.NewLine +
                    "O filtro apenas será realizado ao clicar no botão 'PESQUISAR'";

                Ge_61_00 g = new Ge_61_00("BAIXA DE TÍTULOS", conteudo, "FILTROS: NOTA");

                g.FormClosing += g_FormClosing;
                this.Visible = false;
                g.ShowDialog();
            }
            else if (((PictureBox)sender).Tag == "cheque")
            {
                txt_cheque.Focus();
                txt_cheque.SelectAll();
                string conteudo = "Este campo, quando selecionado, permite realizar um filtro por número de cheque, pesquisando todos os títulos em aberto que tenham sido" +
                    " emitidos como cheque, e o número corresponda ao inserido neste campo, independente do período selecionado." +
                    " Mas será respeitada a seleção PAGAR ou RECEBER" + Environment.NewLine +
                    "O filtro apenas será realizado ao clicar no botão 'PESQUISAR'";

                Ge_61_00 g = new Ge_61_00("BAIXA DE TÍTULOS", conteudo, "FILTROS: CHEQUE");

                g.FormClosing += g_FormClosing;
                this.Visible = false;
                g.ShowDialog();
            }
            else if (((PictureBox)sender).Tag == "pedido")
            {
                txt_pedido.Focus();
                txt_pedido.SelectAll();
                string conteudo = "Este campo, quando selecionado, permite realizar um filtro por número de pedido, pesquisando todos os títulos em aberto que tenham sido emitidos pelo" +
                    " número de pedido inserido, independente do período selecionado." +
                    " Mas será respeitada a seleção PAGAR ou RECEBER" + Environment.NewLine +
                    "O filtro apenas será realizado ao clicar no botão 'PESQUISAR'";

                Ge_61_00 g = new Ge_61_00("BAIXA DE TÍTULOS", conteudo, "FILTROS: PEDIDO");

                g.FormClosing += g_FormClosing;
                this.Visible = false;
                g.ShowDialog();
            }
            else if (((PictureBox)sender).Tag == "valor")
            {
                txt_valor.Focus();
                txt_valor.SelectAll();
                string conteudo = "Este campo, quando selecionado, permite realizar um filtro por valor de saldo, pesquisando todos os títulos em aberto que tenham o valor de saldo" +
                    " inserido, independente do período selecionado." +
                    " Mas será respeitada a seleção PAGAR ou RECEBER" + Environment.NewLine +
                    "O filtro apenas será realizado ao clicar no botão 'PESQUISAR'";

                Ge_61_00 g = new Ge_61_00("BAIXA DE TÍTULOS", conteudo, "FILTROS: VALOR");

                g.FormClosing += g_FormClosing;
                this.Visible = false;
                g.ShowDialog();
            }
            else if (((PictureBox)sender).Tag == "sem_filtro")
            {
                txt_valor.Focus();
                txt_valor.SelectAll();
                string conteudo = "Esta opção, quando selecionada, permite apenas o filtro por datas, respeitando a seleção PAGAR ou RECEBER, se TODOS ou TITULAR e se POR VENCIMENTO ou EMISSÃO!" + Environment.NewLine +
                    "O filtro apenas será realizado ao clicar no botão 'PESQUISAR'";

                Ge_61_00 g = new Ge_61_00("BAIXA DE TÍTULOS", conteudo, "FILTROS: SEM FILTRO");

                g.FormClosing += g_FormClosing;
                this.Visible = false;
                g.ShowDialog();
            }
        }

        /// <summary>
        /// Paired with every help window opened by pic_help_Click; without this handler the form
        /// would stay hidden after the help window closes.
        /// </summary>
        private void g_FormClosing(object sender, FormClosingEventArgs e)
        {
            this.Visible = true;
        }

        /// <summary>
        /// Copies the chosen client's CNPJ/CPF into txtCnpjCpf. A SelectedIndex of -1 means nothing
        /// is chosen, so nothing changes. cliente_id is updated before the lookup, even when no row
        /// matches.
        /// </summary>
        private void comboBox_help_SelectionChangeCommitted(object sender, EventArgs e)
        {
            if (passou_entrada)
            {
                if (cb_clientes.comboBox_help.SelectedIndex > -1)
                {
                    // The cast requires SelectedValue to hold a boxed int; any other type throws
                    // InvalidCastException.
                    cliente_id = (int)cb_clientes.comboBox_help.SelectedValue;
                    // The id is quoted in the filter, and the DataTable expression converts it to
                    // the column type. For example, record_id 42 is found with record_id='42'.
                    DataRow[] c = dt_Clientes.Select("record_id='" + cliente_id.ToString() + "'");
                    if (c.Count() > 0)
                    {
                        txtCnpjCpf.Text = c[0]["cgc_cic"].ToString().Trim();
                    }
                }
            }
        }

        /// <summary>
        /// Forwards the titulares combo's value change to the index-change handler, passing the
        /// same sender and arguments.
        /// </summary>
        private void comboBox_help_SelectedValueChanged(object sender, EventArgs e)
        {
            cb_titulares_SelectedIndexChanged(sender, e);
        }

        /// <summary>
        /// Loads the company's enabled payment types: rows of empresa_pagamentos whose opcao is the
        /// text 'true', joined to tabelasitens by item within table 25 to get each description.
        /// Clear followed by Merge keeps the same DataTable object, so anything bound to it sees
        /// the new rows.
        /// </summary>
        private void carrega_tipo_pagto()
        {
            // This local helper hides the ConsultaSQL field inside the method.
            Mestre.classes.comandos_sql ConsultaSQL = new Mestre.classes.comandos_sql();
            dt_TipoPagto.Clear();
            dt_TipoPagto.Merge(ConsultaSQL.RetornaDataSet("SELECT e.item, e.opcao, t.descricao " +
                " FROM empresa_pagamentos e, tabelasitens t " +
                " WHERE e.item = t.item AND t.tabela_id = 25 AND e.empresa_id = " + Empresa_id.ToString() + " AND e.opcao = 'true'").Tables[0]);
        }

        /// <summary>
        /// Fills dts3.empresa_parametro and derives the parameter 87 and parameter 107 fields from
        /// it. A parameter that does not exist yet is inserted with defaults. When parameter 87 is
        /// active, its auxiliaries are validated against the three account tables, which must
        /// already be loaded.
        /// </summary>
        private void carrega_parametros()
        {
            try
            {
                Mestre.classes.comandos_sql ConsultaSQL = new Mestre.classes.comandos_sql();
                dts3.empresa_parametro.Clear();
                // Reads only the listed parameter items, ordered by item. The table is cleared
                // first so that a reload does not mix old rows with new ones.
                dts3.empresa_parametro.Merge(ConsultaSQL.RetornaDataSet("SELECT * FROM empresa_parametro WHERE empresa_id = " + Empresa_id.ToString() + " AND item IN (19, 23, 24, 26, 29, 30, 67, 38, 87, 107,125) ORDER BY item").Tables[0]);
                
                // PARÂMETRO 87
                DataRow[] r = dts3.empresa_parametro.Select("item = 87");
                // A missing parameter 87 is inserted with status false and a default string, and
                // the fields are reset to inactive values. That default string has no '¥' section,
                // so on later loads the parsing below is skipped and the fields keep their current
                // values, with status_param_87 false.
                if (r.Length == 0)
                {
                    this.ConsultaSQL.RetornaUpdate("INSERT INTO empresa_parametro(empresa_id,item,status,usuario,grupo,tabela,campo_valor,campo_string) " +
                               " VALUES(" + Empresa_id.ToString() + ", 87, false, 4, 1, 2, 0,'0,00|0|0,00|0|false|true|0')");

                    status_param_87 = false;
                    rbAtivar = false;
                    rbDesativar = true;
                    percentual_desconto = "0,00";
                    aux_contabil_desconto = 0;
                    percentual_juros = "0,00";
                    aux_contabil_juros = 0;
                    aux_contabil_desconto_operadora = 0;
                }
                else
                {
                    // separo os dados da operadora da conta contabil
                    string[] pseparador = r[0]["campo_string"].ToString().Split('¥');
                    // separo as informações da conta contábil
                    string[] psepara = pseparador[0].Split('|');

                    // The stored string is split on '¥'. Before it is a '|' list: discount
                    // percent, discount auxiliary, interest percent, interest auxiliary, rbAtivar,
                    // rbDesativar and operator auxiliary. After it come card operators separated
                    // by ';'. For example, '2,00|12|1,50|34|true|false|56¥' gives
                    // aux_contabil_desconto 12, aux_contabil_juros 34,
                    // aux_contabil_desconto_operadora 56 and no operator rows.
                    if (pseparador.Length > 1)
                    {
                        string[] psepara_taxa = pseparador[1].Split(';');
                        // Convert.ToBoolean and Convert.ToInt32 throw on text they cannot read,
                        // and a list with fewer than seven '|' fields throws
                        // IndexOutOfRangeException. Either way control jumps to the catch, and the
                        // fields assigned before the failure keep their new values.
                        status_param_87 = Convert.ToBoolean(r[0]["status"]);
                        rbAtivar = Convert.ToBoolean(psepara[4]);
                        rbDesativar = Convert.ToBoolean(psepara[5]);
                        percentual_desconto = psepara[0];
                        aux_contabil_desconto = Convert.ToInt32(psepara[1]);
                        percentual_juros = psepara[2];
                        aux_contabil_juros = Convert.ToInt32(psepara[3]);
                        aux_contabil_desconto_operadora = Convert.ToInt32(psepara[6]);

                        if (psepara_taxa.Length > 0)
                        {
                            // An empty text after '¥' splits into a single empty entry, so this
                            // check adds no operator row in that case.
                            if (!string.IsNullOrEmpty(psepara_taxa[0].ToString()))
                            {
                                for (int i = 0; i < psepara_taxa.Length; i++)
                                {
                                    // Each operator entry reads
                                    // cgc_cic|nome|percentual_debito|percentual_credito, with an
                                    // optional fifth field for percentual_credito_avista; when
                                    // only four fields are present, that column is left unset.
                                    // Rows are appended to dtOperadora.
                                    string[] psepara_taxa_ = psepara_taxa[i].Split('|');
                                    DataRow dr = dtOperadora.NewRow();
                                    dr["cgc_cic"] = psepara_taxa_[0];
                                    dr["nome"] = psepara_taxa_[1];
                                    dr["percentual_debito"] = psepara_taxa_[2];
                                    dr["percentual_credito"] = psepara_taxa_[3];

                                    // nova parcela para cartões de crédito parcelado à vista no comércio

                                    if (psepara_taxa_.Length >4)
                                        dr["percentual_credito_avista"] = psepara_taxa_[4];
                                    
                                    dtOperadora.Rows.Add(dr);
                                }
                            }
                        }
                    }
                }

                // segunda etapa
                
                if (status_param_87)
                {
                    
                    // Each auxiliary from parameter 87 must still exist in its account table. An
                    // empty account table always fails this lookup.
                    DataRow[] dr_desc = dtContaContabilDesconto.Select("auxiliar = " + aux_contabil_desconto.ToString() + " ");
                    DataRow[] dr_juro = dtContaContabilJuros.Select("auxiliar = " + aux_contabil_juros.ToString() + " ");
                    DataRow[] dr_operadora = dtContaContabilDescontoOperadora.Select("auxiliar = " + aux_contabil_desconto_operadora.ToString() + " ");

                    // The checks run in the order discount, interest, operator, so only the first
                    // missing auxiliary is reported. Close does not leave the method, and the
                    // parameter 107 step below still runs.
                    if (dr_desc.Length == 0)
                    {
                        MessageBox.Show("O auxiliar contábil de número " + aux_contabil_desconto.ToString() + " definido como desconto para aplicação do percentual de desconto para baixa de título foi removido ou alterado. Verifique o cadastro de plano de contas analíticas!", "Atenção", MessageBoxButtons.OK, MessageBoxIcon.Warning);
                        this.Close();
                    }
                    else if (dr_juro.Length == 0)
                    {
                        MessageBox.Show("O auxiliar contábil de número " + aux_contabil_juros.ToString() + " definido como juros para aplicação do percentual de juros configurada para baixa de título foi removido ou alterado. Verifique o cadastro de plano de contas analíticas!", "Atenção", MessageBoxButtons.OK, MessageBoxIcon.Warning);
                        this.Close();
                    }
                    else if (dr_operadora.Length == 0)
                    {
                        MessageBox.Show("O auxiliar contábil de número " + aux_contabil_desconto_operadora.ToString() + " definido como desconto para aplicação do percentual de desconto da operadora do cartão de débito/crédito configurada para baixa de título foi removido ou alterado. Verifique o cadastro de plano de contas analíticas!", "Atenção", MessageBoxButtons.OK, MessageBoxIcon.Warning);
                        this.Close();
                    }
                }

                // PARÂMETRO 107

                r = dts3.empresa_parametro.Select("item = 107");
                // A missing parameter 107 is inserted with status false. Otherwise its status
                // alone sets verifica_cliente_devendo; its campo_string is not read.
                if (r.Length == 0)
                {
                    this.ConsultaSQL.RetornaUpdate("INSERT INTO empresa_parametro(empresa_id,item,status,usuario,grupo,tabela,campo_valor,campo_string) " +
                               " VALUES(" + Empresa_id.ToString() + ", 107, false, 4, 1, 2, 0,'')");

                    verifica_cliente_devendo = false;
                }
                else
                {
                    verifica_cliente_devendo = Convert.ToBoolean(r[0]["status"]);
                }
            }
            catch (Exception ex)
            {
                // Any failure while reading or parsing is only shown as a warning. The form stays
                // open with whatever fields were set before the error.
                MessageBox.Show(ex.Message, "Atenção", MessageBoxButtons.OK, MessageBoxIcon.Warning);
            }
        }

        /// <summary>
        /// Recomputes the four summary labels in a single pass over dt_titulos: the selected count,
        /// the selected total, the total of all rows and the saldo of all rows.
        /// </summary>
        public void somar()
        {
            int conta = 0;
            double SOMA = 0;
            double SOMA2 = 0;
            double SOMA3 = 0;

            for (int i = 0; i < dt_titulos.Rows.Count; i++)
            {
                // The casts require opcao to be bool, and total and saldo to be double, in every
                // row; a DBNull value throws InvalidCastException.
                if ((bool)dt_titulos.Rows[i]["opcao"])
                {
                    SOMA += (double)dt_titulos.Rows[i]["total"];
                    conta++;
                }
                // total is summed over all rows, selected or not, and shown in lbl_editado;
                // lblTotal shows the sum of saldo. With totals 100 and 50, saldos 90 and 50, and
                // only the first row selected, the labels read: count 1, selected 100.00,
                // lbl_editado 150.00, lblTotal 140.00. The separators follow the current culture.
                SOMA2 = SOMA2 + (double)dt_titulos.Rows[i]["total"];
                SOMA3 = SOMA3 + (double)dt_titulos.Rows[i]["saldo"];
            }
            lbl_count_selecionados.Text = conta.ToString();
            lblTotSel.Text = SOMA.ToString("n2");
            lbl_editado.Text = SOMA2.ToString("n2");
            lblTotal.Text = SOMA3.ToString("n2");
        }

        /// <summary>
        /// Clear empties the old instance, and then the field is pointed at the query's new table.
        /// Any code still holding the old table sees it empty.
        /// </summary>
        private void carrega_conta_juro_desconto()
        {
            Mestre.classes.comandos_sql ConsultaSQL = new Mestre.classes.comandos_sql();
            dt_conta_juro_desconto.Clear();
            dt_conta_juro_desconto = ConsultaSQL.RetornaDataSet("SELECT descricao, auxiliar,situacao " +
                " FROM contas WHERE situacao in (6,7,8) AND empresa_id =" + Empresa_id.ToString()).Tables[0];
        }

        /// <summary>
        /// Loads the company's registered people ordered by name, excluding tipo_cadastro 7 and the
        /// cgc_cic '99999'. The field is replaced by the query's table, so the binding source has
        /// to be pointed at the new instance.
        /// </summary>
        private void carrega_clientes()
        {
            Mestre.classes.comandos_sql ConsultaSQL = new Mestre.classes.comandos_sql();
            dt_Clientes.Clear();
            dt_Clientes = ConsultaSQL.RetornaDataSet("SELECT d.record_id, d.nome, d.cgc_cic " +
                " FROM diversos d, empresa_clientes ec " +
                " WHERE ec.empresa_id = " + Empresa_id.ToString() +
                " AND ec.tipo_cadastro not in(7) " +
                " AND ec.cliente_id = d.record_id " +
                " AND cgc_cic not in ('99999') " +
                " ORDER BY d.nome ").Tables[0];

            // EndEdit commits any pending edit on the source before it is rebound. Controls bound
            // to this source then show the new table.
            cb_clientesBindingSource.EndEdit();
            cb_clientesBindingSource.DataSource = dt_Clientes;
        }

        protected override void WndProc(ref Message m)
        {
            // 0x10 is the Windows WM_CLOSE message. The flag is set before base.WndProc, so close
            // handlers raised while the base processes the message already see it as true.
            if (m.Msg == 0x10) Fechar = true;

            base.WndProc(ref m);

        }
    }
}
