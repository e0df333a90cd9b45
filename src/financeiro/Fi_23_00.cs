/*
 * Windows Forms screen that finds a titular by CNPJ/CPF and lists that titular's open titles,
 * meaning positive balance and active, for receivables or payables within a date range or a list
 * of title numbers. The due dates and complements edited in the grid are written back to titulos,
 * caixa_movimento, corrente and sispag. Clicking a title's value starts a reversal: the title is
 * checked for linked tax entries, cost-center splits and the cash register's status, and then
 * either opens an adjustment dialog or drives Fi_04_00 step by step to reverse it. A
 * password-gated panel reassigns every record of one titular to another across seven tables. The
 * CNPJ validation must fill dts2.diversos before any search runs. dts4.titulos, bound to the grid,
 * holds the edits until they are saved.
 */
using System;
using System.Data;
using System.Drawing;
using System.Windows.Forms;
using System.ComponentModel;
using Npgsql;
using Meus_Controles;
using Mestre.classes;
using Mestre;
using Mestre.classes.access;
using System.Collections.Generic;
using System.Globalization;
using CrystalDecisions.CrystalReports.Engine;


namespace financeiro
{
    public class Fi_23_00 : Form_pai2
    {
        /// <summary>
        /// Company id read from the settings in the constructor. It is the empresa_id filter in
        /// every title, movement and update query on this form.
        /// </summary>
        private int Empresa;
        /// <summary>
        /// Static handle to the open instance, assigned just before the titular lookup dialog is
        /// opened.
        /// </summary>
        public static Fi_23_00 fi_23_00;
        /// <summary>
        /// sql_ runs the ad-hoc SELECT and UPDATE strings. sqlPadrao_ builds the update statements
        /// from the typed tables and logs errors.
        /// </summary>
        comandos_sql sql_ = new comandos_sql();
        sql_padrao1 sqlPadrao_ = new sql_padrao1();

        /// <summary>
        /// Indica o nº do título utilizado na pesquisa por fundos de titulo
        /// </summary>
        private string pega_numero_titulo = "";
        /// <summary>
        /// Grid row index saved when the due-date editor opens, so btnOk_Click writes the chosen
        /// date back to that same row.
        /// </summary>
        private int Linha;
        /// <summary>
        /// dtValores holds the joined title, movement, account and payment-form rows of the title
        /// being reversed. dtValores1 holds its cost-center rows and dtTitular its titular. All
        /// three are refilled on each reversal click.
        /// </summary>
        public DataTable dtValores = new DataTable();
        public DataTable dtValores1 = new DataTable();
        public DataTable dtTitular = new DataTable();
        /// <summary>
        /// When this is non-empty, btnPesquisar_Click filters by these comma-separated title
        /// numbers and ignores the date range.
        /// </summary>
        public string lista_titulos = "";

        /// <summary>
        /// Container released in Dispose.
        /// </summary>
        private IContainer components = null;
        public RadioButton radioPagar;
        public RadioButton radioReceber;
        private BindingSource titulosBindingSource;
        /// <summary>
        /// dts4.titulos feeds the grid through titulosBindingSource. dts2.diversos holds the
        /// current titular. dts1 holds caixa_movimento and corrente rows during a save.
        /// </summary>
        private dataset.dts4 dts4;
        private dataset.dts2 dts2;
        private BindingSource diversosBindingSource;
        public dataset.dts1 dts1;
        private ToolTip toolTip1;
        private dataset.dts1TableAdapters.caixa_movimentoTableAdapter caixa_movimentoTableAdapter;
        /// <summary>
        /// Grid whose column order is fixed: 0 complement, 1 due-date button, 2 value button.
        /// CellContentClick depends on indices 1 and 2.
        /// </summary>
        private Meus_Controles.Grid3 grid31;
        private DataSet ds;
        private DataTable dsMovimento;
        private DataColumn dataColumn1;
        private DataColumn dataColumn2;
        private DataColumn dataColumn3;
        private DataColumn dataColumn4;
        private DataColumn dataColumn5;
        private DataColumn dataColumn6;
        private DataColumn dataColumn7;
        private DataColumn dataColumn8;
        private DataColumn dataColumn9;
        private DataTable dsDespesas;
        private DataColumn dataColumn11;
        private DataColumn dataColumn12;
        private DataTable dsCentro_custo;
        private DataColumn dataColumn10;
        private DataColumn dataColumn13;
        private DataColumn dataColumn14;
        private DataColumn dataColumn15;
        private DataColumn dataColumn16;
        private DataTable dsMovimentoDespesas;
        public RadioButton radioEmissao;
        public RadioButton radioVencimento;
        /// <summary>
        /// Small floating editor that holds dateVencimento, shown while one row's due date is being
        /// changed.
        /// </summary>
        private Panel panelVencimento;
        private Panel pnAlteraVencimento;
        private Panel panel6;
        private Label label5;
        private DateTimePicker dateVencimento;
        private BindingSource caixa_movimentoBindingSource;
        private BindingSource correnteBindingSource;
        private PainelGradiente painelGradiente1;
        private Panel panel8;
        private Panel panel9;
        private Label label7;
        private Panel panel10;
        private Label label8;
        private Panel panel11;
        private Panel panel12;
        private Label label9;
        private Label label10;
        private GroupBoxCustom groupBoxCustom3;
        private GroupBoxCustom groupBoxCustom2;
        private Panel pnCliente;
        public BotaoGrad2 btnExcluirCliente;
        private TextBox_global txtClienteNome;
        private Label label1;
        private Label label2;
        public BotaoGrad2 btnCliente;
        private Label label11;
        public TextBox txtCgcCic;
        /// <summary>
        /// Its Click event is wired to btnPesquisar_Click. It is enabled only after a titular is
        /// found.
        /// </summary>
        private BotaoGrad2 btnFiltrar;
        private ToolStrip toolStrip1;
        /// <summary>
        /// Saves the grid edits. It is enabled only when the last search returned rows.
        /// </summary>
        public ToolStripButton btnSalvar;
        public BotaoGrad2 btnOk;
        private Label btnFechapnAlteraVencimento;
        private DataGridViewTextBoxColumn complementoGrid1;
        private DataGridViewButtonColumn vencimento;
        private DataGridViewButtonColumn saldoDataGridViewTextBoxColumn;
        public DateTimePicker dataInicio;
        public DateTimePicker dateFinal;
        private DataGridViewTextBoxColumn nrocomum;
        private DataGridViewTextBoxColumn tituloGrid1;
        private DataGridViewTextBoxColumn record_id;
        private Panel panel1;
        /// <summary>
        /// The Tag of txtCNPJOriginal and of txtCNPJClienteNovo holds the chosen titular's
        /// record_id, which btnModificarTitulos_Click converts to an int.
        /// </summary>
        private TextBox txtCNPJOriginal;
        private TextBox_global txtNomeOriginal;
        private Label label3;
        private Label label4;
        public BotaoGrad2 botaoGrad22;
        private Label label6;
        private Panel panel2;
        private TextBox txtCNPJClienteNovo;
        private TextBox_global txtRazaoNova;
        private Label label12;
        private Label label13;
        public BotaoGrad2 botaoGrad21;
        private Label label14;
        private BotaoGrad2 btnModificarCliente;
        /// <summary>
        /// Panel for reassigning a titular. It starts outside the form's width and is slid into
        /// view. pnSenha covers it until the password is accepted.
        /// </summary>
        private Panel pnModCliente;
        private BotaoGrad2 btnModificarTitulos;
        private BotaoGrad2 btnFecharPainelCliente;
        private Panel pnSenha;
        public BotaoGrad2 btnAcessar;
        private Label label15;
        private TextBox txtSenha;

        public Fi_23_00()
        {
            // The layout is built before Empresa is read, so the controls exist before any handler
            // can run.
            InitializeComponent();
            Empresa = Mestre.Properties.Settings.Default.SettingEmpresa;
        }

        private void Fi_23_00_Shown(object sender, EventArgs e)
        {
            // Puts the cursor in the CNPJ/CPF box once the form is visible.
            txtCgcCic.Focus();
        }

        private void btnCliente_Click(object sender, EventArgs e)
        {
            // Publishes this instance, then opens the titular lookup. A non-null drRetorno means a
            // row was picked, and its cgc_cic is validated as if it had been typed.
            fi_23_00 = this;
            txtCgcCic.Focus();
            padrao.Ge_63_00 fm = new padrao.Ge_63_00("Fi_23_00");
            fm.ShowDialog();
            if (fm.drRetorno != null)
            {
                txtCgcCic.Text = fm.drRetorno["cgc_cic"].ToString();

                txtCgcCic_Validating(txtCgcCic, new CancelEventArgs());
            }
        }

        private void txtCgcCic_Validating(object sender, CancelEventArgs e)
        {
            // Trimming '_' makes a box holding only underscores count as empty, so no lookup runs.
            if (txtCgcCic.Text.Trim(new char[] { '_' }).Length > 0)
            {
                dts2.diversos.Clear();
                // Single quotes in the typed text are doubled before the text goes into the SQL
                // literal. The result replaces the whole diversos table, and its first row is
                // taken as the titular.
                dts2.diversos.Merge(sql_.RetornaDataSet("SELECT * FROM diversos  WHERE cgc_cic = '" + txtCgcCic.Text.Replace("'", "''") + "'").Tables[0]);
                if (dts2.diversos.Rows.Count > 0)
                {
                    txtClienteNome.Text = dts2.diversos.Rows[0]["nome"].ToString();
                    btnFiltrar.Enabled = true;
                }
                else
                {
                    MessageBox.Show("CNPJ ou CPF do titular não encontrado!", "Informação", MessageBoxButtons.OK, MessageBoxIcon.Asterisk);
                }
            }
        }

        /// <summary>
        /// Same search as btnPesquisar_Click, but always by date range, with the end bound at
        /// midnight of the final date. It is called to refresh the grid after a save and after a
        /// receivable reversal.
        /// </summary>
        private void btnFiltrar_Click(object sender, EventArgs e)
        {
            if (dts2.diversos.Rows.Count > 0)
            {
                string data = string.Empty;
                // Chooses the column the date range applies to: the movement's issue date or the
                // title's due date.
                if (radioEmissao.Checked) data = "c.data";
                if (radioVencimento.Checked) data = "t.vencimento";
                // With À Receber checked, posicao is true and bool.ToString gives True, so the
                // query becomes t.posicao = True. With À Pagar checked, it becomes False.
                bool posicao = radioPagar.Checked == false;

                dts4.titulos.Clear();

                // Joins each title to the corrente row it comes from and to that row's titular.
                // Only titles with saldo > 0 and situacao = true, meaning open and active, are
                // kept for the current company and titular.
                DataTable dt4 = sql_.RetornaDataSet(
                    @" SELECT t.*,c.pedido,c.nome_conta,c.auxiliar_conta,c.diversos_id, c.lancamento,c.nrocomum 
                     FROM corrente c, titulos t, diversos d
                     WHERE c.numero = t.origem 
                     AND c.diversos_id = d.record_id 
                     AND c.empresa_id = t.empresa_id 
                     AND t.empresa_id = " + Empresa.ToString() + @"
                     AND " + data + @" BETWEEN '" + dataInicio.Value.Date.ToString() + "' AND '" + dateFinal.Value.Date.ToString() + @"' 
                     AND d.cgc_cic = '" + dts2.diversos.Rows[0]["cgc_cic"].ToString().Replace("'", "''") + @"' 
                     AND t.saldo >0 
                     AND t.posicao = " + posicao.ToString() + "" +
                    " AND t.situacao = true"
                ).Tables[0];
                // An empty result disables Modificar, so there is nothing to save. Otherwise the
                // rows are loaded, and EndEdit commits the binding source's pending position
                // state.
                if (dt4.Rows.Count > 0)
                {
                    btnSalvar.Enabled = true;
                    dts4.titulos.Clear();
                    dts4.titulos.Merge(dt4);
                    titulosBindingSource.EndEdit();
                }
                else
                {
                    btnSalvar.Enabled = false;
                }
            }
        }

        /// <summary>
        /// An attached DataError handler stops the DataGridView from showing its default error
        /// dialog. Because this one is empty, bad cell values are silently ignored.
        /// </summary>
        private void grid31_DataError(object sender, DataGridViewDataErrorEventArgs e)
        {

        }

        private void grid31_CellContentClick(object sender, DataGridViewCellEventArgs e)
        {
            string mensage = string.Empty;
            // Column 1 is the due-date button. It opens the date editor preset to the row's date
            // and disables the grid until OK or X is pressed.
            if (e.ColumnIndex == 1)
            {
                panelVencimento.Visible = true;
                // Keeps the first ten characters of the cell text, the date part of a string such
                // as dd/MM/yyyy HH:mm:ss, before converting it.
                dateVencimento.Value = Convert.ToDateTime(grid31.CurrentRow.Cells[1].Value.ToString().Substring(0, 10));
                Linha = grid31.CurrentRow.Index;
                grid31.Enabled = false;
            }
            // Column 2 is the value button, which starts the reversal of the clicked title.
            if (e.ColumnIndex == 2)
            {
                Fi_04_00 fm = new Fi_04_00();
                Fi_03_01 fi_03_01 = new Fi_03_01();
                // Marks the payment form as driven from this screen, before its buttons are
                // invoked below.
                fm.estorno_pela_tela = 1;
                bool liberado = true;

                // Reads the title number from the hidden titulo column.
                pega_numero_titulo = grid31.CurrentRow.Cells["tituloGrid1"].Value.ToString();
                dtValores.Rows.Clear();
                // Convert.ToInt64 forces the title number into a plain integer literal. Each row
                // joins the title with its movement, counter-entry, account and payment-form item
                // from table 25. An empty result ends the click.
                dtValores.Merge(sql_.RetornaDataSet(
                    "SELECT t.record_id as id_titulo, t.titulo, t.posicao, t.vencimento, t.complemento, t.valor,   " +
                    " c.pedido, c.auxiliar_conta AS aux_financeiro_desp_rec, cont.record_id, cont.descricao AS conta_financeira_desp_rec, ti.descricao AS forma_pagamento,  " +
                    " c.nrocomum, c.tipo AS item_forma_pagamento, c.data AS data_emissao, c.diversos_id, c.valor as valor_corrente  " +
                    " FROM corrente c, titulos t, contrapartida cp, contas cont, tabelasitens ti  " +
                    " WHERE c.nrocomum = t.nrocomum  " +
                    " AND c.numero = cp.conta  " +
                    " AND c.empresa_id = cp.empresa_id  " +
                    " AND c.nrocomum = cp.nrocomum  " +
                    " AND c.empresa_id = t.empresa_id  " +
                    " AND c.empresa_id = cont.empresa_id  " +
                    " AND c.auxiliar_conta = cont.auxiliar  " +
                    " AND c.tipo = ti.item  " +
                    " AND ti.tabela_id = 25  " +
                    " AND t.empresa_id = " + Empresa.ToString() + "" +
                    " AND t.saldo > 0  " +
                    " AND t.titulo = " + Convert.ToInt64(pega_numero_titulo, CultureInfo.InvariantCulture).ToString(CultureInfo.InvariantCulture) +
                    " AND t.situacao = true").Tables[0], true);
                if (dtValores.Rows.Count == 0)
                {
                    MessageBox.Show("Título não encontrado!", "Informação", MessageBoxButtons.OK, MessageBoxIcon.Asterisk);
                    return;
                }
                // Loads the cost-center splits recorded for the title's nrocomum. Any row here
                // routes the click to the adjustment dialog instead of a reversal.
                DataTable dt_centro_c = sql_.RetornaDataSet(
                    "SELECT ccm.*, cc.descricao " +
                    " FROM centro_custo_m ccm, centro_custo cc " +
                    " WHERE ccm.auxiliar = cc.auxiliar AND ccm.empresa_id = cc.empresa_id " +
                    " AND ccm.empresa_id = " + Empresa.ToString() + " AND ccm.nrocomum = " + dtValores.Rows[0]["nrocomum"].ToString()).Tables[0];
                // Loads the active corrente rows of the title's nrocomum, used below to find
                // entries linked to the main one.
                DataTable corrente = sql_.RetornaDataSet(
                    "SELECT * FROM corrente WHERE empresa_id = " + Empresa.ToString() + " AND nrocomum = " + dtValores.Rows[0]["nrocomum"].ToString() + " AND situacao = true").Tables[0];
                DataTable atividade_economica = sql_.RetornaDataSet(
                    " SELECT * FROM titulos WHERE empresa_id = " + Empresa.ToString() + " AND saldo <> valor AND origem = " + dtValores.Rows[0]["nrocomum"].ToString()).Tables[0];

                // The [0] index below requires a corrente row whose numero equals nrocomum. The
                // second Select then finds the other rows with the same contra. For example, if
                // the main row has contra 40 and another active row also has contra 40, the
                // reversal is refused.
                DataRow[] titulo_principal = corrente.Select("numero = " + dtValores.Rows[0]["nrocomum"].ToString());
                DataRow[] contra_corrente = corrente.Select("contra =" + titulo_principal[0]["contra"].ToString() + " AND numero <> " + dtValores.Rows[0]["nrocomum"].ToString());
                // Reads the status of the cash register that received this movement. False is
                // treated as closed.
                DataTable situacao_caixa = sql_.RetornaDataSet(
                    " SELECT cax.status FROM caixa cax, caixa_movimento cx " +
                    " WHERE cx.empresa_id = " + Empresa.ToString() + " AND cax.record_id = cx.caixa_id AND cx.nrocomum = " + dtValores.Rows[0]["nrocomum"].ToString()).Tables[0];
                if (contra_corrente.Length > 0)
                {
                    MessageBox.Show("O título escolhido foi lançado pela tela de lançamento de títulos e possui imposto à pagar, não será possível estorná-lo para que um novo título seja lançado!"
                                     , "Informação", MessageBoxButtons.OK, MessageBoxIcon.Asterisk);
                    liberado = false;
                }
                else if (dt_centro_c.Rows.Count > 0)
                {
                    // Uses the first dtValores row whose valor_corrente is positive as the
                    // movement total, or 0 when there is none. It is passed to the adjustment
                    // dialog with the title's value, due date, complement, ids and cost-center
                    // rows.
                    double valor_corrente = 0;
                    DataView tabela = new DataView(dtValores);
                    tabela.RowFilter = "valor_corrente > 0";
                    if (tabela.Count > 0)
                    {
                        valor_corrente = Convert.ToDouble(tabela.ToTable().Rows[0]["valor_corrente"]);
                    }
                    Fi_23_10 f2310 = new Fi_23_10();
                    f2310.txtValorAntigo.Text = grid31.CurrentRow.Cells["saldoDataGridViewTextBoxColumn"].Value.ToString();
                    f2310.txtNovoValor.Text = grid31.CurrentRow.Cells["saldoDataGridViewTextBoxColumn"].Value.ToString();
                    f2310.lblVencimento.Text = grid31.CurrentRow.Cells["vencimento"].Value.ToString();
                    f2310.lblDescricaoTitulo.Text = grid31.CurrentRow.Cells["complementoGrid1"].Value.ToString();
                    f2310.dtCentrosCusto.Rows.Clear();
                    f2310.dtCentrosCusto.Merge(dt_centro_c, true);
                    f2310.valor_corrente = valor_corrente;
                    f2310.ID_titulo = Convert.ToInt32(dtValores.Rows[0]["id_titulo"]);
                    f2310.numero_comum = Convert.ToInt32(dtValores.Rows[0]["nrocomum"]);
                    f2310.numero_titulo = Convert.ToInt32(dtValores.Rows[0]["titulo"]);

                    // The dialog is modal. After it closes, the grid is refreshed through the
                    // normal search so any change made in it shows up.
                    f2310.ShowDialog();
                    btnPesquisar_Click(new object(), new EventArgs());


                }
                else
                {
                    // The cash-register check runs before the confirmation prompt. A closed
                    // register exits the whole handler.
                    if (situacao_caixa.Rows.Count > 0)
                    {
                        if (!(bool)situacao_caixa.Rows[0]["status"])
                        {
                            MessageBox.Show("O caixa para o qual esse título foi destinado já foi fechado!\n\nReabra o caixa para poder realizar o estorno!", "Informação", MessageBoxButtons.OK, MessageBoxIcon.Asterisk);
                            liberado = false;
                            return;
                        }

                    }

                    if (DialogResult.Yes == MessageBox.Show("Ao clicar em SIM, o título será estornado para que um novo título seja lançado.\n\nVocê terá a opção de alterar as informações antes de realizar o lançamento do título.", "Atenção", MessageBoxButtons.YesNo, MessageBoxIcon.Question))
                    {
                        if (liberado)
                        {
                            // Loads the cost-center accounts of the movement so they are available
                            // in dtValores1 when the reversal starts.
                            dtValores1.Rows.Clear();
                            dtValores1.Merge(sql_.RetornaDataSet(
                                @"SELECT cm.auxiliar AS aux_centro_custo, cm.auxiliar_c AS aux_desp_rec, cc.descricao AS conta_centro_custo
                                FROM centro_custo_m cm, centro_custo cc
                                WHERE cm.empresa_id = cc.empresa_id
                                AND cm.auxiliar = cc.auxiliar
                                AND cm.nrocomum = " + dtValores.Rows[0]["nrocomum"].ToString() + @"
                                AND cm.empresa_id = " + Empresa.ToString() + @" 
                                    ").Tables[0], true);
                            // Takes the titular of the first dtValores row with a positive
                            // diversos_id. break stops at that first match, and dtTitular stays
                            // empty when no row has one.
                            for (int i = 0; i < dtValores.Rows.Count; i++)
                            {
                                if (Convert.ToInt32(dtValores.Rows[i]["diversos_id"]) > 0)
                                {
                                    dtTitular.Rows.Clear();
                                    dtTitular.Merge(sql_.RetornaDataSet("SELECT cgc_cic, nome FROM diversos WHERE record_id = " + dtValores.Rows[i]["diversos_id"].ToString() + " ").Tables[0], true);
                                    break;
                                }
                            }

                            // Drives Fi_04_00 without showing it. It opens the titles view,
                            // selects receipts or payments from posicao, switches to the
                            // title-number filter, searches for this one title, selects every
                            // result and calls Estornar. The steps must run in this order because
                            // each one depends on the state the previous one leaves.
                            fm.btn_titulos_Click_1(new object(), new EventArgs());

                            if ((bool)dtValores.Rows[0]["posicao"])
                            {
                                fm.rb_recebimento.Checked = true;
                                fm.rb_filtros.Checked = true;
                                fm.rb_periodo_Click(fm.rb_filtros, new EventArgs());
                                fm.rbNumeroTitulo.Checked = true;
                                fm.rb_complemento_Click(fm.rbNumeroTitulo, new EventArgs());
                                fm.txt_numero_titulo.textbox_help.SelectAll();
                                fm.txt_numero_titulo.textbox_help.Text = pega_numero_titulo;
                                fm.btn_pesquisar_Click(new object(), new EventArgs());
                                fm.ck_selecionar.Checked = true;
                                fm.ck_selecionar_Click(new object(), new EventArgs());
                                fm.Estornar();
                                // Only the receivable branch re-runs the date-range search here.
                                btnFiltrar_Click(new object(), new EventArgs());
                            }
                            else
                            {
                                fm.rb_pagamentos.Checked = true;
                                fm.rb_filtros.Checked = true;
                                fm.rb_periodo_Click(fm.rb_filtros, new EventArgs());
                                fm.rbNumeroTitulo.Checked = true;
                                fm.rb_complemento_Click(fm.rbNumeroTitulo, new EventArgs());
                                fm.txt_numero_titulo.textbox_help.SelectAll();
                                fm.txt_numero_titulo.textbox_help.Text = pega_numero_titulo;
                                fm.btn_pesquisar_Click(new object(), new EventArgs());
                                fm.ck_selecionar.Checked = true;
                                fm.ck_selecionar_Click(new object(), new EventArgs());
                                fm.Estornar();
                            }
                        }
                    }
                }
            }
        }

        private void btnOk_Click(object sender, EventArgs e)
        {
            // Writing to column 1, which is bound to titulos.vencimento, marks that row Modified.
            // That is how btnSalvar_Click_1 detects it.
            grid31.Rows[Linha].Cells[1].Value = dateVencimento.Value.Date;
            panelVencimento.Visible = false;
            grid31.Enabled = true;
        }

        /// <summary>
        /// Shared by all four radio buttons. The checked one turns Firebrick and the unchecked one
        /// RoyalBlue, so each group shows its active choice by color.
        /// </summary>
        private void radioReceber_CheckedChanged(object sender, EventArgs e)
        {
            ((RadioButton)sender).ForeColor = ((RadioButton)sender).Checked == true ? Color.Firebrick : Color.RoyalBlue;
        }

        /// <summary>
        /// Clears the titular, the grid and the date editor before the lookup. The selection is
        /// validated through the variant that keeps the box contents when no titular is found.
        /// </summary>
        private void btnPesquisaCliente_Click(object sender, EventArgs e)
        {
            txtCgcCic.Text = "";
            txtClienteNome.Text = "";
            dts4.titulos.Clear();
            panelVencimento.Visible = false;
            fi_23_00 = this;
            txtCgcCic.Focus();
            padrao.Ge_63_00 fm = new padrao.Ge_63_00("Fi_23_00");
            fm.ShowDialog();
            if (fm.drRetorno != null)
            {
                txtCgcCic.Text = fm.drRetorno["cgc_cic"].ToString();

                txtCgcCic_Validating(txtCgcCic, new CancelEventArgs());
            }
        }

        /// <summary>
        /// Clears only the visible fields and the grid. dts2.diversos still holds the last titular,
        /// which is what the search methods test.
        /// </summary>
        private void btnExcluirCliente_Click(object sender, EventArgs e)
        {
            txtCgcCic.Text = "";
            txtClienteNome.Text = "";
            dts4.titulos.Clear();
            panelVencimento.Visible = false;

        }

        /// <summary>
        /// Wired to the CNPJ/CPF box. It differs from txtCgcCic_Validating in that a miss also
        /// clears the box, the name, the grid and the date editor.
        /// </summary>
        public void txtCnpjCpf_Validating(object sender, CancelEventArgs e)
        {
            if (txtCgcCic.Text.Trim(new char[] { '_' }).Length > 0)
            {
                dts2.diversos.Clear();
                dts2.diversos.Merge(sql_.RetornaDataSet("SELECT * FROM diversos  WHERE cgc_cic = '" + txtCgcCic.Text.Replace("'", "''") + "'").Tables[0]);
                if (dts2.diversos.Rows.Count > 0)
                {
                    txtClienteNome.Text = dts2.diversos.Rows[0]["nome"].ToString();
                    btnFiltrar.Enabled = true;
                }
                else
                {
                    MessageBox.Show("CNPJ ou CPF do titular não encontrado!", "Informação", MessageBoxButtons.OK, MessageBoxIcon.Asterisk);
                    txtCgcCic.Text = "";
                    txtClienteNome.Text = "";
                    dts4.titulos.Clear();
                    panelVencimento.Visible = false;
                }
            }
        }

        public void txtCnpjCpf_KeyPress(object sender, KeyPressEventArgs e)
        {
            // Lets only digits, Enter (char 13) and Backspace (char 8) through, and marks every
            // other key as handled so it is dropped.
            if (!char.IsNumber(e.KeyChar) && e.KeyChar != (char)Keys.Enter && e.KeyChar != (char)Keys.Back)
            {
                e.Handled = true;
            }
        }

        public void btnPesquisar_Click(object sender, EventArgs e)
        {
            if (dts2.diversos.Rows.Count > 0)
            {
                string data = string.Empty;
                if (radioEmissao.Checked) data = "c.data";
                if (radioVencimento.Checked) data = "t.vencimento";
                string comp = "";

                // With lista_titulos set, the query filters by title numbers only. Otherwise the
                // final date is pushed to its last second: day D becomes D plus 1 day minus 1
                // second, that is D 23:59:59, so titles later on the final day still match.
                if (!string.IsNullOrEmpty(lista_titulos))
                {
                    comp = " AND t.titulo in(" + ListaNumerica(lista_titulos) + ")";
                }
                else
                {
                    comp = " AND " + data + @" BETWEEN '" + dataInicio.Value.Date.ToString() + "' AND '" +
                           dateFinal.Value.Date.AddDays(1).AddSeconds(-1).ToString() + "'";
                }
                bool posicao = radioPagar.Checked == false;

                dts4.titulos.Clear();

                DataTable dt4 = sql_.RetornaDataSet(
                    @" SELECT t.*,c.pedido,c.nome_conta,c.auxiliar_conta,c.diversos_id, c.lancamento,c.nrocomum 
                     FROM corrente c, titulos t, diversos d
                     WHERE c.numero = t.origem 
                     AND c.diversos_id = d.record_id 
                     AND c.empresa_id = t.empresa_id 
                     AND t.empresa_id = " + Empresa.ToString() + comp + @"
                     AND d.cgc_cic = '" + dts2.diversos.Rows[0]["cgc_cic"].ToString().Replace("'", "''") + @"' 
                     AND t.saldo >0 
                     AND t.posicao = " + posicao.ToString() + "" +
                    " AND t.situacao = true"
                ).Tables[0];
                if (dt4.Rows.Count > 0)
                {
                    btnSalvar.Enabled = true;
                    dts4.titulos.Clear();
                    dts4.titulos.Merge(dt4);
                    titulosBindingSource.EndEdit();
                }
                else
                {
                    btnSalvar.Enabled = false;
                }
            }
        }

        /// <summary>
        /// Rebuilds a comma list from integers only. For example " 12 , 007,," becomes "12,7":
        /// blanks are skipped, and each part is parsed as a long and printed back. A part that is
        /// not an integer throws FormatException from long.Parse.
        /// </summary>
        private static string ListaNumerica(string lista)
        {
            List<string> numeros = new List<string>();
            foreach (string item in lista.Split(','))
            {
                if (item.Trim().Length > 0)
                    numeros.Add(long.Parse(item.Trim(), NumberStyles.Integer, CultureInfo.InvariantCulture).ToString(CultureInfo.InvariantCulture));
            }
            return string.Join(",", numeros);
        }

        private void btnFechapnAlteraVencimento_Click(object sender, EventArgs e)
        {
            panelVencimento.Visible = false;
            grid31.Enabled = true;
        }

        /// <summary>
        /// Ending the grid edit and then the binding-source edit commits a cell still being edited
        /// into dts4, so HasChanges sees it.
        /// </summary>
        private void btnSalvar_Click_1(object sender, EventArgs e)
        {
            string titulos = string.Empty;
            string numeros_comuns = string.Empty;
            grid31.EndEdit();
            titulosBindingSource.EndEdit();
            List<string> atualiza_sispag = new List<string>();
            if (dts4.HasChanges())
            {
                // Collects the origem and titulo of every listed row, not only the changed ones.
                // For example, rows with origem 10 and 11 and titulo 501 and 502 give "10,11" and
                // "501,502".
                for (int i = 0; i < dts4.titulos.Rows.Count; i++)
                {

                    numeros_comuns = numeros_comuns.Trim().Length == 0 ? dts4.titulos.Rows[i]["origem"].ToString() : numeros_comuns + "," + dts4.titulos.Rows[i]["origem"].ToString();
                    titulos = titulos.Trim().Length == 0 ? dts4.titulos.Rows[i]["titulo"].ToString() : titulos + "," + dts4.titulos.Rows[i]["titulo"].ToString();
                }
                if (titulos.Trim().Length > 0)
                {
                    // dts1.caixa_movimento is cleared here, so when no movement matches, no
                    // caixa_movimento rows remain to be updated.
                    dts1.caixa_movimento.Clear();
                    DataTable caixa_movimento = sql_.RetornaDataSet("SELECT * FROM caixa_movimento " +
                                                            " WHERE empresa_id = " + Empresa.ToString() + " AND titulo in (" + titulos + ")").Tables[0];
                    DataTable corrente = sql_.RetornaDataSet("SELECT * FROM corrente " +
                                                            " WHERE empresa_id = " + Empresa.ToString() + " AND nrocomum in (" + numeros_comuns + ")").Tables[0];
                    long retorno = 0;
                    // Only when movements exist are dts1 filled and the per-row changes applied.
                    // The complement UPDATE on corrente runs at once, row by row, while the sispag
                    // due-date statements are only queued. The queued ones touch rows with remessa
                    // < 0.
                    if (caixa_movimento.Rows.Count > 0)
                    {
                        dts1.corrente.Clear();
                        dts1.corrente.Merge(corrente);
                        dts1.caixa_movimento.Clear();
                        dts1.caixa_movimento.Merge(caixa_movimento);
                        for (int i = 0; i < dts4.titulos.Rows.Count; i++)
                        {
                            if (dts4.titulos.Rows[i].RowState == DataRowState.Modified)
                            {
                                // The first caixa_movimento row with the same titulo gets the
                                // edited due date. Its changed state is later turned into
                                // statements by UpdateCaixaMovimento.
                                DataRow[] row = dts1.caixa_movimento.Select("titulo = " + dts4.titulos.Rows[i]["titulo"].ToString());
                                if (row.Length > 0) row[0]["vencimento"] = dts4.titulos.Rows[i]["vencimento"];

                                retorno = sql_.RetornaUpdate("UPDATE corrente set complemento ='" + dts4.titulos.Rows[i]["complemento"].ToString().Replace("'", "''")
                                    + "' WHERE empresa_id =" + Empresa.ToString() + " AND nrocomum = " + dts4.titulos.Rows[i]["origem"].ToString());

                                atualiza_sispag.Add("UPDATE sispag SET vencimento = '" + dts4.titulos.Rows[i]["vencimento"].ToString()
                                    + "' WHERE empresa_id = " + Empresa.ToString() + " AND titulo = " +
                                    dts4.titulos.Rows[i]["titulo"].ToString() + " AND remessa < 0");
                            }
                        }
                        caixa_movimentoBindingSource.EndEdit();
                    }
                    try
                    {
                        // The queued sispag statements and the statements generated for titulos,
                        // caixa_movimento and corrente go to RetornaUpdate as one list. A result
                        // above 0 counts as success and refreshes the grid.
                        atualiza_sispag.AddRange(sqlPadrao_.UpdateTitulos(dts4.titulos));
                        atualiza_sispag.AddRange(sqlPadrao_.UpdateCaixaMovimento(dts1.caixa_movimento));
                        atualiza_sispag.AddRange(sqlPadrao_.UpdateCorrente(dts1.corrente));

                        long valor = sql_.RetornaUpdate(atualiza_sispag);
                        if (valor > 0)
                        {
                            panelVencimento.Visible = false;
                            MessageBox.Show("Modificação realizada com sucesso!", "Informação", MessageBoxButtons.OK, MessageBoxIcon.Asterisk);
                            btnFiltrar_Click(sender, e);
                        }
                        else
                        {
                            MessageBox.Show("Erro ao modificar dados!", "Atenção", MessageBoxButtons.OK, MessageBoxIcon.Exclamation);
                        }
                    }
                    catch (Exception ex)
                    {
                        // Logs the form name, message, method and stack trace through relata_erros
                        // before showing the error.
                        sqlPadrao_.relata_erros(this.Name, ex.Message, "btnSalvar_Click()", ex.StackTrace);
                        MessageBox.Show(ex.Message, "Atenção", MessageBoxButtons.OK, MessageBoxIcon.Exclamation);
                    }
                }
            }
            else
            {
                if (dts4.titulos.Rows.Count > 0)
                {
                    MessageBox.Show("Não houve modificação em nenhum do(s) título(s) encontrado(s)!", "Informação", MessageBoxButtons.OK, MessageBoxIcon.Asterisk);
                    return;
                }
                MessageBox.Show("A pesquisa não retornou título(s) a ser(em) modificado(s)!", "Informação", MessageBoxButtons.OK, MessageBoxIcon.Asterisk);
            }
        }



        /// <summary>
        /// Both Tags are read before the try block, so both lookup buttons must have been used
        /// first. Otherwise ToString on a null Tag throws.
        /// </summary>
        private void btnModificarTitulos_Click(object sender, EventArgs e)
        {
            int id_cliente_original = Convert.ToInt32(txtCNPJOriginal.Tag.ToString());
            int id_cliente_novo = Convert.ToInt32(txtCNPJClienteNovo.Tag.ToString());

            // Builds seven UPDATE statements that move every row of the current company from the
            // original titular id to the new one. caixa_movimento, corrente and sispag also
            // receive the new name, and caixa_movimento also receives the new CNPJ.
            List<string> modifica = new List<string>();
            modifica.Add(
                "UPDATE atividade_economica " +
                " SET cliente_id =  " + id_cliente_novo + " " +
                " WHERE empresa_id = " + Empresa.ToString() + @"
                and cliente_id = " + id_cliente_original);
            modifica.Add(
                "UPDATE pedido " +
                " SET cliente_id =  " + id_cliente_novo + " " +
                " WHERE empresa_id = " + Empresa.ToString() + @"
                and cliente_id = " + id_cliente_original);
            modifica.Add(
                "UPDATE nota " +
                " SET cliente_id =  " + id_cliente_novo + " " +
                " WHERE empresa_id = " + Empresa.ToString() + @"
                and cliente_id = " + id_cliente_original);
            modifica.Add(
                "UPDATE nota_item " +
                " SET cliente_id =  " + id_cliente_novo + " " +
                " WHERE empresa_id = " + Empresa.ToString() + @"
                and cliente_id = " + id_cliente_original);
            modifica.Add(
                "UPDATE caixa_movimento " +
                " SET diversos_id =  " + id_cliente_novo + ", " +
                " nome_conta = '" + txtRazaoNova.Text.Replace("'", "''") + "', " +
                " cnpj_cic = '" + txtCNPJClienteNovo.Text.Replace("'", "''") + "' " +
                " WHERE empresa_id = " + Empresa.ToString() + @"
                and diversos_id = " + id_cliente_original);
            modifica.Add("UPDATE corrente " +
                " SET diversos_id = " + id_cliente_novo + ", " +
                " nome_conta = '" + txtRazaoNova.Text.Replace("'", "''") + "' " +
                " WHERE empresa_id = " + Empresa.ToString() + @"
                and diversos_id = " + id_cliente_original);
            modifica.Add(
                "UPDATE sispag " +
                " SET cliente_id = " + id_cliente_novo + ", " +
                " nome = '" + txtRazaoNova.Text.Replace("'", "''") + "' " +
                " WHERE empresa_id = " + Empresa.ToString() + @"
                and cliente_id = " + id_cliente_original);


            try
            {
                // The whole list goes to RetornaUpdate together. A positive result is shown as the
                // count of changed rows, and a zero result shows nothing.
                long retorno = sql_.RetornaUpdate(modifica);
                if (retorno > 0)
                {
                    MessageBox.Show(retorno.ToString() + " alterados com sucesso!", "Atenção!", MessageBoxButtons.OK, MessageBoxIcon.Asterisk);
                    
                }
            }
            catch (Exception ex)
            {
                MessageBox.Show(ex.Message, "Atenção!", MessageBoxButtons.OK, MessageBoxIcon.Hand);
            }



        }

        private void btnModificarCliente_Click(object sender, EventArgs e)
        {
            // Slides the panel from x = 735, outside the 686-wide client area, to 0 and shows it.
            // pnSenha stays on top until the password is accepted.
            pnModCliente.Left = 0;
            pnModCliente.Visible = true;
            txtSenha.Focus();
            
        }

        private void btnFecharPainelCliente_Click(object sender, EventArgs e)
        {
            // Showing pnSenha again makes the next opening of the panel ask for the password
            // again.
            pnModCliente.Visible = false;
            pnSenha.Visible = true;
        }

        /// <summary>
        /// Fills the original titular. The record_id is stored in the CNPJ box's Tag for
        /// btnModificarTitulos_Click.
        /// </summary>
        private void botaoGrad22_Click(object sender, EventArgs e)
        {
            padrao.Ge_63_00 fm = new padrao.Ge_63_00("Fi_23_00");
            fm.ShowDialog();
            if (fm.drRetorno != null)
            {
                txtCNPJOriginal.Text = fm.drRetorno["cgc_cic"].ToString();
                txtCNPJOriginal.Tag = fm.drRetorno["record_id"].ToString();
                txtNomeOriginal.Text = fm.drRetorno["nome"].ToString();
            }
        }

        /// <summary>
        /// Fills the replacement titular in the same way. Its name and CNPJ are also copied into
        /// the movement, current-account and sispag rows.
        /// </summary>
        private void botaoGrad21_Click(object sender, EventArgs e)
        {
            padrao.Ge_63_00 fm = new padrao.Ge_63_00("Fi_23_00");
            fm.ShowDialog();
            if (fm.drRetorno != null)
            {
                txtCNPJClienteNovo.Text = fm.drRetorno["cgc_cic"].ToString();
                txtCNPJClienteNovo.Tag = fm.drRetorno["record_id"].ToString();
                txtRazaoNova.Text = fm.drRetorno["nome"].ToString();
            }
        }

        private void btnAcessar_Click(object sender, EventArgs e)
        {
            // Compares the trimmed entry with a fixed string. A match hides the cover and clears
            // the box. A mismatch leaves the cover in place.
            if (txtSenha.Text.Trim() == "<SENHA_SUPORTE>")
            {
                pnSenha.Visible = false;
                txtSenha.Clear();
            }
            else
            {
                MessageBox.Show("Digite a senha corretamente!", "Atenção!", MessageBoxButtons.OK, MessageBoxIcon.Asterisk);
                
            }

        }
        public void Acerto_com_centro_custo()
        {
        }

        /// <summary>
        /// Disposes the designer container only when called from Dispose(), then lets the base form
        /// release itself.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        /// <summary>
        /// Builds the layout. Of note: the Pesquisar button and btnCliente are wired to
        /// btnPesquisar_Click and btnPesquisaCliente_Click. The value column is bound to valor and
        /// formatted N2. The CNPJ/CPF box uses the txtCnpjCpf handlers. pnModCliente starts at x =
        /// 735 and is added last, so after the SetChildIndex calls it sits above the other
        /// controls.
        /// </summary>
        private void InitializeComponent()
        {
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(Fi_23_00));
            DataGridViewCellStyle dataGridViewCellStyle1 = new DataGridViewCellStyle();
            DataGridViewCellStyle dataGridViewCellStyle2 = new DataGridViewCellStyle();
            DataGridViewCellStyle dataGridViewCellStyle3 = new DataGridViewCellStyle();
            DataGridViewCellStyle dataGridViewCellStyle4 = new DataGridViewCellStyle();
            DataGridViewCellStyle dataGridViewCellStyle5 = new DataGridViewCellStyle();
            this.radioPagar = new RadioButton();
            this.radioReceber = new RadioButton();
            this.toolTip1 = new ToolTip();
            this.ds = new DataSet();
            this.dsMovimento = new DataTable();
            this.dataColumn1 = new DataColumn();
            this.dataColumn2 = new DataColumn();
            this.dataColumn3 = new DataColumn();
            this.dataColumn4 = new DataColumn();
            this.dataColumn5 = new DataColumn();
            this.dataColumn6 = new DataColumn();
            this.dataColumn7 = new DataColumn();
            this.dataColumn8 = new DataColumn();
            this.dataColumn9 = new DataColumn();
            this.dsDespesas = new DataTable();
            this.dataColumn11 = new DataColumn();
            this.dataColumn12 = new DataColumn();
            this.dataColumn15 = new DataColumn();
            this.dsCentro_custo = new DataTable();
            this.dataColumn10 = new DataColumn();
            this.dataColumn13 = new DataColumn();
            this.dataColumn14 = new DataColumn();
            this.dataColumn16 = new DataColumn();
            this.dsMovimentoDespesas = new DataTable();
            this.grid31 = new Meus_Controles.Grid3();
            this.complementoGrid1 = new DataGridViewTextBoxColumn();
            this.vencimento = new DataGridViewButtonColumn();
            this.saldoDataGridViewTextBoxColumn = new DataGridViewButtonColumn();
            this.nrocomum = new DataGridViewTextBoxColumn();
            this.tituloGrid1 = new DataGridViewTextBoxColumn();
            this.record_id = new DataGridViewTextBoxColumn();
            this.titulosBindingSource = new BindingSource();
            this.dts4 = new dataset.dts4();
            this.radioEmissao = new RadioButton();
            this.radioVencimento = new RadioButton();
            this.panelVencimento = new Panel();
            this.pnAlteraVencimento = new Panel();
            this.btnOk = new BotaoGrad2();
            this.panel6 = new Panel();
            this.btnFechapnAlteraVencimento = new Label();
            this.label5 = new Label();
            this.dateVencimento = new DateTimePicker();
            this.painelGradiente1 = new PainelGradiente();
            this.panel8 = new Panel();
            this.panel9 = new Panel();
            this.label7 = new Label();
            this.panel10 = new Panel();
            this.label8 = new Label();
            this.dataInicio = new DateTimePicker();
            this.panel11 = new Panel();
            this.panel12 = new Panel();
            this.label9 = new Label();
            this.dateFinal = new DateTimePicker();
            this.label10 = new Label();
            this.groupBoxCustom3 = new GroupBoxCustom();
            this.groupBoxCustom2 = new GroupBoxCustom();
            this.pnCliente = new Panel();
            this.txtCgcCic = new TextBox();
            this.btnExcluirCliente = new BotaoGrad2();
            this.txtClienteNome = new TextBox_global();
            this.label1 = new Label();
            this.label2 = new Label();
            this.btnCliente = new BotaoGrad2();
            this.label11 = new Label();
            this.btnFiltrar = new BotaoGrad2();
            this.toolStrip1 = new ToolStrip();
            this.btnSalvar = new ToolStripButton();
            this.panel1 = new Panel();
            this.txtCNPJOriginal = new TextBox();
            this.txtNomeOriginal = new TextBox_global();
            this.label3 = new Label();
            this.label4 = new Label();
            this.botaoGrad22 = new BotaoGrad2();
            this.label6 = new Label();
            this.panel2 = new Panel();
            this.txtCNPJClienteNovo = new TextBox();
            this.txtRazaoNova = new TextBox_global();
            this.label12 = new Label();
            this.label13 = new Label();
            this.botaoGrad21 = new BotaoGrad2();
            this.label14 = new Label();
            this.pnModCliente = new Panel();
            this.pnSenha = new Panel();
            this.txtSenha = new TextBox();
            this.btnAcessar = new BotaoGrad2();
            this.label15 = new Label();
            this.btnFecharPainelCliente = new BotaoGrad2();
            this.btnModificarTitulos = new BotaoGrad2();
            this.btnModificarCliente = new BotaoGrad2();
            this.dts2 = new dataset.dts2();
            this.diversosBindingSource = new BindingSource();
            this.dts1 = new dataset.dts1();
            this.caixa_movimentoBindingSource = new BindingSource();
            this.correnteBindingSource = new BindingSource();
            this.painelGradiente_Controles.SuspendLayout();
            ((ISupportInitialize)(this.pictureBox_helpControles)).BeginInit();
            ((ISupportInitialize)(this.ds)).BeginInit();
            ((ISupportInitialize)(this.dsMovimento)).BeginInit();
            ((ISupportInitialize)(this.dsDespesas)).BeginInit();
            ((ISupportInitialize)(this.dsCentro_custo)).BeginInit();
            ((ISupportInitialize)(this.dsMovimentoDespesas)).BeginInit();
            ((ISupportInitialize)(this.grid31)).BeginInit();
            ((ISupportInitialize)(this.titulosBindingSource)).BeginInit();
            ((ISupportInitialize)(this.dts4)).BeginInit();
            this.panelVencimento.SuspendLayout();
            this.pnAlteraVencimento.SuspendLayout();
            this.panel6.SuspendLayout();
            this.painelGradiente1.SuspendLayout();
            this.panel8.SuspendLayout();
            this.panel9.SuspendLayout();
            this.panel10.SuspendLayout();
            this.panel11.SuspendLayout();
            this.panel12.SuspendLayout();
            this.groupBoxCustom3.SuspendLayout();
            this.groupBoxCustom2.SuspendLayout();
            this.pnCliente.SuspendLayout();
            this.toolStrip1.SuspendLayout();
            this.panel1.SuspendLayout();
            this.panel2.SuspendLayout();
            this.pnModCliente.SuspendLayout();
            this.pnSenha.SuspendLayout();
            ((ISupportInitialize)(this.dts2)).BeginInit();
            ((ISupportInitialize)(this.diversosBindingSource)).BeginInit();
            ((ISupportInitialize)(this.dts1)).BeginInit();
            ((ISupportInitialize)(this.caixa_movimentoBindingSource)).BeginInit();
            ((ISupportInitialize)(this.correnteBindingSource)).BeginInit();
            this.SuspendLayout();
            // 
            // painelGradiente_Controles
            // 
            this.painelGradiente_Controles.BackgroundImage = ((Image)(resources.GetObject("painelGradiente_Controles.BackgroundImage")));
            this.painelGradiente_Controles.Controls.Add(this.btnModificarCliente);
            this.painelGradiente_Controles.CorFim = Color.DodgerBlue;
            this.painelGradiente_Controles.Dock = DockStyle.Top;
            this.painelGradiente_Controles.Location = new Point(0, 0);
            this.painelGradiente_Controles.Size = new Size(686, 38);
            this.painelGradiente_Controles.Controls.SetChildIndex(this.label_Controles, 0);
            this.painelGradiente_Controles.Controls.SetChildIndex(this.checkBox_controles, 0);
            this.painelGradiente_Controles.Controls.SetChildIndex(this.pictureBox_helpControles, 0);
            this.painelGradiente_Controles.Controls.SetChildIndex(this.btnModificarCliente, 0);
            // 
            // pictureBox_helpControles
            // 
            this.pictureBox_helpControles.Location = new Point(680, 1);
            this.pictureBox_helpControles.Visible = false;
            // 
            // label_Controles
            // 
            this.label_Controles.Size = new Size(161, 18);
            this.label_Controles.Text = "MODIFICA MOVIMENTO";
            // 
            // checkBox_controles
            // 
            this.checkBox_controles.Location = new Point(610, 9);
            this.checkBox_controles.Visible = false;
            // 
            // radioPagar
            // 
            this.radioPagar.AutoSize = true;
            this.radioPagar.Font = new Font("Verdana", 8.25F, FontStyle.Bold, GraphicsUnit.Point, ((byte)(0)));
            this.radioPagar.ForeColor = Color.RoyalBlue;
            this.radioPagar.Location = new Point(23, 54);
            this.radioPagar.Name = "radioPagar";
            this.radioPagar.Size = new Size(76, 17);
            this.radioPagar.TabIndex = 3;
            this.radioPagar.TabStop = true;
            this.radioPagar.Text = "À Pagar";
            this.radioPagar.UseVisualStyleBackColor = true;
            this.radioPagar.CheckedChanged += new EventHandler(this.radioReceber_CheckedChanged);
            // 
            // radioReceber
            // 
            this.radioReceber.AutoSize = true;
            this.radioReceber.Checked = true;
            this.radioReceber.Font = new Font("Verdana", 8.25F, FontStyle.Bold, GraphicsUnit.Point, ((byte)(0)));
            this.radioReceber.ForeColor = Color.Firebrick;
            this.radioReceber.Location = new Point(23, 30);
            this.radioReceber.Name = "radioReceber";
            this.radioReceber.Size = new Size(91, 17);
            this.radioReceber.TabIndex = 2;
            this.radioReceber.TabStop = true;
            this.radioReceber.Text = "À Receber";
            this.radioReceber.UseVisualStyleBackColor = true;
            this.radioReceber.CheckedChanged += new EventHandler(this.radioReceber_CheckedChanged);
            // 
            // toolTip1
            // 
            this.toolTip1.IsBalloon = true;
            // 
            // ds
            // 
            this.ds.DataSetName = "NewDataSet";
            this.ds.Tables.AddRange(new DataTable[] {
            this.dsMovimento,
            this.dsDespesas,
            this.dsCentro_custo,
            this.dsMovimentoDespesas});
            // 
            // dsMovimento
            // 
            this.dsMovimento.Columns.AddRange(new DataColumn[] {
            this.dataColumn1,
            this.dataColumn2,
            this.dataColumn3,
            this.dataColumn4,
            this.dataColumn5,
            this.dataColumn6,
            this.dataColumn7,
            this.dataColumn8,
            this.dataColumn9});
            this.dsMovimento.TableName = "dsMovimento";
            // 
            // dataColumn1
            // 
            this.dataColumn1.ColumnName = "pedido";
            this.dataColumn1.DataType = typeof(int);
            // 
            // dataColumn2
            // 
            this.dataColumn2.ColumnName = "nota";
            this.dataColumn2.DataType = typeof(int);
            // 
            // dataColumn3
            // 
            this.dataColumn3.ColumnName = "vencimento";
            this.dataColumn3.DataType = typeof(DateTime);
            // 
            // dataColumn4
            // 
            this.dataColumn4.ColumnName = "titulo";
            this.dataColumn4.DataType = typeof(long);
            // 
            // dataColumn5
            // 
            this.dataColumn5.ColumnName = "valor";
            this.dataColumn5.DataType = typeof(double);
            // 
            // dataColumn6
            // 
            this.dataColumn6.ColumnName = "complemento";
            // 
            // dataColumn7
            // 
            this.dataColumn7.ColumnName = "saldo";
            this.dataColumn7.DataType = typeof(double);
            // 
            // dataColumn8
            // 
            this.dataColumn8.ColumnName = "valorb";
            this.dataColumn8.DataType = typeof(double);
            // 
            // dataColumn9
            // 
            this.dataColumn9.ColumnName = "salvar";
            // 
            // dsDespesas
            // 
            this.dsDespesas.Columns.AddRange(new DataColumn[] {
            this.dataColumn11,
            this.dataColumn12,
            this.dataColumn15});
            this.dsDespesas.TableName = "dsDespesas";
            // 
            // dataColumn11
            // 
            this.dataColumn11.ColumnName = "valor";
            this.dataColumn11.DataType = typeof(double);
            // 
            // dataColumn12
            // 
            this.dataColumn12.ColumnName = "despesa";
            // 
            // dataColumn15
            // 
            this.dataColumn15.ColumnName = "auxiliar_conta";
            this.dataColumn15.DataType = typeof(int);
            // 
            // dsCentro_custo
            // 
            this.dsCentro_custo.Columns.AddRange(new DataColumn[] {
            this.dataColumn10,
            this.dataColumn13,
            this.dataColumn14,
            this.dataColumn16});
            this.dsCentro_custo.TableName = "dsCentro_custo";
            // 
            // dataColumn10
            // 
            this.dataColumn10.ColumnName = "descricao";
            // 
            // dataColumn13
            // 
            this.dataColumn13.ColumnName = "valor";
            this.dataColumn13.DataType = typeof(double);
            // 
            // dataColumn14
            // 
            this.dataColumn14.ColumnName = "tipo";
            this.dataColumn14.DataType = typeof(short);
            // 
            // dataColumn16
            // 
            this.dataColumn16.ColumnName = "auxiliar_c";
            this.dataColumn16.DataType = typeof(int);
            // 
            // dsMovimentoDespesas
            // 
            this.dsMovimentoDespesas.TableName = "dsMovimentoDespesas";
            // 
            // grid31
            // 
            this.grid31.AllowUserToAddRows = false;
            this.grid31.AllowUserToDeleteRows = false;
            this.grid31.AlternateRowColor = Color.AliceBlue;
            dataGridViewCellStyle1.BackColor = Color.AliceBlue;
            this.grid31.AlternatingRowsDefaultCellStyle = dataGridViewCellStyle1;
            this.grid31.AutoGenerateColumns = false;
            this.grid31.BackgroundColor = Color.White;
            this.grid31.BorderStyle = BorderStyle.None;
            this.grid31.ColumnHeaderCor_Final = Color.Lavender;
            this.grid31.ColumnHeaderCor_Inicial = Color.DodgerBlue;
            this.grid31.ColumnHeaderForeColor = Color.White;
            dataGridViewCellStyle2.Alignment = DataGridViewContentAlignment.MiddleCenter;
            dataGridViewCellStyle2.BackColor = Color.DeepSkyBlue;
            dataGridViewCellStyle2.Font = new Font("Verdana", 8.25F, FontStyle.Bold, GraphicsUnit.Point, ((byte)(0)));
            dataGridViewCellStyle2.ForeColor = Color.White;
            dataGridViewCellStyle2.SelectionBackColor = SystemColors.Highlight;
            dataGridViewCellStyle2.SelectionForeColor = SystemColors.HighlightText;
            dataGridViewCellStyle2.WrapMode = DataGridViewTriState.True;
            this.grid31.ColumnHeadersDefaultCellStyle = dataGridViewCellStyle2;
            this.grid31.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.AutoSize;
            this.grid31.Columns.AddRange(new DataGridViewColumn[] {
            this.complementoGrid1,
            this.vencimento,
            this.saldoDataGridViewTextBoxColumn,
            this.nrocomum,
            this.tituloGrid1,
            this.record_id});
            this.grid31.colunas_decimais = null;
            this.grid31.colunas_numerico = null;
            this.grid31.DataSource = this.titulosBindingSource;
            dataGridViewCellStyle3.Alignment = DataGridViewContentAlignment.MiddleLeft;
            dataGridViewCellStyle3.BackColor = Color.White;
            dataGridViewCellStyle3.Font = new Font("Verdana", 8.25F, FontStyle.Regular, GraphicsUnit.Point, ((byte)(0)));
            dataGridViewCellStyle3.ForeColor = Color.Navy;
            dataGridViewCellStyle3.SelectionBackColor = Color.DeepSkyBlue;
            dataGridViewCellStyle3.SelectionForeColor = Color.White;
            dataGridViewCellStyle3.WrapMode = DataGridViewTriState.False;
            this.grid31.DefaultCellStyle = dataGridViewCellStyle3;
            this.grid31.EditMode = DataGridViewEditMode.EditOnEnter;
            this.grid31.EnableHeadersVisualStyles = false;
            this.grid31.GridColor = Color.DodgerBlue;
            this.grid31.Location = new Point(0, 343);
            this.grid31.Name = "grid31";
            this.grid31.RowHeaderCor_Final = Color.DodgerBlue;
            this.grid31.RowHeaderCor_Inicial = Color.Lavender;
            dataGridViewCellStyle4.Alignment = DataGridViewContentAlignment.MiddleLeft;
            dataGridViewCellStyle4.BackColor = Color.DeepSkyBlue;
            dataGridViewCellStyle4.Font = new Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, ((byte)(0)));
            dataGridViewCellStyle4.ForeColor = Color.White;
            dataGridViewCellStyle4.SelectionBackColor = Color.DeepSkyBlue;
            dataGridViewCellStyle4.SelectionForeColor = SystemColors.HighlightText;
            dataGridViewCellStyle4.WrapMode = DataGridViewTriState.True;
            this.grid31.RowHeadersDefaultCellStyle = dataGridViewCellStyle4;
            this.grid31.RowHeadersWidth = 23;
            this.grid31.SelectionMode = DataGridViewSelectionMode.FullRowSelect;
            this.grid31.ShowCellErrors = false;
            this.grid31.ShowRowErrors = false;
            this.grid31.Size = new Size(678, 113);
            this.grid31.TabIndex = 9;
            this.grid31.texto_maiusculo = true;
            this.grid31.CellContentClick += new DataGridViewCellEventHandler(this.grid31_CellContentClick);
            this.grid31.DataError += new DataGridViewDataErrorEventHandler(this.grid31_DataError);
            // 
            // complementoGrid1
            // 
            this.complementoGrid1.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill;
            this.complementoGrid1.DataPropertyName = "complemento";
            this.complementoGrid1.HeaderText = "Complemento";
            this.complementoGrid1.MaxInputLength = 50;
            this.complementoGrid1.Name = "complementoGrid1";
            this.complementoGrid1.ToolTipText = "Complemento do titulo.";
            // 
            // vencimento
            // 
            this.vencimento.DataPropertyName = "vencimento";
            this.vencimento.FlatStyle = FlatStyle.Flat;
            this.vencimento.HeaderText = "Vencimento";
            this.vencimento.Name = "vencimento";
            this.vencimento.Resizable = DataGridViewTriState.True;
            this.vencimento.SortMode = DataGridViewColumnSortMode.Automatic;
            this.vencimento.ToolTipText = "Clique aqui para alterar o vencimento do título";
            // 
            // saldoDataGridViewTextBoxColumn
            // 
            this.saldoDataGridViewTextBoxColumn.DataPropertyName = "valor";
            dataGridViewCellStyle5.Alignment = DataGridViewContentAlignment.MiddleRight;
            dataGridViewCellStyle5.Format = "N2";
            this.saldoDataGridViewTextBoxColumn.DefaultCellStyle = dataGridViewCellStyle5;
            this.saldoDataGridViewTextBoxColumn.FlatStyle = FlatStyle.Flat;
            this.saldoDataGridViewTextBoxColumn.HeaderText = "Valor";
            this.saldoDataGridViewTextBoxColumn.Name = "saldoDataGridViewTextBoxColumn";
            this.saldoDataGridViewTextBoxColumn.ReadOnly = true;
            this.saldoDataGridViewTextBoxColumn.Resizable = DataGridViewTriState.True;
            this.saldoDataGridViewTextBoxColumn.SortMode = DataGridViewColumnSortMode.Automatic;
            this.saldoDataGridViewTextBoxColumn.ToolTipText = "Clique aqui para estornar e lançar o título novamente";
            // 
            // nrocomum
            // 
            this.nrocomum.DataPropertyName = "nrocomum";
            this.nrocomum.HeaderText = "nrocomum";
            this.nrocomum.Name = "nrocomum";
            this.nrocomum.Visible = false;
            // 
            // tituloGrid1
            // 
            this.tituloGrid1.DataPropertyName = "titulo";
            this.tituloGrid1.HeaderText = "titulo";
            this.tituloGrid1.Name = "tituloGrid1";
            this.tituloGrid1.Visible = false;
            // 
            // record_id
            // 
            this.record_id.DataPropertyName = "record_id";
            this.record_id.HeaderText = "record_id";
            this.record_id.Name = "record_id";
            this.record_id.Visible = false;
            // 
            // titulosBindingSource
            // 
            this.titulosBindingSource.DataMember = "titulos";
            this.titulosBindingSource.DataSource = this.dts4;
            // 
            // dts4
            // 
            this.dts4.DataSetName = "dts4";
            this.dts4.SchemaSerializationMode = SchemaSerializationMode.IncludeSchema;
            // 
            // radioEmissao
            // 
            this.radioEmissao.AutoSize = true;
            this.radioEmissao.Checked = true;
            this.radioEmissao.Font = new Font("Verdana", 8.25F, FontStyle.Bold, GraphicsUnit.Point, ((byte)(0)));
            this.radioEmissao.ForeColor = Color.Firebrick;
            this.radioEmissao.Location = new Point(23, 30);
            this.radioEmissao.Name = "radioEmissao";
            this.radioEmissao.Size = new Size(79, 17);
            this.radioEmissao.TabIndex = 4;
            this.radioEmissao.TabStop = true;
            this.radioEmissao.Text = "Emissão";
            this.radioEmissao.UseVisualStyleBackColor = true;
            this.radioEmissao.CheckedChanged += new EventHandler(this.radioReceber_CheckedChanged);
            // 
            // radioVencimento
            // 
            this.radioVencimento.AutoSize = true;
            this.radioVencimento.Font = new Font("Verdana", 8.25F, FontStyle.Bold, GraphicsUnit.Point, ((byte)(0)));
            this.radioVencimento.ForeColor = Color.RoyalBlue;
            this.radioVencimento.Location = new Point(23, 54);
            this.radioVencimento.Name = "radioVencimento";
            this.radioVencimento.Size = new Size(101, 17);
            this.radioVencimento.TabIndex = 5;
            this.radioVencimento.Text = "Vencimento";
            this.radioVencimento.UseVisualStyleBackColor = true;
            this.radioVencimento.CheckedChanged += new EventHandler(this.radioReceber_CheckedChanged);
            // 
            // panelVencimento
            // 
            this.panelVencimento.BackColor = Color.Transparent;
            this.panelVencimento.Controls.Add(this.pnAlteraVencimento);
            this.panelVencimento.Location = new Point(460, 373);
            this.panelVencimento.Name = "panelVencimento";
            this.panelVencimento.Size = new Size(141, 64);
            this.panelVencimento.TabIndex = 192;
            this.panelVencimento.Visible = false;
            // 
            // pnAlteraVencimento
            // 
            this.pnAlteraVencimento.BackColor = Color.Gainsboro;
            this.pnAlteraVencimento.BorderStyle = BorderStyle.FixedSingle;
            this.pnAlteraVencimento.Controls.Add(this.btnOk);
            this.pnAlteraVencimento.Controls.Add(this.panel6);
            this.pnAlteraVencimento.Controls.Add(this.dateVencimento);
            this.pnAlteraVencimento.Location = new Point(1, 2);
            this.pnAlteraVencimento.Name = "pnAlteraVencimento";
            this.pnAlteraVencimento.Size = new Size(138, 59);
            this.pnAlteraVencimento.TabIndex = 191;
            // 
            // btnOk
            // 
            this.btnOk.BackColor = Color.DodgerBlue;
            this.btnOk.BackgroundImage = ((Image)(resources.GetObject("btnOk.BackgroundImage")));
            this.btnOk.BackgroundImageLayout = ImageLayout.Stretch;
            this.btnOk.CorClique = Color.LightYellow;
            this.btnOk.CorFim = Color.DodgerBlue;
            this.btnOk.CorFocus = Color.DodgerBlue;
            this.btnOk.CorHover = Color.LightSkyBlue;
            this.btnOk.CorInicio = Color.DodgerBlue;
            this.btnOk.CorPadrao = Color.DodgerBlue;
            this.btnOk.Degrade = false;
            this.btnOk.FlatAppearance.BorderColor = Color.White;
            this.btnOk.FlatStyle = FlatStyle.Flat;
            this.btnOk.Font = new Font("Verdana", 8.25F);
            this.btnOk.ForeColor = Color.White;
            this.btnOk.Image = ((Image)(resources.GetObject("btnOk.Image")));
            this.btnOk.Location = new Point(96, 26);
            this.btnOk.Name = "btnOk";
            this.btnOk.Size = new Size(27, 23);
            this.btnOk.TabIndex = 4016;
            this.btnOk.TextAlign = ContentAlignment.MiddleRight;
            this.btnOk.UseVisualStyleBackColor = false;
            this.btnOk.Click += new EventHandler(this.btnOk_Click);
            // 
            // panel6
            // 
            this.panel6.BackColor = Color.DodgerBlue;
            this.panel6.BorderStyle = BorderStyle.FixedSingle;
            this.panel6.Controls.Add(this.btnFechapnAlteraVencimento);
            this.panel6.Controls.Add(this.label5);
            this.panel6.Font = new Font("Verdana", 8.25F, FontStyle.Regular, GraphicsUnit.Point, ((byte)(0)));
            this.panel6.ForeColor = Color.White;
            this.panel6.Location = new Point(-2, -3);
            this.panel6.Name = "panel6";
            this.panel6.Size = new Size(141, 18);
            this.panel6.TabIndex = 191;
            // 
            // btnFechapnAlteraVencimento
            // 
            this.btnFechapnAlteraVencimento.AutoSize = true;
            this.btnFechapnAlteraVencimento.Font = new Font("Verdana", 8.25F, FontStyle.Bold, GraphicsUnit.Point, ((byte)(0)));
            this.btnFechapnAlteraVencimento.ForeColor = Color.White;
            this.btnFechapnAlteraVencimento.Location = new Point(121, 2);
            this.btnFechapnAlteraVencimento.Name = "btnFechapnAlteraVencimento";
            this.btnFechapnAlteraVencimento.Size = new Size(15, 13);
            this.btnFechapnAlteraVencimento.TabIndex = 6;
            this.btnFechapnAlteraVencimento.Text = "X";
            this.btnFechapnAlteraVencimento.Click += new EventHandler(this.btnFechapnAlteraVencimento_Click);
            // 
            // label5
            // 
            this.label5.AutoSize = true;
            this.label5.Font = new Font("Verdana", 8.25F, FontStyle.Bold, GraphicsUnit.Point, ((byte)(0)));
            this.label5.ForeColor = Color.White;
            this.label5.Location = new Point(28, 1);
            this.label5.Name = "label5";
            this.label5.Size = new Size(83, 13);
            this.label5.TabIndex = 2;
            this.label5.Text = "Vencimento";
            // 
            // dateVencimento
            // 
            this.dateVencimento.Format = DateTimePickerFormat.Short;
            this.dateVencimento.Location = new Point(6, 27);
            this.dateVencimento.Name = "dateVencimento";
            this.dateVencimento.Size = new Size(81, 20);
            this.dateVencimento.TabIndex = 187;
            // 
            // painelGradiente1
            // 
            this.painelGradiente1.BackColor = Color.Gainsboro;
            this.painelGradiente1.BackgroundImage = ((Image)(resources.GetObject("painelGradiente1.BackgroundImage")));
            this.painelGradiente1.BackgroundImageLayout = ImageLayout.Stretch;
            this.painelGradiente1.Controls.Add(this.panel8);
            this.painelGradiente1.Controls.Add(this.panel11);
            this.painelGradiente1.Controls.Add(this.label10);
            this.painelGradiente1.CorFim = Color.Gainsboro;
            this.painelGradiente1.CorInicio = Color.Gainsboro;
            this.painelGradiente1.Location = new Point(360, 201);
            this.painelGradiente1.Name = "painelGradiente1";
            this.painelGradiente1.Size = new Size(283, 88);
            this.painelGradiente1.TabIndex = 202;
            // 
            // panel8
            // 
            this.panel8.BackColor = Color.White;
            this.panel8.Controls.Add(this.panel9);
            this.panel8.Controls.Add(this.panel10);
            this.panel8.Controls.Add(this.dataInicio);
            this.panel8.Location = new Point(24, 27);
            this.panel8.Name = "panel8";
            this.panel8.Size = new Size(109, 46);
            this.panel8.TabIndex = 4;
            // 
            // panel9
            // 
            this.panel9.BackColor = Color.DodgerBlue;
            this.panel9.Controls.Add(this.label7);
            this.panel9.Location = new Point(0, 0);
            this.panel9.Name = "panel9";
            this.panel9.Size = new Size(109, 15);
            this.panel9.TabIndex = 6;
            // 
            // label7
            // 
            this.label7.AutoSize = true;
            this.label7.BackColor = Color.Transparent;
            this.label7.ForeColor = Color.White;
            this.label7.Location = new Point(23, 0);
            this.label7.Name = "label7";
            this.label7.Size = new Size(60, 13);
            this.label7.TabIndex = 7;
            this.label7.Text = "Data Inicial";
            // 
            // panel10
            // 
            this.panel10.BackColor = Color.Navy;
            this.panel10.Controls.Add(this.label8);
            this.panel10.Location = new Point(0, 0);
            this.panel10.Name = "panel10";
            this.panel10.Size = new Size(109, 15);
            this.panel10.TabIndex = 6;
            // 
            // label8
            // 
            this.label8.AutoSize = true;
            this.label8.BackColor = Color.Transparent;
            this.label8.ForeColor = Color.White;
            this.label8.Location = new Point(23, 0);
            this.label8.Name = "label8";
            this.label8.Size = new Size(60, 13);
            this.label8.TabIndex = 7;
            this.label8.Text = "Data Inicial";
            // 
            // dataInicio
            // 
            this.dataInicio.Format = DateTimePickerFormat.Short;
            this.dataInicio.Location = new Point(2, 20);
            this.dataInicio.Name = "dataInicio";
            this.dataInicio.Size = new Size(105, 20);
            this.dataInicio.TabIndex = 3;
            // 
            // panel11
            // 
            this.panel11.BackColor = Color.White;
            this.panel11.Controls.Add(this.panel12);
            this.panel11.Controls.Add(this.dateFinal);
            this.panel11.Location = new Point(154, 27);
            this.panel11.Name = "panel11";
            this.panel11.Size = new Size(109, 46);
            this.panel11.TabIndex = 5;
            // 
            // panel12
            // 
            this.panel12.BackColor = Color.DodgerBlue;
            this.panel12.Controls.Add(this.label9);
            this.panel12.Location = new Point(0, 0);
            this.panel12.Name = "panel12";
            this.panel12.Size = new Size(109, 15);
            this.panel12.TabIndex = 8;
            // 
            // label9
            // 
            this.label9.AutoSize = true;
            this.label9.BackColor = Color.Transparent;
            this.label9.ForeColor = Color.White;
            this.label9.Location = new Point(22, 0);
            this.label9.Name = "label9";
            this.label9.Size = new Size(55, 13);
            this.label9.TabIndex = 7;
            this.label9.Text = "Data Final";
            // 
            // dateFinal
            // 
            this.dateFinal.Format = DateTimePickerFormat.Short;
            this.dateFinal.Location = new Point(2, 20);
            this.dateFinal.Name = "dateFinal";
            this.dateFinal.Size = new Size(105, 20);
            this.dateFinal.TabIndex = 6;
            // 
            // label10
            // 
            this.label10.BackColor = Color.DodgerBlue;
            this.label10.Dock = DockStyle.Top;
            this.label10.Font = new Font("Verdana", 8.25F, FontStyle.Bold, GraphicsUnit.Point, ((byte)(0)));
            this.label10.ForeColor = Color.White;
            this.label10.Location = new Point(0, 0);
            this.label10.Name = "label10";
            this.label10.Size = new Size(283, 16);
            this.label10.TabIndex = 7;
            this.label10.Text = "Período";
            this.label10.TextAlign = ContentAlignment.MiddleCenter;
            // 
            // groupBoxCustom3
            // 
            this.groupBoxCustom3.BackgroundColor = Color.White;
            this.groupBoxCustom3.BackgroundGradientColor = Color.White;
            this.groupBoxCustom3.BackgroundGradientMode = GroupBoxCustom.GroupBoxGradientMode.None;
            this.groupBoxCustom3.BorderColor = Color.DodgerBlue;
            this.groupBoxCustom3.BorderThickness = 1F;
            this.groupBoxCustom3.Controls.Add(this.radioReceber);
            this.groupBoxCustom3.Controls.Add(this.groupBoxCustom2);
            this.groupBoxCustom3.Controls.Add(this.radioPagar);
            this.groupBoxCustom3.CustomGroupBoxColor = Color.White;
            this.groupBoxCustom3.ForeColor = Color.DodgerBlue;
            this.groupBoxCustom3.GroupImage = null;
            this.groupBoxCustom3.GroupTitle = "Condição:";
            this.groupBoxCustom3.Location = new Point(6, 201);
            this.groupBoxCustom3.Name = "groupBoxCustom3";
            this.groupBoxCustom3.Padding = new Padding(20);
            this.groupBoxCustom3.PaintGroupBox = false;
            this.groupBoxCustom3.RoundCorners = 10;
            this.groupBoxCustom3.ShadowColor = Color.DarkGray;
            this.groupBoxCustom3.ShadowControl = false;
            this.groupBoxCustom3.ShadowThickness = 3;
            this.groupBoxCustom3.Size = new Size(314, 77);
            this.groupBoxCustom3.TabIndex = 216;
            // 
            // groupBoxCustom2
            // 
            this.groupBoxCustom2.BackgroundColor = Color.White;
            this.groupBoxCustom2.BackgroundGradientColor = Color.White;
            this.groupBoxCustom2.BackgroundGradientMode = GroupBoxCustom.GroupBoxGradientMode.None;
            this.groupBoxCustom2.BorderColor = Color.DodgerBlue;
            this.groupBoxCustom2.BorderThickness = 1F;
            this.groupBoxCustom2.Controls.Add(this.radioEmissao);
            this.groupBoxCustom2.Controls.Add(this.radioVencimento);
            this.groupBoxCustom2.CustomGroupBoxColor = Color.White;
            this.groupBoxCustom2.ForeColor = Color.DodgerBlue;
            this.groupBoxCustom2.GroupImage = null;
            this.groupBoxCustom2.GroupTitle = "Por:";
            this.groupBoxCustom2.Location = new Point(166, 0);
            this.groupBoxCustom2.Name = "groupBoxCustom2";
            this.groupBoxCustom2.Padding = new Padding(20);
            this.groupBoxCustom2.PaintGroupBox = false;
            this.groupBoxCustom2.RoundCorners = 10;
            this.groupBoxCustom2.ShadowColor = Color.DarkGray;
            this.groupBoxCustom2.ShadowControl = false;
            this.groupBoxCustom2.ShadowThickness = 3;
            this.groupBoxCustom2.Size = new Size(148, 77);
            this.groupBoxCustom2.TabIndex = 215;
            // 
            // pnCliente
            // 
            this.pnCliente.BackColor = Color.Gainsboro;
            this.pnCliente.Controls.Add(this.txtCgcCic);
            this.pnCliente.Controls.Add(this.btnExcluirCliente);
            this.pnCliente.Controls.Add(this.txtClienteNome);
            this.pnCliente.Controls.Add(this.label1);
            this.pnCliente.Controls.Add(this.label2);
            this.pnCliente.Controls.Add(this.btnCliente);
            this.pnCliente.Controls.Add(this.label11);
            this.pnCliente.Location = new Point(0, 48);
            this.pnCliente.Name = "pnCliente";
            this.pnCliente.Size = new Size(678, 138);
            this.pnCliente.TabIndex = 4024;
            // 
            // txtCgcCic
            // 
            this.txtCgcCic.Font = new Font("Verdana", 8.25F, FontStyle.Bold, GraphicsUnit.Point, ((byte)(0)));
            this.txtCgcCic.ForeColor = Color.Firebrick;
            this.txtCgcCic.Location = new Point(12, 57);
            this.txtCgcCic.MaxLength = 14;
            this.txtCgcCic.Name = "txtCgcCic";
            this.txtCgcCic.Size = new Size(220, 21);
            this.txtCgcCic.TabIndex = 4020;
            this.txtCgcCic.KeyPress += new KeyPressEventHandler(this.txtCnpjCpf_KeyPress);
            this.txtCgcCic.Validating += new CancelEventHandler(this.txtCnpjCpf_Validating);
            // 
            // btnExcluirCliente
            // 
            this.btnExcluirCliente.BackColor = Color.DodgerBlue;
            this.btnExcluirCliente.BackgroundImage = ((Image)(resources.GetObject("btnExcluirCliente.BackgroundImage")));
            this.btnExcluirCliente.BackgroundImageLayout = ImageLayout.Stretch;
            this.btnExcluirCliente.CorClique = Color.LightYellow;
            this.btnExcluirCliente.CorFim = Color.DodgerBlue;
            this.btnExcluirCliente.CorFocus = Color.DodgerBlue;
            this.btnExcluirCliente.CorHover = Color.LightSkyBlue;
            this.btnExcluirCliente.CorInicio = Color.DodgerBlue;
            this.btnExcluirCliente.CorPadrao = Color.DodgerBlue;
            this.btnExcluirCliente.Degrade = false;
            this.btnExcluirCliente.FlatAppearance.BorderColor = Color.White;
            this.btnExcluirCliente.FlatStyle = FlatStyle.Flat;
            this.btnExcluirCliente.Font = new Font("Verdana", 8.25F);
            this.btnExcluirCliente.ForeColor = Color.White;
            this.btnExcluirCliente.Image = ((Image)(resources.GetObject("btnExcluirCliente.Image")));
            this.btnExcluirCliente.Location = new Point(6, 4);
            this.btnExcluirCliente.Name = "btnExcluirCliente";
            this.btnExcluirCliente.Size = new Size(27, 23);
            this.btnExcluirCliente.TabIndex = 4018;
            this.btnExcluirCliente.TextAlign = ContentAlignment.MiddleRight;
            this.btnExcluirCliente.UseVisualStyleBackColor = false;
            this.btnExcluirCliente.Click += new EventHandler(this.btnExcluirCliente_Click);
            // 
            // txtClienteNome
            // 
            this.txtClienteNome.BackColor = Color.White;
            this.txtClienteNome.Cor_padrao = SystemColors.Window;
            this.txtClienteNome.Font = new Font("Verdana", 8.25F, FontStyle.Bold, GraphicsUnit.Point, ((byte)(0)));
            this.txtClienteNome.ForeColor = Color.Firebrick;
            this.txtClienteNome.Location = new Point(12, 105);
            this.txtClienteNome.Name = "txtClienteNome";
            this.txtClienteNome.ReadOnly = true;
            this.txtClienteNome.Size = new Size(631, 21);
            this.txtClienteNome.TabIndex = 3;
            // 
            // label1
            // 
            this.label1.AutoSize = true;
            this.label1.BackColor = Color.Transparent;
            this.label1.Font = new Font("Verdana", 8.25F, FontStyle.Bold, GraphicsUnit.Point, ((byte)(0)));
            this.label1.ForeColor = Color.DodgerBlue;
            this.label1.Location = new Point(9, 89);
            this.label1.Name = "label1";
            this.label1.Size = new Size(134, 13);
            this.label1.TabIndex = 4017;
            this.label1.Text = "Razão Social/Nome";
            // 
            // label2
            // 
            this.label2.AutoSize = true;
            this.label2.BackColor = Color.Transparent;
            this.label2.Font = new Font("Verdana", 8.25F, FontStyle.Bold, GraphicsUnit.Point, ((byte)(0)));
            this.label2.ForeColor = Color.DodgerBlue;
            this.label2.Location = new Point(9, 41);
            this.label2.Name = "label2";
            this.label2.Size = new Size(70, 13);
            this.label2.TabIndex = 4016;
            this.label2.Text = "CNPJ/CPF";
            // 
            // btnCliente
            // 
            this.btnCliente.BackColor = Color.DodgerBlue;
            this.btnCliente.BackgroundImage = ((Image)(resources.GetObject("btnCliente.BackgroundImage")));
            this.btnCliente.BackgroundImageLayout = ImageLayout.Stretch;
            this.btnCliente.CorClique = Color.LightYellow;
            this.btnCliente.CorFim = Color.DodgerBlue;
            this.btnCliente.CorFocus = Color.DodgerBlue;
            this.btnCliente.CorHover = Color.LightSkyBlue;
            this.btnCliente.CorInicio = Color.DodgerBlue;
            this.btnCliente.CorPadrao = Color.DodgerBlue;
            this.btnCliente.Degrade = false;
            this.btnCliente.FlatAppearance.BorderColor = Color.White;
            this.btnCliente.FlatStyle = FlatStyle.Flat;
            this.btnCliente.Font = new Font("Verdana", 8.25F);
            this.btnCliente.ForeColor = Color.White;
            this.btnCliente.Image = ((Image)(resources.GetObject("btnCliente.Image")));
            this.btnCliente.Location = new Point(35, 4);
            this.btnCliente.Name = "btnCliente";
            this.btnCliente.Size = new Size(27, 23);
            this.btnCliente.TabIndex = 4015;
            this.btnCliente.TextAlign = ContentAlignment.MiddleRight;
            this.btnCliente.UseVisualStyleBackColor = false;
            this.btnCliente.Click += new EventHandler(this.btnPesquisaCliente_Click);
            // 
            // label11
            // 
            this.label11.BackColor = Color.DodgerBlue;
            this.label11.Dock = DockStyle.Top;
            this.label11.Font = new Font("Verdana", 8.25F, FontStyle.Bold, GraphicsUnit.Point, ((byte)(0)));
            this.label11.ForeColor = Color.White;
            this.label11.Location = new Point(0, 0);
            this.label11.Name = "label11";
            this.label11.Size = new Size(678, 31);
            this.label11.TabIndex = 2;
            this.label11.Text = "                Dados do Titular";
            this.label11.TextAlign = ContentAlignment.MiddleLeft;
            // 
            // btnFiltrar
            // 
            this.btnFiltrar.BackgroundImage = ((Image)(resources.GetObject("btnFiltrar.BackgroundImage")));
            this.btnFiltrar.BackgroundImageLayout = ImageLayout.Stretch;
            this.btnFiltrar.CorClique = Color.LightYellow;
            this.btnFiltrar.CorFim = Color.DodgerBlue;
            this.btnFiltrar.CorFocus = Color.Bisque;
            this.btnFiltrar.CorHover = Color.LightCoral;
            this.btnFiltrar.CorInicio = Color.DodgerBlue;
            this.btnFiltrar.CorPadrao = Color.DodgerBlue;
            this.btnFiltrar.Degrade = true;
            this.btnFiltrar.Font = new Font("Verdana", 8.25F, FontStyle.Bold, GraphicsUnit.Point, ((byte)(0)));
            this.btnFiltrar.ForeColor = Color.White;
            this.btnFiltrar.Image = ((Image)(resources.GetObject("btnFiltrar.Image")));
            this.btnFiltrar.ImageAlign = ContentAlignment.MiddleLeft;
            this.btnFiltrar.Location = new Point(530, 295);
            this.btnFiltrar.Name = "btnFiltrar";
            this.btnFiltrar.Size = new Size(113, 34);
            this.btnFiltrar.TabIndex = 4033;
            this.btnFiltrar.Text = "Pesquisar";
            this.btnFiltrar.TextAlign = ContentAlignment.MiddleRight;
            this.btnFiltrar.UseVisualStyleBackColor = true;
            this.btnFiltrar.Click += new EventHandler(this.btnPesquisar_Click);
            // 
            // toolStrip1
            // 
            this.toolStrip1.BackColor = Color.DodgerBlue;
            this.toolStrip1.Dock = DockStyle.Bottom;
            this.toolStrip1.GripStyle = ToolStripGripStyle.Hidden;
            this.toolStrip1.Items.AddRange(new ToolStripItem[] {
            this.btnSalvar});
            this.toolStrip1.Location = new Point(0, 516);
            this.toolStrip1.Name = "toolStrip1";
            this.toolStrip1.Size = new Size(686, 25);
            this.toolStrip1.TabIndex = 4034;
            // 
            // btnSalvar
            // 
            this.btnSalvar.Font = new Font("Verdana", 8.25F, FontStyle.Bold, GraphicsUnit.Point, ((byte)(0)));
            this.btnSalvar.ForeColor = Color.White;
            this.btnSalvar.Image = ((Image)(resources.GetObject("btnSalvar.Image")));
            this.btnSalvar.ImageTransparentColor = Color.Magenta;
            this.btnSalvar.Name = "btnSalvar";
            this.btnSalvar.Size = new Size(87, 22);
            this.btnSalvar.Text = "Modificar";
            this.btnSalvar.Click += new EventHandler(this.btnSalvar_Click_1);
            // 
            // panel1
            // 
            this.panel1.BackColor = Color.Gainsboro;
            this.panel1.Controls.Add(this.txtCNPJOriginal);
            this.panel1.Controls.Add(this.txtNomeOriginal);
            this.panel1.Controls.Add(this.label3);
            this.panel1.Controls.Add(this.label4);
            this.panel1.Controls.Add(this.botaoGrad22);
            this.panel1.Controls.Add(this.label6);
            this.panel1.Location = new Point(3, 6);
            this.panel1.Name = "panel1";
            this.panel1.Size = new Size(556, 91);
            this.panel1.TabIndex = 4035;
            // 
            // txtCNPJOriginal
            // 
            this.txtCNPJOriginal.Font = new Font("Verdana", 8.25F, FontStyle.Bold, GraphicsUnit.Point, ((byte)(0)));
            this.txtCNPJOriginal.ForeColor = Color.Firebrick;
            this.txtCNPJOriginal.Location = new Point(12, 57);
            this.txtCNPJOriginal.MaxLength = 14;
            this.txtCNPJOriginal.Name = "txtCNPJOriginal";
            this.txtCNPJOriginal.Size = new Size(121, 21);
            this.txtCNPJOriginal.TabIndex = 4020;
            // 
            // txtNomeOriginal
            // 
            this.txtNomeOriginal.BackColor = Color.White;
            this.txtNomeOriginal.Cor_padrao = SystemColors.Window;
            this.txtNomeOriginal.Font = new Font("Verdana", 8.25F, FontStyle.Bold, GraphicsUnit.Point, ((byte)(0)));
            this.txtNomeOriginal.ForeColor = Color.Firebrick;
            this.txtNomeOriginal.Location = new Point(139, 57);
            this.txtNomeOriginal.Name = "txtNomeOriginal";
            this.txtNomeOriginal.Size = new Size(403, 21);
            this.txtNomeOriginal.TabIndex = 3;
            // 
            // label3
            // 
            this.label3.AutoSize = true;
            this.label3.BackColor = Color.Transparent;
            this.label3.Font = new Font("Verdana", 8.25F, FontStyle.Bold, GraphicsUnit.Point, ((byte)(0)));
            this.label3.ForeColor = Color.DodgerBlue;
            this.label3.Location = new Point(136, 41);
            this.label3.Name = "label3";
            this.label3.Size = new Size(134, 13);
            this.label3.TabIndex = 4017;
            this.label3.Text = "Razão Social/Nome";
            // 
            // label4
            // 
            this.label4.AutoSize = true;
            this.label4.BackColor = Color.Transparent;
            this.label4.Font = new Font("Verdana", 8.25F, FontStyle.Bold, GraphicsUnit.Point, ((byte)(0)));
            this.label4.ForeColor = Color.DodgerBlue;
            this.label4.Location = new Point(9, 41);
            this.label4.Name = "label4";
            this.label4.Size = new Size(70, 13);
            this.label4.TabIndex = 4016;
            this.label4.Text = "CNPJ/CPF";
            // 
            // botaoGrad22
            // 
            this.botaoGrad22.BackColor = Color.DodgerBlue;
            this.botaoGrad22.BackgroundImage = ((Image)(resources.GetObject("botaoGrad22.BackgroundImage")));
            this.botaoGrad22.BackgroundImageLayout = ImageLayout.Stretch;
            this.botaoGrad22.CorClique = Color.LightYellow;
            this.botaoGrad22.CorFim = Color.DodgerBlue;
            this.botaoGrad22.CorFocus = Color.DodgerBlue;
            this.botaoGrad22.CorHover = Color.LightSkyBlue;
            this.botaoGrad22.CorInicio = Color.DodgerBlue;
            this.botaoGrad22.CorPadrao = Color.DodgerBlue;
            this.botaoGrad22.Degrade = false;
            this.botaoGrad22.FlatAppearance.BorderColor = Color.White;
            this.botaoGrad22.FlatStyle = FlatStyle.Flat;
            this.botaoGrad22.Font = new Font("Verdana", 8.25F);
            this.botaoGrad22.ForeColor = Color.White;
            this.botaoGrad22.Image = ((Image)(resources.GetObject("botaoGrad22.Image")));
            this.botaoGrad22.Location = new Point(3, 4);
            this.botaoGrad22.Name = "botaoGrad22";
            this.botaoGrad22.Size = new Size(27, 23);
            this.botaoGrad22.TabIndex = 4015;
            this.botaoGrad22.TextAlign = ContentAlignment.MiddleRight;
            this.botaoGrad22.UseVisualStyleBackColor = false;
            this.botaoGrad22.Click += new EventHandler(this.botaoGrad22_Click);
            // 
            // label6
            // 
            this.label6.BackColor = Color.DodgerBlue;
            this.label6.Dock = DockStyle.Top;
            this.label6.Font = new Font("Verdana", 8.25F, FontStyle.Bold, GraphicsUnit.Point, ((byte)(0)));
            this.label6.ForeColor = Color.White;
            this.label6.Location = new Point(0, 0);
            this.label6.Name = "label6";
            this.label6.Size = new Size(556, 31);
            this.label6.TabIndex = 2;
            this.label6.Text = "          Cliente Atual";
            this.label6.TextAlign = ContentAlignment.MiddleLeft;
            // 
            // panel2
            // 
            this.panel2.BackColor = Color.Gainsboro;
            this.panel2.Controls.Add(this.txtCNPJClienteNovo);
            this.panel2.Controls.Add(this.txtRazaoNova);
            this.panel2.Controls.Add(this.label12);
            this.panel2.Controls.Add(this.label13);
            this.panel2.Controls.Add(this.botaoGrad21);
            this.panel2.Controls.Add(this.label14);
            this.panel2.Location = new Point(3, 101);
            this.panel2.Name = "panel2";
            this.panel2.Size = new Size(556, 91);
            this.panel2.TabIndex = 4036;
            // 
            // txtCNPJClienteNovo
            // 
            this.txtCNPJClienteNovo.Font = new Font("Verdana", 8.25F, FontStyle.Bold, GraphicsUnit.Point, ((byte)(0)));
            this.txtCNPJClienteNovo.ForeColor = Color.Firebrick;
            this.txtCNPJClienteNovo.Location = new Point(12, 57);
            this.txtCNPJClienteNovo.MaxLength = 14;
            this.txtCNPJClienteNovo.Name = "txtCNPJClienteNovo";
            this.txtCNPJClienteNovo.Size = new Size(121, 21);
            this.txtCNPJClienteNovo.TabIndex = 4020;
            // 
            // txtRazaoNova
            // 
            this.txtRazaoNova.BackColor = Color.White;
            this.txtRazaoNova.Cor_padrao = SystemColors.Window;
            this.txtRazaoNova.Font = new Font("Verdana", 8.25F, FontStyle.Bold, GraphicsUnit.Point, ((byte)(0)));
            this.txtRazaoNova.ForeColor = Color.Firebrick;
            this.txtRazaoNova.Location = new Point(139, 57);
            this.txtRazaoNova.Name = "txtRazaoNova";
            this.txtRazaoNova.Size = new Size(403, 21);
            this.txtRazaoNova.TabIndex = 3;
            // 
            // label12
            // 
            this.label12.AutoSize = true;
            this.label12.BackColor = Color.Transparent;
            this.label12.Font = new Font("Verdana", 8.25F, FontStyle.Bold, GraphicsUnit.Point, ((byte)(0)));
            this.label12.ForeColor = Color.DodgerBlue;
            this.label12.Location = new Point(136, 41);
            this.label12.Name = "label12";
            this.label12.Size = new Size(134, 13);
            this.label12.TabIndex = 4017;
            this.label12.Text = "Razão Social/Nome";
            // 
            // label13
            // 
            this.label13.AutoSize = true;
            this.label13.BackColor = Color.Transparent;
            this.label13.Font = new Font("Verdana", 8.25F, FontStyle.Bold, GraphicsUnit.Point, ((byte)(0)));
            this.label13.ForeColor = Color.DodgerBlue;
            this.label13.Location = new Point(9, 41);
            this.label13.Name = "label13";
            this.label13.Size = new Size(70, 13);
            this.label13.TabIndex = 4016;
            this.label13.Text = "CNPJ/CPF";
            // 
            // botaoGrad21
            // 
            this.botaoGrad21.BackColor = Color.DodgerBlue;
            this.botaoGrad21.BackgroundImage = ((Image)(resources.GetObject("botaoGrad21.BackgroundImage")));
            this.botaoGrad21.BackgroundImageLayout = ImageLayout.Stretch;
            this.botaoGrad21.CorClique = Color.LightYellow;
            this.botaoGrad21.CorFim = Color.DodgerBlue;
            this.botaoGrad21.CorFocus = Color.DodgerBlue;
            this.botaoGrad21.CorHover = Color.LightSkyBlue;
            this.botaoGrad21.CorInicio = Color.DodgerBlue;
            this.botaoGrad21.CorPadrao = Color.DodgerBlue;
            this.botaoGrad21.Degrade = false;
            this.botaoGrad21.FlatAppearance.BorderColor = Color.White;
            this.botaoGrad21.FlatStyle = FlatStyle.Flat;
            this.botaoGrad21.Font = new Font("Verdana", 8.25F);
            this.botaoGrad21.ForeColor = Color.White;
            this.botaoGrad21.Image = ((Image)(resources.GetObject("botaoGrad21.Image")));
            this.botaoGrad21.Location = new Point(3, 4);
            this.botaoGrad21.Name = "botaoGrad21";
            this.botaoGrad21.Size = new Size(27, 23);
            this.botaoGrad21.TabIndex = 4015;
            this.botaoGrad21.TextAlign = ContentAlignment.MiddleRight;
            this.botaoGrad21.UseVisualStyleBackColor = false;
            this.botaoGrad21.Click += new EventHandler(this.botaoGrad21_Click);
            // 
            // label14
            // 
            this.label14.BackColor = Color.DodgerBlue;
            this.label14.Dock = DockStyle.Top;
            this.label14.Font = new Font("Verdana", 8.25F, FontStyle.Bold, GraphicsUnit.Point, ((byte)(0)));
            this.label14.ForeColor = Color.White;
            this.label14.Location = new Point(0, 0);
            this.label14.Name = "label14";
            this.label14.Size = new Size(556, 31);
            this.label14.TabIndex = 2;
            this.label14.Text = "          Alterar para";
            this.label14.TextAlign = ContentAlignment.MiddleLeft;
            // 
            // pnModCliente
            // 
            this.pnModCliente.BackColor = Color.Gainsboro;
            this.pnModCliente.Controls.Add(this.pnSenha);
            this.pnModCliente.Controls.Add(this.btnFecharPainelCliente);
            this.pnModCliente.Controls.Add(this.btnModificarTitulos);
            this.pnModCliente.Controls.Add(this.panel1);
            this.pnModCliente.Controls.Add(this.panel2);
            this.pnModCliente.Location = new Point(735, 48);
            this.pnModCliente.Name = "pnModCliente";
            this.pnModCliente.Size = new Size(686, 408);
            this.pnModCliente.TabIndex = 4037;
            // 
            // pnSenha
            // 
            this.pnSenha.BackColor = Color.White;
            this.pnSenha.Controls.Add(this.txtSenha);
            this.pnSenha.Controls.Add(this.btnAcessar);
            this.pnSenha.Controls.Add(this.label15);
            this.pnSenha.Location = new Point(0, 3);
            this.pnSenha.Name = "pnSenha";
            this.pnSenha.Size = new Size(683, 405);
            this.pnSenha.TabIndex = 4039;
            // 
            // txtSenha
            // 
            this.txtSenha.BorderStyle = BorderStyle.FixedSingle;
            this.txtSenha.Location = new Point(226, 124);
            this.txtSenha.Name = "txtSenha";
            this.txtSenha.PasswordChar = '*';
            this.txtSenha.Size = new Size(207, 20);
            this.txtSenha.TabIndex = 0;
            // 
            // btnAcessar
            // 
            this.btnAcessar.BackColor = Color.DodgerBlue;
            this.btnAcessar.BackgroundImage = ((Image)(resources.GetObject("btnAcessar.BackgroundImage")));
            this.btnAcessar.BackgroundImageLayout = ImageLayout.Stretch;
            this.btnAcessar.CorClique = Color.LightYellow;
            this.btnAcessar.CorFim = Color.DodgerBlue;
            this.btnAcessar.CorFocus = Color.DodgerBlue;
            this.btnAcessar.CorHover = Color.LightSkyBlue;
            this.btnAcessar.CorInicio = Color.DodgerBlue;
            this.btnAcessar.CorPadrao = Color.DodgerBlue;
            this.btnAcessar.Degrade = false;
            this.btnAcessar.FlatAppearance.BorderColor = Color.White;
            this.btnAcessar.FlatStyle = FlatStyle.Flat;
            this.btnAcessar.Font = new Font("Verdana", 8.25F);
            this.btnAcessar.ForeColor = Color.White;
            this.btnAcessar.Image = ((Image)(resources.GetObject("btnAcessar.Image")));
            this.btnAcessar.ImageAlign = ContentAlignment.MiddleLeft;
            this.btnAcessar.Location = new Point(273, 153);
            this.btnAcessar.Name = "btnAcessar";
            this.btnAcessar.Size = new Size(99, 23);
            this.btnAcessar.TabIndex = 4018;
            this.btnAcessar.Text = "Acessar";
            this.btnAcessar.TextAlign = ContentAlignment.MiddleRight;
            this.btnAcessar.UseVisualStyleBackColor = false;
            this.btnAcessar.Click += new EventHandler(this.btnAcessar_Click);
            // 
            // label15
            // 
            this.label15.AutoSize = true;
            this.label15.BackColor = Color.Transparent;
            this.label15.Font = new Font("Verdana", 8.25F, FontStyle.Bold, GraphicsUnit.Point, ((byte)(0)));
            this.label15.ForeColor = Color.DodgerBlue;
            this.label15.Location = new Point(300, 105);
            this.label15.Name = "label15";
            this.label15.Size = new Size(47, 13);
            this.label15.TabIndex = 4017;
            this.label15.Text = "Senha";
            // 
            // btnFecharPainelCliente
            // 
            this.btnFecharPainelCliente.BackgroundImage = ((Image)(resources.GetObject("btnFecharPainelCliente.BackgroundImage")));
            this.btnFecharPainelCliente.BackgroundImageLayout = ImageLayout.Stretch;
            this.btnFecharPainelCliente.CorClique = Color.LightYellow;
            this.btnFecharPainelCliente.CorFim = Color.DodgerBlue;
            this.btnFecharPainelCliente.CorFocus = Color.Bisque;
            this.btnFecharPainelCliente.CorHover = Color.LightCoral;
            this.btnFecharPainelCliente.CorInicio = Color.DodgerBlue;
            this.btnFecharPainelCliente.CorPadrao = Color.DodgerBlue;
            this.btnFecharPainelCliente.Degrade = true;
            this.btnFecharPainelCliente.Font = new Font("Verdana", 8.25F, FontStyle.Bold, GraphicsUnit.Point, ((byte)(0)));
            this.btnFecharPainelCliente.ForeColor = Color.White;
            this.btnFecharPainelCliente.Image = ((Image)(resources.GetObject("btnFecharPainelCliente.Image")));
            this.btnFecharPainelCliente.ImageAlign = ContentAlignment.MiddleLeft;
            this.btnFecharPainelCliente.Location = new Point(339, 195);
            this.btnFecharPainelCliente.Name = "btnFecharPainelCliente";
            this.btnFecharPainelCliente.Size = new Size(96, 34);
            this.btnFecharPainelCliente.TabIndex = 4038;
            this.btnFecharPainelCliente.Text = "Fechar";
            this.btnFecharPainelCliente.TextAlign = ContentAlignment.MiddleRight;
            this.btnFecharPainelCliente.UseVisualStyleBackColor = true;
            this.btnFecharPainelCliente.Click += new EventHandler(this.btnFecharPainelCliente_Click);
            // 
            // btnModificarTitulos
            // 
            this.btnModificarTitulos.BackgroundImage = ((Image)(resources.GetObject("btnModificarTitulos.BackgroundImage")));
            this.btnModificarTitulos.BackgroundImageLayout = ImageLayout.Stretch;
            this.btnModificarTitulos.CorClique = Color.LightYellow;
            this.btnModificarTitulos.CorFim = Color.DodgerBlue;
            this.btnModificarTitulos.CorFocus = Color.Bisque;
            this.btnModificarTitulos.CorHover = Color.LightCoral;
            this.btnModificarTitulos.CorInicio = Color.DodgerBlue;
            this.btnModificarTitulos.CorPadrao = Color.DodgerBlue;
            this.btnModificarTitulos.Degrade = true;
            this.btnModificarTitulos.Font = new Font("Verdana", 8.25F, FontStyle.Bold, GraphicsUnit.Point, ((byte)(0)));
            this.btnModificarTitulos.ForeColor = Color.White;
            this.btnModificarTitulos.Image = ((Image)(resources.GetObject("btnModificarTitulos.Image")));
            this.btnModificarTitulos.ImageAlign = ContentAlignment.MiddleLeft;
            this.btnModificarTitulos.Location = new Point(233, 195);
            this.btnModificarTitulos.Name = "btnModificarTitulos";
            this.btnModificarTitulos.Size = new Size(100, 34);
            this.btnModificarTitulos.TabIndex = 4037;
            this.btnModificarTitulos.Text = "Modificar";
            this.btnModificarTitulos.TextAlign = ContentAlignment.MiddleRight;
            this.btnModificarTitulos.UseVisualStyleBackColor = true;
            this.btnModificarTitulos.Click += new EventHandler(this.btnModificarTitulos_Click);
            // 
            // btnModificarCliente
            // 
            this.btnModificarCliente.BackgroundImage = ((Image)(resources.GetObject("btnModificarCliente.BackgroundImage")));
            this.btnModificarCliente.BackgroundImageLayout = ImageLayout.Stretch;
            this.btnModificarCliente.CorClique = Color.LightYellow;
            this.btnModificarCliente.CorFim = Color.DodgerBlue;
            this.btnModificarCliente.CorFocus = Color.Bisque;
            this.btnModificarCliente.CorHover = Color.LightCoral;
            this.btnModificarCliente.CorInicio = Color.DodgerBlue;
            this.btnModificarCliente.CorPadrao = Color.DodgerBlue;
            this.btnModificarCliente.Degrade = true;
            this.btnModificarCliente.Font = new Font("Verdana", 8.25F, FontStyle.Bold, GraphicsUnit.Point, ((byte)(0)));
            this.btnModificarCliente.ForeColor = Color.White;
            this.btnModificarCliente.Image = ((Image)(resources.GetObject("btnModificarCliente.Image")));
            this.btnModificarCliente.ImageAlign = ContentAlignment.MiddleLeft;
            this.btnModificarCliente.Location = new Point(638, -1);
            this.btnModificarCliente.Name = "btnModificarCliente";
            this.btnModificarCliente.Size = new Size(39, 34);
            this.btnModificarCliente.TabIndex = 4038;
            this.btnModificarCliente.TextAlign = ContentAlignment.MiddleRight;
            this.btnModificarCliente.UseVisualStyleBackColor = true;
            this.btnModificarCliente.Click += new EventHandler(this.btnModificarCliente_Click);
            // 
            // dts2
            // 
            this.dts2.DataSetName = "dts2";
            this.dts2.SchemaSerializationMode = SchemaSerializationMode.IncludeSchema;
            // 
            // diversosBindingSource
            // 
            this.diversosBindingSource.DataMember = "diversos";
            this.diversosBindingSource.DataSource = this.dts2;
            // 
            // dts1
            // 
            this.dts1.DataSetName = "dts1";
            this.dts1.SchemaSerializationMode = SchemaSerializationMode.IncludeSchema;
            // 
            // caixa_movimentoBindingSource
            // 
            this.caixa_movimentoBindingSource.DataMember = "caixa_movimento";
            this.caixa_movimentoBindingSource.DataSource = this.dts1;
            // 
            // correnteBindingSource
            // 
            this.correnteBindingSource.DataMember = "corrente";
            this.correnteBindingSource.DataSource = this.dts1;
            // 
            // Fi_23_00
            // 
            this.AutoScaleDimensions = new SizeF(6F, 13F);
            this.AutoScaleMode = AutoScaleMode.Font;
            this.ClientSize = new Size(686, 541);
            this.Color2 = Color.White;
            this.Controls.Add(this.pnModCliente);
            this.Controls.Add(this.toolStrip1);
            this.Controls.Add(this.btnFiltrar);
            this.Controls.Add(this.pnCliente);
            this.Controls.Add(this.groupBoxCustom3);
            this.Controls.Add(this.painelGradiente1);
            this.Controls.Add(this.panelVencimento);
            this.Controls.Add(this.grid31);
            this.Icon = ((Icon)(resources.GetObject("$this.Icon")));
            this.MaximizeBox = false;
            this.Name = "Fi_23_00";
            this.Shown += new EventHandler(this.Fi_23_00_Shown);
            this.Controls.SetChildIndex(this.grid31, 0);
            this.Controls.SetChildIndex(this.panelVencimento, 0);
            this.Controls.SetChildIndex(this.painelGradiente1, 0);
            this.Controls.SetChildIndex(this.groupBoxCustom3, 0);
            this.Controls.SetChildIndex(this.pnCliente, 0);
            this.Controls.SetChildIndex(this.btnFiltrar, 0);
            this.Controls.SetChildIndex(this.painelGradiente_Controles, 0);
            this.Controls.SetChildIndex(this.toolStrip1, 0);
            this.Controls.SetChildIndex(this.pnModCliente, 0);
            this.painelGradiente_Controles.ResumeLayout(false);
            this.painelGradiente_Controles.PerformLayout();
            ((ISupportInitialize)(this.pictureBox_helpControles)).EndInit();
            ((ISupportInitialize)(this.ds)).EndInit();
            ((ISupportInitialize)(this.dsMovimento)).EndInit();
            ((ISupportInitialize)(this.dsDespesas)).EndInit();
            ((ISupportInitialize)(this.dsCentro_custo)).EndInit();
            ((ISupportInitialize)(this.dsMovimentoDespesas)).EndInit();
            ((ISupportInitialize)(this.grid31)).EndInit();
            ((ISupportInitialize)(this.titulosBindingSource)).EndInit();
            ((ISupportInitialize)(this.dts4)).EndInit();
            this.panelVencimento.ResumeLayout(false);
            this.pnAlteraVencimento.ResumeLayout(false);
            this.panel6.ResumeLayout(false);
            this.panel6.PerformLayout();
            this.painelGradiente1.ResumeLayout(false);
            this.panel8.ResumeLayout(false);
            this.panel9.ResumeLayout(false);
            this.panel9.PerformLayout();
            this.panel10.ResumeLayout(false);
            this.panel10.PerformLayout();
            this.panel11.ResumeLayout(false);
            this.panel12.ResumeLayout(false);
            this.panel12.PerformLayout();
            this.groupBoxCustom3.ResumeLayout(false);
            this.groupBoxCustom3.PerformLayout();
            this.groupBoxCustom2.ResumeLayout(false);
            this.groupBoxCustom2.PerformLayout();
            this.pnCliente.ResumeLayout(false);
            this.pnCliente.PerformLayout();
            this.toolStrip1.ResumeLayout(false);
            this.toolStrip1.PerformLayout();
            this.panel1.ResumeLayout(false);
            this.panel1.PerformLayout();
            this.panel2.ResumeLayout(false);
            this.panel2.PerformLayout();
            this.pnModCliente.ResumeLayout(false);
            this.pnSenha.ResumeLayout(false);
            this.pnSenha.PerformLayout();
            ((ISupportInitialize)(this.dts2)).EndInit();
            ((ISupportInitialize)(this.diversosBindingSource)).EndInit();
            ((ISupportInitialize)(this.dts1)).EndInit();
            ((ISupportInitialize)(this.caixa_movimentoBindingSource)).EndInit();
            ((ISupportInitialize)(this.correnteBindingSource)).EndInit();
            this.ResumeLayout(false);
            this.PerformLayout();
        }
    }
}
