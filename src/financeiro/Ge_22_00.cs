/*
 * Collects orders or notes into an in-memory list and copies their items into a newly created
 * order on another open form. A number typed in txtPedido (Enter or Inserir) goes through
 * btnInserir_Click, which queries by mode, refuses repeats, appends rows to dsPedido, pulls in
 * linked tipo 12 orders by re-entering itself, and updates the total through SomaPedidos.
 * btnAgrupar_Click then, up to txtRepetir times, builds a header with Pedido() and item lines on
 * the Ge_23_23 form, or hands purchase orders to AgrupaPedidoCompra. CarregaLoad, run from Shown,
 * sets Empresa before any query; dtCFOPs lists the CFOP codes whose items are skipped.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Data;
using System.Drawing;
using System.Windows.Forms;
using Mestre;
using Mestre.classes;
using System.Linq;

namespace financeiro
{
    public partial class Ge_22_00 : Meus_Controles.Form_pai2
    {
        /// <summary>
        /// Set per source item while the target grid is scanned: true once the item's quantity was
        /// merged into an existing line, which makes the caller skip creating a new line for it.
        /// </summary>
        bool itemExist = false;
        /// <summary>
        /// Static handle to the instance built by the parameterless constructor; the bool
        /// constructor leaves it pointing at whatever instance set it last. CarregaLoad separately
        /// sets Agrupamento for the shown instance.
        /// </summary>
        public static Ge_22_00 ge_22_00;
        /// <summary>
        /// Reset to true at each insert attempt and cleared by the duplicate scan; when false, none
        /// of the fetched rows are added.
        /// </summary>
        bool inserirPedido = true;
        /// <summary>
        /// Holds the value passed to the bool constructor; the parameterless constructor leaves it
        /// false.
        /// </summary>
        bool devolucao = false;
        /// <summary>
        /// Copied from the sales form before its btnNovoPedido_Click runs and written back
        /// afterwards; while true, every line added in the sales grouping gets tipo 12 and operacao
        /// true instead of the tipo taken from the source item.
        /// </summary>
        public bool tipo_devolucao = false;
        /// <summary>
        /// Order number read from the sales form after it creates a new order; written into that
        /// form's txtPo when tipo_devolucao is set.
        /// </summary>
        public String pega_numero_pedido = "";
        /// <summary>
        /// While false, every row fetched in btnInserir_Click triggers a search for tipo 12 orders
        /// whose pedido_original points to it, and those orders are inserted too.
        /// </summary>
        public bool pedido_devolucao = false;
        /// <summary>
        /// Sequence number of the header being created in the current Agrupar run: reset to 1 at
        /// the start and raised by Pedido() after each header, so with three repetitions it reads
        /// 1, 2 and 3 as the headers are written.
        /// </summary>
        int conta_pedidos = 1;

        /// <summary>
        /// Query helper shared by the load, grouping and purchase paths; btnInserir_Click creates
        /// its own local instances instead.
        /// </summary>
        Mestre.classes.comandos_sql sql_ = new Mestre.classes.comandos_sql();

        #region Metodo Contrutor
            public Ge_22_00()
            {
                InitializeComponent();
                ge_22_00 = this;
            }

            /// <summary>
            /// Unlike the parameterless constructor, this one does not update ge_22_00; it only
            /// records devolucao_.
            /// </summary>
            public Ge_22_00(bool devolucao_)
            {
                InitializeComponent();
                this.devolucao = devolucao_;
            }

            /// <summary>
            /// Paints every grid row whose hidden tipo column is 12 in light pink, the same colour
            /// as the legend swatch labelled as a return order. It walks all rows on each call and
            /// only ever sets colours, so a row once painted keeps its style, while rows of other
            /// tipos keep the grid's default and alternating colours. The tipo cell of every row
            /// must convert with Convert.ToInt32.
            /// </summary>
            private void ColorirGrid()
            {
                for (int i = 0; i < grid31.Rows.Count; i++)
                {
                    if (Convert.ToInt32(grid31.Rows[i].Cells["tipo"].Value) == 12)
                    {
                        DataGridViewRow row = grid31.Rows[i];

                        row.DefaultCellStyle.BackColor = Color.LightPink;
                        row.DefaultCellStyle.ForeColor = Color.Black;
                    }
                }
            }
        #endregion

        /// <summary>
        /// Sets abrir to false when any MDI child of the main window has the given Name and to true
        /// otherwise, so a false abrir means that form is already open. The grouping code tests
        /// !abrir before driving the form through its static instance. The loop keeps going after a
        /// match, which does not change the result.
        /// </summary>
        public void verifica_form2(string lcNomeForm)
        {
            abrir = true;
            for (int i = 0; i < Ge_00_00.mestre.MdiChildren.GetLength(0); i++)
            {
                if (Ge_00_00.mestre.MdiChildren[i].Name.ToString() == lcNomeForm) abrir = false;
            }
        }

        #region CONFIGURAÇÕES INICIAIS

            /// <summary>
            /// Runs the start-up work on Shown, not Load (whose handler is empty), then seeds
            /// dtCFOPs with four default codes. Items whose cfo equals a code in dtCFOPs are left
            /// out when lines are copied; the user can remove these defaults in the CFOP panel.
            /// </summary>
            public void Ge_22_00_Shown(object sender, EventArgs e)
            {
                CarregaLoad();
                AddCFOP("5910");
                AddCFOP("5911");
                AddCFOP("6910");
                AddCFOP("6911");
            }

            //Carregar evento Load
            public void CarregaLoad()
            {
                // Publishes this instance in the static Agrupamento field once the form is shown.
                Agrupamento = this;
                // Company id from application settings; every query and several copied field
                // values in this form depend on it, so it must be set before Inserir or Agrupar
                // run.
                Empresa = Mestre.Properties.Settings.Default.SettingEmpresa;
                Parametro = new DataTable();
                Parametro.Rows.Clear();
                // Reads the company's parameter row with item 33, the one the warning below names
                // as grouping repeated items; its status column becomes the initial state of
                // ckAgrupa. The table built on the two lines above is replaced by this result.
                Parametro = sql_.RetornaDataSet("SELECT *  FROM  empresa_parametro WHERE empresa_id=" + Empresa + "  AND  item=33").Tables[0];
                // With no such row the checkbox keeps its designed unchecked state and the user
                // only gets a warning; the rest of the form still works.
                if (Parametro.Rows.Count > 0)
                    ckAgrupa.Checked = (bool)Parametro.Rows[0]["status"];
                else
                    MessageBox.Show("Falta Parâmetro, Agrupa item no pedido ?(33)", "Atenção...", MessageBoxButtons.OK, MessageBoxIcon.Asterisk);
            }
        #endregion

        #region AGRUPAR PEDIDOS
            //Inserir
            public void btnInserir_Click(object sender, EventArgs e)
            {
                //inserir pedido
                if (txtPedido.Text != "0" && !string.IsNullOrEmpty(txtPedido.Text.Trim()))
                {
                    // txtFator's mask allows up to three digits, so accepted factors run from 1 to
                    // 999; an empty, unparsable or zero value shows the refusal message at the end
                    // and nothing is queried. The same text is converted again when each row is
                    // stored.
                    int fatorValor;
                    if (int.TryParse(txtFator.Text, out fatorValor) && fatorValor > 0)
                    {
                        // Resetting here keeps a rejection from an earlier attempt from blocking
                        // this one.
                        inserirPedido = true;
                        Mestre.classes.comandos_sql con = new Mestre.classes.comandos_sql();
                        // Chooses the lookup from the two radio groups: Venda with any type other
                        // than Ped. Orig. reads a sales order by number; otherwise Pedido means a
                        // purchase order, Ped. Orig. reads sales orders by their original-order
                        // reference in either mode, and the remaining case, Nota, reads a note.
                        // rbPedido_CheckedChanged forces Compra in Nota mode, so Nota always lands
                        // in the last branch.
                        if (rbVenda.Checked && !rbPedidoOriginal.Checked)
                        {
                            // Sales order lookup grouped by item tipo, so an order whose items
                            // carry two tipo values comes back as two rows, each with valor_pedido
                            // summing quantidade times unitario for that tipo only; e.g. items
                            // 2x10 of tipo 1 and 1x5 of tipo 12 give rows worth 20 and 5. Both
                            // rows are listed, and the grouping later skips the repeated order
                            // number.
                            Pedidos = con.RetornaDataSet("SELECT p.pedido, p.emissao,p.itens, p.situacao, p.caixa,  d.nome, d.cgc_cic, d1.nome AS nome_vendedor, ec.numero, p.cliente_id, pi.tipo ,Sum(pi.quantidade * pi.unitario) as valor_pedido  FROM pedido p, empresa_clientes ec, diversos d1, diversos d, pedido_item pi  WHERE p.empresa_id = pi.empresa_id AND pi.uso = p.uso AND pi.pedido = p.pedido AND p.empresa_id = ec.empresa_id AND p.vendedor = ec.numero AND ec.cliente_id = d1.record_id AND p.cliente_id = d.record_id AND p.empresa_id = " + Empresa
                                                + " AND  p.uso = 1 AND p.pedido = " + Ge_23_23.NumeroDocumento(txtPedido.Text) + " AND ec.tipo_cadastro = 4  GROUP By p.pedido, p.emissao,p.itens, p.situacao, p.caixa, d.nome, d.cgc_cic,d1.nome, ec.numero, p.cliente_id, pi.tipo").Tables[0];
                        }
                        else
                        {
                            // Purchase order lookup with uso 7, merged into a fresh table with its
                            // schema added; like the sales lookup it returns one row per item
                            // tipo.
                            if (rbPedido.Checked)
                            {
                                Mestre.classes.comandos_sql conn = new Mestre.classes.comandos_sql();
                                Pedidos = new DataTable();
                                Pedidos.Merge(conn.RetornaDataSet("SELECT  p.pedido, p.cliente_id, p.emissao,p.itens, p.situacao, p.caixa,  d.nome, d.cgc_cic, d1.nome AS nome_vendedor, ec.numero, d.nome, d.cgc_cic, d1.nome AS nome_vendedor, ec.numero,Sum(pi.quantidade * pi.unitario) as valor_pedido, pi.tipo   FROM pedido p, empresa_clientes ec, diversos d1, diversos d, pedido_item pi    WHERE p.pedido = pi.pedido AND p.empresa_id = pi.empresa_id AND p.uso = pi.uso AND p.empresa_id = ec.empresa_id AND p.vendedor = ec.cliente_id AND ec.cliente_id = d1.record_id AND p.cliente_id = d.record_id AND (p.empresa_id = " + Empresa + ") AND (p.uso = 7) AND (p.pedido = " + Ge_23_23.NumeroDocumento(txtPedido.Text) + ")   GROUP By p.pedido, p.emissao,p.itens, p.situacao, p.caixa, d.nome, d.cgc_cic,d1.nome, ec.numero, p.cliente_id, pi.tipo").Tables[0], true, MissingSchemaAction.Add);
                            }
                            else if (rbPedidoOriginal.Checked)
                            {
                                // Finds every sales order whose pedido_original equals the typed
                                // text, taken as a string with mask underscores trimmed and
                                // apostrophes doubled for the SQL literal. One typed value can
                                // therefore add several orders, each split by item tipo as in the
                                // sales lookup; pedido_original is selected so it can be stored on
                                // the rows.
                                Pedidos = con.RetornaDataSet("SELECT p.pedido, p.emissao,p.itens, p.situacao, p.caixa,  d.nome, d.cgc_cic, d1.nome AS nome_vendedor, ec.numero, p.cliente_id, pi.tipo, p.pedido_original ,Sum(pi.quantidade * pi.unitario) as valor_pedido  FROM pedido p, empresa_clientes ec, diversos d1, diversos d, pedido_item pi  WHERE p.empresa_id = pi.empresa_id AND pi.uso = p.uso AND pi.pedido = p.pedido AND p.empresa_id = ec.empresa_id AND p.vendedor = ec.numero AND ec.cliente_id = d1.record_id AND p.cliente_id = d.record_id AND p.empresa_id = " + Empresa
                                              + " AND  p.uso = 1 AND p.pedido_original = '" + txtPedido.Text.Trim('_').Replace("'", "''") + "' AND ec.tipo_cadastro = 4  GROUP By p.pedido, p.emissao,p.itens, p.situacao, p.caixa, d.nome, d.cgc_cic,d1.nome, ec.numero, p.cliente_id, pi.tipo,  p.pedido_original").Tables[0];
                            }
                            else
                            {
                                // Note lookup: joins the note to caixa_movimento by cupom and
                                // model, keeping only the first installment row, and reports the
                                // note's total as valor_pedido and its estornada flag as situacao.
                                // The order number listed comes from the caixa movement.
                                Pedidos = new DataTable();
                                Pedidos.Merge(con.RetornaDataSet("SELECT n.nota, cx.pedido, n.data_emissao as emissao, n.itens, n.estornada as situacao, d.nome,  d.cgc_cic, n.total as valor_pedido, p.caixa, n.cliente_id, cx.convenio_id  FROM nota n, caixa_movimento cx, diversos d, pedido p  WHERE n.empresa_id = cx.empresa_id AND n.modelo_nota = cx.modelo_nota AND cx.cupom = n.nota AND n.uso = 7 AND p.pedido = cx.pedido AND p.empresa_id  = cx.empresa_id AND p.uso = cx.uso  AND d.record_id  = n.cliente_id AND n.empresa_id = " + Empresa + " and cx.parcela = 1 and cx.cupom = " + Ge_23_23.NumeroDocumento(txtPedido.Text)).Tables[0], true, MissingSchemaAction.Add);
                                // A note has no order type (tipo, read below and by ColorirGrid): its rows get 0.
                                Pedidos.Columns.Add(new DataColumn("tipo", typeof(int)) { DefaultValue = 0 });
                            }
                        }
                        // Compares each listed row's pedido with the typed text minus mask
                        // underscores; every match shows the warning, and any match cancels adding
                        // all rows fetched above.
                        for (int i = 0; i < dsPedido.Rows.Count; i++)
                        {
                            if (dsPedido.Rows[i]["pedido"].ToString().Trim() == txtPedido.Text.Trim('_'))
                            {
                                MessageBox.Show("Pedido já inserido !", "Atenção...", MessageBoxButtons.OK, MessageBoxIcon.Asterisk);
                                inserirPedido = false;
                            }
                        }

                        if (inserirPedido)
                        {
                            // An empty result adds nothing and shows a not-found message worded
                            // for the active mode.
                            if (Pedidos.Rows.Count > 0)
                            {
                                // One dsPedido row per fetched row, all with the same factor from
                                // txtFator; e.g. a sales order split into two tipo rows with
                                // factor 3 becomes two list rows, each with fator 3.
                                for (int i = 0; i < Pedidos.Rows.Count; i++)
                                {
                                    DataRow dr = dsPedido.NewRow();
                                    dr["pedido"] = Pedidos.Rows[i]["pedido"];
                                    dr["emissao"] = Pedidos.Rows[i]["emissao"];
                                    dr["itens"] = Pedidos.Rows[i]["itens"];
                                    dr["situacao"] = Pedidos.Rows[i]["situacao"];
                                    dr["caixa"] = Pedidos.Rows[i]["caixa"];
                                    dr["fator"] = Convert.ToInt32(txtFator.Text);
                                    // total_pedido keeps the unscaled value from the query; the
                                    // factor is not applied to the listed total.
                                    dr["total_pedido"] = Pedidos.Rows[i]["valor_pedido"];
                                    dr["cliente_id"] = Pedidos.Rows[i]["cliente_id"];
                                    dr["tipo"] = Pedidos.Rows[i]["tipo"];

                                    // Only the Ped. Orig. query selects pedido_original; in other
                                    // modes the column stays null, and the grouping converts it
                                    // only in that mode.
                                    if (rbPedidoOriginal.Checked)
                                        dr["pedido_original"] = Pedidos.Rows[i]["pedido_original"];

                                    // Only the note query returns a nota column; for the other
                                    // lookups reading it throws for the missing column and 0 is
                                    // stored instead.
                                    try
                                    {
                                        dr["nota"] = Pedidos.Rows[i]["nota"];
                                    }
                                    catch
                                    {
                                        dr["nota"] = 0;
                                    }
                                    dsPedido.Rows.Add(dr);

                                    // Any successful add enables Remover and Agrupar;
                                    // btnRemove_Click disables them again when the grid empties.
                                    btnRemove.Enabled = true;
                                    btnAgrupar.Enabled = true;

                                    // Recolours after each row so new tipo 12 rows show pink at
                                    // once.
                                    ColorirGrid();

                                    // Clearing the box here also matters for the linked-order
                                    // search below, which writes each found number into it.
                                    txtPedido.Clear();
                                    txtPedido.Focus();
                                    //Colocado para verificar pedido do tipo devolução externa inserida no pedido original que foi agrupado inserir também no pedido.
                                    if (!pedido_devolucao)
                                    {
                                        if (Pedidos.Rows.Count > 0)
                                        {
                                            // Looks up orders with tipo 12 items whose
                                            // pedido_original is the row just added, and feeds
                                            // each one back through txtPedido and a simulated
                                            // Enter, so btnInserir_Click runs again for it with
                                            // the same factor and radio settings. Those nested
                                            // runs repeat the search for their own rows, so a
                                            // chain of linked orders is followed until none
                                            // remain; a number already listed is refused by the
                                            // duplicate scan.
                                            DataTable dt_2 = new DataTable();
                                            dt_2.Merge(con.RetornaDataSet("SELECT DISTINCT p.pedido AS pedido_devolucao  FROM pedido p, pedido_item pi  WHERE p.empresa_id = " + Empresa + "  AND p.pedido = pi.pedido  AND p.uso = pi.uso  AND p.empresa_id = pi.empresa_id  AND p.uso = 1  AND p.pedido_original = '" + Pedidos.Rows[i]["pedido"].ToString() + "'  AND pi.tipo = 12").Tables[0], true, MissingSchemaAction.Add);

                                            // The nested runs assign the shared Pedidos field to
                                            // their own results; saving the reference and
                                            // restoring it keeps this loop reading its own rows by
                                            // index i.
                                            DataTable pedidos_atuais = Pedidos;
                                            for (int i2 = 0; i2 < dt_2.Rows.Count; i2++)
                                            {
                                                txtPedido.Text = dt_2.Rows[i2]["pedido_devolucao"].ToString();
                                                txtPedido_PreviewKeyDown(new Object(), new PreviewKeyDownEventArgs(Keys.Return));
                                            }
                                            Pedidos = pedidos_atuais;
                                        }
                                    }
                                }

                                // The total is recalculated once, after all fetched rows and any
                                // linked orders are in.
                                SomaPedidos();
                            }
                            else
                            {
                                if (rbPedido.Checked)
                                    MessageBox.Show("Pedido não encontrado!", "Atenção...", MessageBoxButtons.OK, MessageBoxIcon.Asterisk);
                                else if (rbPedidoOriginal.Checked)
                                    MessageBox.Show("Pedido orginal não encontrado!", "Atenção...", MessageBoxButtons.OK, MessageBoxIcon.Asterisk);
                                else
                                    MessageBox.Show("Nota não encontrada!", "Atenção...", MessageBoxButtons.OK, MessageBoxIcon.Asterisk);
                            }
                        }
                    }
                    else
                    {
                        MessageBox.Show("Fator não permitido !", "Atenção...", MessageBoxButtons.OK, MessageBoxIcon.Asterisk);
                    }
                }
            }

            /// <summary>
            /// Adds total_pedido over the listed rows and shows it with two decimals using the
            /// current culture's separators; rows in Deleted or Detached state are skipped because
            /// a deleted row's current values cannot be read. E.g. rows of 120.50 and 79.50 show as
            /// 200.00 with that culture's marks.
            /// </summary>
            public void SomaPedidos()
            {
                double valor = 0;
                for (int i = 0; i < dsPedido.Rows.Count; i++)
                    if (dsPedido.Rows[i].RowState != DataRowState.Deleted && !(dsPedido.Rows[i].RowState == DataRowState.Detached))
                        valor += Convert.ToDouble(dsPedido.Rows[i]["total_pedido"]);

                lblTotalPedidos.Text = valor.ToString("n2");
            }


            /// <summary>
            /// Builds the grouped order txtRepetir times. Before anything runs, an empty or zero
            /// repeat count becomes 1, and a count above 100 (the mask allows up to 999) only shows
            /// a message and resets the box to 1 without creating anything. The button is disabled
            /// for the run and re-enabled at the end; in sales mode the sales form's
            /// gerando_pedido_agrupamento flag is held true for the same span.
            /// </summary>
            public void btnAgrupar_Click(object sender, EventArgs e)
            {
                if (String.IsNullOrEmpty(txtRepetir.Text.Trim()))
                {
                    txtRepetir.Text = "1";
                }
                if (Convert.ToInt32(txtRepetir.Text) == 0)
                {
                    txtRepetir.Text = "1";
                }
                if (Convert.ToInt32(txtRepetir.Text) > 100)
                {
                    MessageBox.Show("Não é possível repetir o pedido mais de 100 vezes.", "Atenção!", MessageBoxButtons.OK, MessageBoxIcon.Asterisk);
                    txtRepetir.Text = "1";
                }
                else
                {
                    // Restarts the header sequence so the numbering Pedido() writes begins at 1
                    // for this run.
                    conta_pedidos = 1;
                    if (rbVenda.Checked)
                    {
                        Ge_23_23.ge_23_00.gerando_pedido_agrupamento = true;
                    }
                    btnAgrupar.Enabled = false;
                    // Each pass creates one complete order from the same listed rows; e.g. a
                    // repeat count of 3 yields three orders with identical items.
                    for (int i = 0; i < Convert.ToInt32(txtRepetir.Text); i++)
                    {

                        // Client ids of the distinct orders copied in this pass; used after the
                        // items to fill the client document on the sales form when they are all
                        // the same.
                        List<int> Cliente_Ids = new List<int>();

                        if (rbVenda.Checked)
                        {
                            // Order numbers already copied in this pass; the sales lookup may list
                            // one order several times (one row per item tipo), and this list keeps
                            // its items from being copied twice. It also selects which note
                            // messages are read.
                            List<int> pedidos_ids = new List<int>();

                            #region AGRUPAR APENAS PEDIDOS DE VENDA
                            //Verifica se formulário de Pedido de Venda Está Aberto
                            verifica_form2("Ge_23_23");
                            // Proceeds only when the sales form (Ge_23_23) is already open;
                            // otherwise this pass does nothing in sales mode.
                            if (!abrir)
                            {
                                // Confirmation is asked only for a single repetition; with more,
                                // every pass proceeds as if Yes was answered.
                                DialogResult result = DialogResult.Yes;
                                if (Convert.ToInt32(txtRepetir.Text) == 1)
                                {
                                    result = MessageBox.Show("Deseja criar o pedido?", "Atenção", MessageBoxButtons.YesNo, MessageBoxIcon.Question);
                                }
                                if (DialogResult.Yes == result)
                                {
                                    // Saves the sales form's tipo_devolucao so the value from
                                    // before btnNovoPedido_Click is written back after it,
                                    // whatever that call does to the flag.
                                    this.tipo_devolucao = Ge_23_23.ge_23_00.tipo_devolucao;

                                    //Atribui Trata para não verificar parcelas
                                    Ge_23_23.ge_23_00.agrupamento = true;
                                    Ge_23_23.ge_23_00.btnNovoPedido_Click(sender, e);
                                    Ge_23_23.ge_23_00.agrupamento = false;
                                    // Removes the sales form's tabForma page when it is present,
                                    // leaving it out of the grouped order.
                                    if (Ge_23_23.ge_23_00.tabControlNota.TabPages.Contains(Ge_23_23.ge_23_00.tabForma))
                                        Ge_23_23.ge_23_00.tabControlNota.TabPages.Remove(Ge_23_23.ge_23_00.tabForma);

                                    Ge_23_23.ge_23_00.tipo_devolucao = this.tipo_devolucao;
                                    pega_numero_pedido = Ge_23_23.ge_23_00.pega_numero_pedido;

                                    //Grava Pedido
                                    Pedido();
                                    #region BUSCA OP
                                        // Reads caixa_movimento for the listed orders: the first
                                        // row's convenio_id (or 0 when empty) becomes
                                        // op_ind_agrupamento on the sales form, and every
                                        // non-empty convenio_id is added once to its
                                        // ops_agrupamentos list. That list is only appended to
                                        // here, so values from earlier passes stay; with no
                                        // movement rows neither field is touched.
                                        int op_p = 0;
                                        List<int> pedidos_ = new List<int>();
                                        for (int j = 0; j < dsPedido.Rows.Count; j++)
                                        {
                                            if (dsPedido.Rows[j].RowState != DataRowState.Deleted && !(dsPedido.Rows[j].RowState == DataRowState.Detached))
                                            {
                                                pedidos_.Add(Convert.ToInt32(dsPedido.Rows[j]["pedido"]));
                                            }
                                        }
                                        // Skips the movement query when the list has no rows,
                                        // which would leave the IN list empty.
                                        if (dsPedido.Rows.Count > 0)
                                        {
                                            DataTable dt_op = sql_.RetornaDataSet("SELECT convenio_id, pedido FROM caixa_movimento WHERE empresa_id = " + Empresa + " AND pedido in (" + String.Join(",", pedidos_) + ") AND uso = 1").Tables[0];
                                            if (dt_op.Rows.Count > 0)
                                            {
                                                if (!String.IsNullOrEmpty(dt_op.Rows[0]["convenio_id"].ToString()))
                                                {
                                                    op_p = Convert.ToInt32(dt_op.Rows[0]["convenio_id"]);
                                                }
                                                else
                                                {
                                                    op_p = 0;
                                                }

                                                Ge_23_23.ge_23_00.op_ind_agrupamento = op_p;

                                                for (int j = 0; j < dt_op.Rows.Count; j++)
                                                {
                                                    if (!String.IsNullOrEmpty(dt_op.Rows[j]["convenio_id"].ToString()))
                                                    {
                                                        if (!Ge_23_23.ge_23_00.ops_agrupamentos.Contains(Convert.ToInt32(dt_op.Rows[j]["convenio_id"])))
                                                            Ge_23_23.ge_23_00.ops_agrupamentos.Add(Convert.ToInt32(dt_op.Rows[j]["convenio_id"]));
                                                    }

                                                }
                                            }
                                        }
                                    #endregion
                                    // Requisition totals per product code; filled only in Ped.
                                    // Orig. mode with Cons. Req. checked and empty otherwise, so
                                    // the subtraction steps below do nothing.
                                    DataTable dt = new DataTable();
                                    //Inserir Itens
                                    #region INSERIR PRODUTOS
                                        if (rbPedidoOriginal.Checked)
                                        {
                                            // Distinct original-order numbers from the list;
                                            // pedido_original has no declared type, so each stored
                                            // value is converted with Convert.ToInt32 and must
                                            // hold a whole number.
                                            List<int> pedidos_originais = new List<int>();
                                            for (int j = 0; j < dsPedido.Rows.Count; j++)
                                            {
                                                if (!pedidos_originais.Contains(Convert.ToInt32(dsPedido.Rows[j]["pedido_original"])))
                                                    pedidos_originais.Add(Convert.ToInt32(dsPedido.Rows[j]["pedido_original"]));
                                            }
                                            if (pedidos_originais.Count > 0 && ckConsiderarReq.Checked)
                                            {
                                                dt.Rows.Clear();
                                                // Sums quantities by product code across the uso 3
                                                // items of all those original orders, giving one
                                                // total per code for the whole list.
                                                dt.Merge(sql_.RetornaDataSet("SELECT p.codigo, SUM(p.quantidade) as quantidade "
                                                                       + " FROM pedido_item p "
                                                                       + " WHERE p.empresa_id = " + Empresa 
                                                                       + " and p.uso = 3 " 
                                                                       + " AND p.pedido in (" + String.Join(",", pedidos_originais) + ") "
                                                                       + " GROUP BY p.codigo").Tables[0], true, MissingSchemaAction.Add);
                                            }
                                        }

                                        // Copies each distinct listed order's items; a repeated
                                        // order number is skipped, and the first row seen for it
                                        // supplies the factor used for all its items.
                                        for (int j = 0; j < dsPedido.Rows.Count; j++)
                                        {
                                            if (pedidos_ids.Contains(Convert.ToInt32(dsPedido.Rows[j]["pedido"])))
                                                continue;
                                            pedidos_ids.Add(Convert.ToInt32(dsPedido.Rows[j]["pedido"]));
                                            Cliente_Ids.Add(Convert.ToInt32(dsPedido.Rows[j]["cliente_id"]));

                                            // dts4.pedido_item is reused as a scratch table:
                                            // cleared and refilled per order with its uso 1 items
                                            // joined to stock by code, adding the stock fields
                                            // icmsv, aliquota, qtd_estoque and id_produto read
                                            // when each line is built.
                                            dts4.pedido_item.Clear();
                                            dts4.pedido_item.Merge(sql_.RetornaDataSet(
                                             "SELECT p.*,(p.quantidade*p.unitario) AS total,e.icmsv,e.aliquota, e.quantidade as qtd_estoque, e.record_id as id_produto "
                                           + " FROM pedido_item p, estoque e "
                                           + "WHERE p.empresa_id=" + Empresa
                                           + " AND p.uso in (1) AND p.pedido=" + dsPedido.Rows[j]["pedido"].ToString() + " AND p.codigo = e.codigo AND p.empresa_id = e.empresa_id  "
                                           + " ORDER BY item ").Tables[0]);

                                            for (int k = 0; k < dts4.pedido_item.Rows.Count; k++)
                                            {
                                                // Commits any pending cell edit in the sales grid
                                                // before its cells are read or written.
                                                Ge_23_23.ge_23_00.grid1.EndEdit();
                                                itemExist = false;
                                                //Verica se item existe no grid
                                                if (ckAgrupa.Checked)
                                                {
                                                    // With ckAgrupa set, every sales grid row with the
                                                    // same trimmed code gets quantity times factor
                                                    // added, unless the source item has tipo 2 or 12;
                                                    // those always become lines of their own. E.g. a
                                                    // grid quantity of 3 plus an item of 2 with factor 5
                                                    // becomes 13. When the code appears on two grid
                                                    // rows, both receive the addition.
                                                    if (Ge_23_23.ge_23_00.grid1.RowCount != 0)
                                                    {
                                                        for (int i2 = 0; i2 < Ge_23_23.ge_23_00.grid1.RowCount; i2++)
                                                        {
                                                            if (Ge_23_23.ge_23_00.grid1.Rows[i2].Cells["codigo"].Value.ToString().Trim() == dts4.pedido_item.Rows[k]["codigo"].ToString().Trim())
                                                            {
                                                                if (Convert.ToInt32(dts4.pedido_item.Rows[k]["tipo"]) != 2 && !(Convert.ToInt32(dts4.pedido_item.Rows[k]["tipo"]) == 12))
                                                                {
                                                                    Ge_23_23.ge_23_00.grid1.Rows[i2].Cells["quantidade"].Value = Convert.ToDouble(Ge_23_23.ge_23_00.grid1.Rows[i2].Cells["quantidade"].Value) + Convert.ToDouble(dts4.pedido_item.Rows[k]["quantidade"]) * Convert.ToDouble(dsPedido.Rows[j]["fator"]);
                                                                    itemExist = true;
                                                                }
                                                            }
                                                        }
                                                        // The sales total is recalculated after each scan,
                                                        // whether or not anything merged.
                                                        Ge_23_23.ge_23_00.totalpedido();
                                                    }
                                                }

                                                if (!itemExist)
                                                {
                                                    // The exclusion list is rebuilt from dtCFOPs for
                                                    // each item, so it always reflects the panel's
                                                    // current rows.
                                                    List<string> list = new List<string>();
                                                    for (int cf = 0; cf < dtCFOPs.Rows.Count; cf++)
                                                    {
                                                        list.Add(dtCFOPs.Rows[cf]["cfop"].ToString());
                                                    }

                                                    // Line quantity is source quantity times the row's
                                                    // factor, e.g. 2.5 times 4 gives 10. The direct
                                                    // casts require quantidade to be stored as double
                                                    // and fator as int.
                                                    double quantidade = (double)dts4.pedido_item.Rows[k]["quantidade"] * (int)dsPedido.Rows[j]["fator"];

                                                    #region TIRA PEDIDO ORIGINAL
                                                    if (rbPedidoOriginal.Checked)
                                                    {
                                                        if (dt.Rows.Count > 0)
                                                        {
                                                            // With a requisition total for the code, the line
                                                            // quantity becomes that total minus the scaled
                                                            // quantity; e.g. a requisition of 10 and an item of
                                                            // 4 with factor 1 give 6. The same requisition total
                                                            // is used for every listed order that has this code.
                                                            DataRow[] rows_req = dt.Select("codigo = '" + dts4.pedido_item.Rows[k]["codigo"].ToString() + "'");
                                                            if (rows_req.Length > 0)
                                                            {
                                                                quantidade = Convert.ToDouble(rows_req[0]["quantidade"]) - quantidade;
                                                            }
                                                        }
                                                    }
                                                    #endregion

                                                    // Items whose cfo matches an entry in the exclusion
                                                    // list are dropped without any line. Otherwise the
                                                    // header's itens count is raised by one and becomes
                                                    // the new line's item number, so lines are numbered
                                                    // 1, 2, 3 in insertion order; itens must be stored
                                                    // as short for the unboxing casts.
                                                    if (!list.Contains(dts4.pedido_item.Rows[k]["cfo"].ToString()))
                                                    {
                                                        //Insere dados no grid
                                                        Ge_23_23.ge_23_00.dts4.pedido.Rows[0]["itens"] = (short)Ge_23_23.ge_23_00.dts4.pedido.Rows[0]["itens"] + 1;
                                                        //Criar nova linha
                                                        Ge_23_23.ge_23_00.pedido_itemBindingSource.AddNew();
                                                        ((DataRowView)Ge_23_23.ge_23_00.pedido_itemBindingSource.Current)["empresa_id"] = dts4.pedido_item.Rows[k]["empresa_id"];
                                                        ((DataRowView)Ge_23_23.ge_23_00.pedido_itemBindingSource.Current)["uso"] = 1;
                                                        ((DataRowView)Ge_23_23.ge_23_00.pedido_itemBindingSource.Current)["pedido"] = ((DataTable)Ge_23_23.ge_23_00.dts4.pedido).Rows[0]["pedido"];
                                                        ((DataRowView)Ge_23_23.ge_23_00.pedido_itemBindingSource.Current)["item"] = (short)Ge_23_23.ge_23_00.dts4.pedido.Rows[0]["itens"];
                                                        ((DataRowView)Ge_23_23.ge_23_00.pedido_itemBindingSource.Current)["codigo"] = dts4.pedido_item.Rows[k]["codigo"];
                                                        ((DataRowView)Ge_23_23.ge_23_00.pedido_itemBindingSource.Current)["quantidade"] = quantidade;
                                                        ((DataRowView)Ge_23_23.ge_23_00.pedido_itemBindingSource.Current)["atualizou_estoque"] = false;
                                                        ((DataRowView)Ge_23_23.ge_23_00.pedido_itemBindingSource.Current)["unitario"] = dts4.pedido_item.Rows[k]["unitario"];
                                                        ((DataRowView)Ge_23_23.ge_23_00.pedido_itemBindingSource.Current)["unidade"] = dts4.pedido_item.Rows[k]["unidade"];
                                                        ((DataRowView)Ge_23_23.ge_23_00.pedido_itemBindingSource.Current)["produto"] = dts4.pedido_item.Rows[k]["produto"];
                                                        ((DataRowView)Ge_23_23.ge_23_00.pedido_itemBindingSource.Current)["tipo_produto"] = dts4.pedido_item.Rows[k]["tipo_produto"];
                                                        ((DataRowView)Ge_23_23.ge_23_00.pedido_itemBindingSource.Current)["status"] = true;
                                                        ((DataRowView)Ge_23_23.ge_23_00.pedido_itemBindingSource.Current)["marca"] = dts4.pedido_item.Rows[k]["marca"];
                                                        ((DataRowView)Ge_23_23.ge_23_00.pedido_itemBindingSource.Current)["unidade_nro"] = dts4.pedido_item.Rows[k]["unidade_nro"];
                                                        ((DataRowView)Ge_23_23.ge_23_00.pedido_itemBindingSource.Current)["desconto"] = "0,00";
                                                        ((DataRowView)Ge_23_23.ge_23_00.pedido_itemBindingSource.Current)["teto"] = dts4.pedido_item.Rows[k]["teto"];
                                                        ((DataRowView)Ge_23_23.ge_23_00.pedido_itemBindingSource.Current)["estoque_id"] = dts4.pedido_item.Rows[k]["id_produto"];
                                                        // With tipo_devolucao, every line is written as tipo
                                                        // 12 with operacao true and the new order's txtPo
                                                        // gets the number copied from the sales form.
                                                        // Otherwise tipo 1 and 11 keep their tipo with
                                                        // operacao false, 2 and 12 keep theirs with operacao
                                                        // true, and any other tipo leaves both fields unset.
                                                        if (tipo_devolucao)
                                                        {
                                                            ((DataRowView)Ge_23_23.ge_23_00.pedido_itemBindingSource.Current)["tipo"] = 12;
                                                            ((DataRowView)Ge_23_23.ge_23_00.pedido_itemBindingSource.Current)["operacao"] = true;
                                                            Ge_23_23.ge_23_00.txtPo.Text = pega_numero_pedido;
                                                        }
                                                        else
                                                        {
                                                            if (Convert.ToInt32(dts4.pedido_item.Rows[k]["tipo"]) == 1)
                                                            {
                                                                ((DataRowView)Ge_23_23.ge_23_00.pedido_itemBindingSource.Current)["tipo"] = 1;
                                                                ((DataRowView)Ge_23_23.ge_23_00.pedido_itemBindingSource.Current)["operacao"] = false;
                                                            }
                                                            else if (Convert.ToInt32(dts4.pedido_item.Rows[k]["tipo"]) == 11)
                                                            {
                                                                ((DataRowView)Ge_23_23.ge_23_00.pedido_itemBindingSource.Current)["tipo"] = 11;
                                                                ((DataRowView)Ge_23_23.ge_23_00.pedido_itemBindingSource.Current)["operacao"] = false;
                                                            }
                                                            else if (Convert.ToInt32(dts4.pedido_item.Rows[k]["tipo"]) == 2)
                                                            {
                                                                ((DataRowView)Ge_23_23.ge_23_00.pedido_itemBindingSource.Current)["tipo"] = 2;
                                                                ((DataRowView)Ge_23_23.ge_23_00.pedido_itemBindingSource.Current)["operacao"] = true;
                                                            }
                                                            else if (Convert.ToInt32(dts4.pedido_item.Rows[k]["tipo"]) == 12)
                                                            {
                                                                ((DataRowView)Ge_23_23.ge_23_00.pedido_itemBindingSource.Current)["tipo"] = 12;
                                                                ((DataRowView)Ge_23_23.ge_23_00.pedido_itemBindingSource.Current)["operacao"] = true;
                                                            }
                                                        }
                                                        // Takes conta_despesa from the sales form's
                                                        // parameter row with item 25: 0 when its campo_valor
                                                        // is empty, that value otherwise; with no such row
                                                        // the field is not set.
                                                        DataRow[] rows_ = Ge_23_23.ge_23_00.dts3.empresa_parametro.Select("item = 25");
                                                        if (rows_.Length > 0)
                                                        {
                                                            if (String.IsNullOrEmpty(rows_[0]["campo_valor"].ToString()))
                                                            {
                                                                ((DataRowView)Ge_23_23.ge_23_00.pedido_itemBindingSource.Current)["conta_despesa"] = 0;
                                                            }
                                                            else
                                                            {
                                                                ((DataRowView)Ge_23_23.ge_23_00.pedido_itemBindingSource.Current)["conta_despesa"] = rows_[0]["campo_valor"];
                                                            }
                                                        }
                                                        ((DataRowView)Ge_23_23.ge_23_00.pedido_itemBindingSource.Current)["custo"] = false;
                                                        ((DataRowView)Ge_23_23.ge_23_00.pedido_itemBindingSource.Current)["despesa"] = 0;
                                                        ((DataRowView)Ge_23_23.ge_23_00.pedido_itemBindingSource.Current)["decimaisq"] = dts4.pedido_item.Rows[k]["decimaisq"];
                                                        ((DataRowView)Ge_23_23.ge_23_00.pedido_itemBindingSource.Current)["decimaisu"] = dts4.pedido_item.Rows[k]["decimaisu"];
                                                        ((DataRowView)Ge_23_23.ge_23_00.pedido_itemBindingSource.Current)["tabela"] = 0;
                                                        ((DataRowView)Ge_23_23.ge_23_00.pedido_itemBindingSource.Current)["grade"] = dts4.pedido_item.Rows[k]["grade"];
                                                        ((DataRowView)Ge_23_23.ge_23_00.pedido_itemBindingSource.Current)["produto_id"] = dts4.pedido_item.Rows[k]["produto_id"];
                                                        ((DataRowView)Ge_23_23.ge_23_00.pedido_itemBindingSource.Current)["total"] = 0;
                                                        ((DataRowView)Ge_23_23.ge_23_00.pedido_itemBindingSource.Current)["icmsv"] = dts4.pedido_item.Rows[k]["icmsv"];
                                                        ((DataRowView)Ge_23_23.ge_23_00.pedido_itemBindingSource.Current)["aliquota"] = dts4.pedido_item.Rows[k]["aliquota"];
                                                        ((DataRowView)Ge_23_23.ge_23_00.pedido_itemBindingSource.Current)["cfo"] = dts4.pedido_item.Rows[k]["cfo"];
                                                        ((DataRowView)Ge_23_23.ge_23_00.pedido_itemBindingSource.Current)["pis"] = 0;
                                                        ((DataRowView)Ge_23_23.ge_23_00.pedido_itemBindingSource.Current)["cofins"] = 0;
                                                        ((DataRowView)Ge_23_23.ge_23_00.pedido_itemBindingSource.Current)["imp_vii"] = 0;
                                                        ((DataRowView)Ge_23_23.ge_23_00.pedido_itemBindingSource.Current)["ipi"] = dts4.pedido_item.Rows[k]["ipi"];
                                                        ((DataRowView)Ge_23_23.ge_23_00.pedido_itemBindingSource.Current)["icms_percentual"] = dts4.pedido_item.Rows[k]["icms_percentual"];
                                                        ((DataRowView)Ge_23_23.ge_23_00.pedido_itemBindingSource.Current)["observacao"] = dts4.pedido_item.Rows[k]["observacao"];
                                                        ((DataRowView)Ge_23_23.ge_23_00.pedido_itemBindingSource.Current)["qtd_estoque"] = dts4.pedido_item.Rows[k]["qtd_estoque"];
                                                        // Commits the new row to the sales form's item table
                                                        // before the colouring and total that follow.
                                                        Ge_23_23.ge_23_00.pedido_itemBindingSource.EndEdit();

                                                        Ge_23_23.ge_23_00.btnOrcamento.Enabled = true;
                                                        Ge_23_23.ge_23_00.btnFechaPedido.Enabled = true;
                                                        Ge_23_23.ge_23_00.colorir_grid();
                                                        Ge_23_23.ge_23_00.totalpedido();

                                                        // With Cons. Req. checked, the sales form's
                                                        // stock-update box is unchecked after every added
                                                        // line.
                                                        if (ckConsiderarReq.Checked)
                                                        {
                                                            Ge_23_23.ge_23_00.ckAtualizaEstoque.Checked = false;
                                                        }
                                                    }
                                                }
                                                else
                                                {
                                                    //Para Abater na quantidade do Grid de itens, AQUI IRA SUBTRAIR QUANTIDADES
                                                    if (rbPedidoOriginal.Checked)
                                                    {
                                                        // When the item was merged into an existing line in
                                                        // Ped. Orig. mode and its code has a requisition
                                                        // total, the scaled quantity is subtracted, as a
                                                        // decimal, from the first matching row of the sales
                                                        // form's item table; e.g. a row at 13 with an item
                                                        // of 2 and factor 5 drops to 3.
                                                        if (dt.Rows.Count > 0)
                                                        {
                                                            DataRow[] rows_req = dt.Select("codigo = '" + dts4.pedido_item.Rows[k]["codigo"].ToString() + "'");
                                                            if (rows_req.Length > 0)
                                                            {
                                                                DataRow[] rows_req_p = Ge_23_23.ge_23_00.dts4.pedido_item.Select("codigo = '" + dts4.pedido_item.Rows[k]["codigo"].ToString() + "'");
                                                                if (rows_req_p.Length > 0)
                                                                {
                                                                    rows_req_p[0]["quantidade"] = Convert.ToDecimal(rows_req_p[0]["quantidade"]) - Convert.ToDecimal((double)dts4.pedido_item.Rows[k]["quantidade"] * (int)dsPedido.Rows[j]["fator"]);
                                                                }
                                                            }
                                                        }
                                                    }
                                                }

                                            }
                                        }
                                    #endregion
                                    #region ADICIONA MENSAGENS DE NOTAS DE PEDIDOS AGRUPADOS
                                        // Loads this company's tipo '18' messages whose numero is
                                        // one of the orders copied in this pass; each descricao
                                        // holds the note entries parsed below.
                                        DataTable dt_mensagens = new DataTable();
                                        dt_mensagens.Rows.Clear();
                                        dt_mensagens.Merge(sql_.RetornaDataSet("SELECT * FROM mensagens WHERE empresa_id = " + Empresa + " AND tipo = '18' AND numero in(" + String.Join(",", pedidos_ids) + ")").Tables[0]);

                                        // These three sales-form tables are emptied on every pass,
                                        // so each generated order starts with only its own
                                        // references.
                                        Ge_23_23.ge_23_00.Notas_estrutura.Rows.Clear();
                                        Ge_23_23.ge_23_00.dtNotasCoprasRef.Rows.Clear();
                                        Ge_23_23.ge_23_00.dtNfRefPesqProd.Rows.Clear();

                                        // Adds the nota and quantidade columns the first time; on
                                        // later calls the columns already exist, Add throws, and
                                        // the empty catch turns this into an add-if-missing step.
                                        try
                                        {
                                            Ge_23_23.ge_23_00.Notas_estrutura.Columns.Add("nota", typeof(Int32));
                                            Ge_23_23.ge_23_00.Notas_estrutura.Columns.Add("quantidade", typeof(Double));
                                        }
                                        catch
                                        {
                                        }

                                        if (dt_mensagens.Rows.Count > 0)
                                        {
                                            Ge_23_23.ge_23_00.Notas_estrutura.Rows.Clear();
                                            for (int m = 0; m < dt_mensagens.Rows.Count; m++)
                                            {
                                                // descricao is split on '|' into entries, and each
                                                // entry containing ';' into fields used as
                                                // record_id, codigo, nota and quantidade in that
                                                // order. An entry needs at least four fields, and
                                                // the nota field goes unquoted into Select filters,
                                                // so it must be numeric.
                                                String mensagem = dt_mensagens.Rows[m]["descricao"].ToString();

                                                String[] notas = mensagem.Split('|');

                                                foreach (var nota in notas)
                                                {
                                                    if (!string.IsNullOrEmpty(nota) && nota.Contains(";"))
                                                    {
                                                        String[] partes = nota.Split(';');

                                                        // Notas_estrutura keeps one row per note with a
                                                        // summed quantity: entries '1;A;900;2' and
                                                        // '2;B;900;3' leave a single row for note 900 with
                                                        // 5.
                                                        DataRow[] FiltroNota = Ge_23_23.ge_23_00.Notas_estrutura.Select("nota = " + partes[2]);
                                                        if (FiltroNota.Length == 0)
                                                        {
                                                            DataRow row = Ge_23_23.ge_23_00.Notas_estrutura.NewRow();
                                                            row["nota"] = partes[2];
                                                            row["quantidade"] = partes[3];
                                                            Ge_23_23.ge_23_00.Notas_estrutura.Rows.Add(row);
                                                        }
                                                        else
                                                        {
                                                            FiltroNota[0]["quantidade"] = Convert.ToDouble(FiltroNota[0]["quantidade"]) + Convert.ToDouble(partes[3]);
                                                        }

                                                        // dtNfRefPesqProd is keyed by note and code; a
                                                        // repeat adds the quantity and appends the message's
                                                        // numero to pedidos, e.g. '101' becomes '101, 102'.
                                                        FiltroNota = Ge_23_23.ge_23_00.dtNfRefPesqProd.Select("nota = " + partes[2] + " AND codigo = '" + partes[1] + "'");
                                                        if (FiltroNota.Length == 0)
                                                        {
                                                            DataRow row = Ge_23_23.ge_23_00.dtNfRefPesqProd.NewRow();
                                                            row["codigo"] = partes[1];
                                                            row["quantidade"] = partes[3];
                                                            row["nota"] = partes[2];
                                                            row["record_id"] = partes[0];
                                                            // item is the row count before the add, so these
                                                            // rows are numbered from 0.
                                                            row["item"] = Ge_23_23.ge_23_00.dtNfRefPesqProd.Rows.Count;
                                                            row["pedidos"] = dt_mensagens.Rows[m]["numero"];
                                                            Ge_23_23.ge_23_00.dtNfRefPesqProd.Rows.Add(row);
                                                        }
                                                        else
                                                        {
                                                            FiltroNota[0]["pedidos"] = FiltroNota[0]["pedidos"]?.ToString() + ", " + dt_mensagens.Rows[m]["numero"]?.ToString();
                                                            FiltroNota[0]["quantidade"] = Convert.ToDouble(FiltroNota[0]["quantidade"]) + Convert.ToDouble(partes[3]);
                                                        }
                                                    }
                                                }
                                            }
                                        }
                                    #endregion
                                }
                                else
                                {

                                }
                                #region GRAVANDO PEDIDOS DE AGRUPAMENTO
                                // Runs whenever the sales form is open, even after a No answer:
                                // dtPedidosAgrupados is rebuilt with the pedido of every listed
                                // row, so an order listed once per item tipo appears that many
                                // times.
                                Ge_23_23.ge_23_00.dtPedidosAgrupados.Rows.Clear();
                                for (int j = 0; j < dsPedido.Rows.Count; j++)
                                {
                                    DataRow row = Ge_23_23.ge_23_00.dtPedidosAgrupados.NewRow();
                                    row["pedidos"] = dsPedido.Rows[j]["pedido"];
                                    Ge_23_23.ge_23_00.dtPedidosAgrupados.Rows.Add(row);
                                }

                                // When every copied order has the same client, that client's
                                // cgc_cic is written to the sales form's txtCgc and its Validating
                                // handler is called directly, as if the user had left the field;
                                // e.g. ids [5, 5] trigger the lookup for 5, while [5, 8] leave the
                                // field as it is.
                                if (Cliente_Ids.Count > 0)
                                {
                                    bool em1 = false;
                                    int nome = Cliente_Ids[0];
                                    foreach (int item in Cliente_Ids)
                                    {
                                        if (item != nome)
                                        {
                                            em1 = true;
                                            break;
                                        }
                                    }
                                    if (!em1)
                                    {
                                        DataTable dtCliente = sql_.RetornaDataSet("SELECT cgc_cic FROM diversos WHERE record_id = " + nome).Tables[0];
                                        if (dtCliente.Rows.Count > 0)
                                        {
                                            Ge_23_23.ge_23_00.txtCgc.Text = dtCliente.Rows[0]["cgc_cic"].ToString();
                                            Ge_23_23.ge_23_00.txtCgc_Validating(Ge_23_23.ge_23_00.txtCgc, new CancelEventArgs());
                                        }
                                    }
                                }

                                // With more than one repetition, btnFechaPedido_Click is invoked
                                // on the sales form for each pass without user action; a single
                                // repetition leaves that step to the user.
                                if (Convert.ToInt32(txtRepetir.Text) > 1)
                                {
                                    Ge_23_23.ge_23_00.btnFechaPedido_Click(new Object(), new EventArgs());
                                }
                                #endregion
                            }
                            #endregion
                        }
                        else
                        {
                            // Compra with Pedido groups into the purchase form when it is open,
                            // after a confirmation asked on every pass; when it is not open, a new
                            // one is shown and this window minimises without grouping anything in
                            // this pass.
                            if (rbPedido.Checked)
                            {
                                verifica_form2("Oc_02_00");
                                if (!abrir)
                                {
                                    if (DialogResult.Yes == MessageBox.Show("Deseja criar o pedido ?", "Atenção...", MessageBoxButtons.YesNo, MessageBoxIcon.Question))
                                        AgrupaPedidoCompra();
                                }
                                else
                                {
                                    compras.Oc_02_00 f_Compra = new compras.Oc_02_00();
                                    f_Compra.Show();
                                    this.Activate();
                                    this.WindowState = FormWindowState.Minimized;
                                }
                            }
                            else if (rbNota.Checked)
                            {
                                // Nota mode copies note items into a new order on the sales form,
                                // asking for confirmation on every pass regardless of the repeat
                                // count.
                                verifica_form2("Ge_23_23");
                                if (!abrir)
                                {
                                    if (DialogResult.Yes == MessageBox.Show("Deseja criar o pedido ?", "Atenção...", MessageBoxButtons.YesNo, MessageBoxIcon.Question))
                                    {
                                        //STATUS RETIRA O PEDIDO OBJETO DE LOCK
                                        if (!string.IsNullOrEmpty(Ge_23_23.ge_23_00.txtPedido.Text))
                                        {
                                            // Runs only when the sales form holds an order number,
                                            // which goes into the statement as written, before
                                            // btnNovoPedido_Click replaces that order.
                                            Mestre.classes.comandos_sql con = new Mestre.classes.comandos_sql();
                                            con.RetornaUpdate("UPDATE pedido SET em_uso = false "
                                                + " WHERE uso = 1 AND empresa_id = " + Empresa
                                                + " AND pedido = " + Ge_23_23.ge_23_00.txtPedido.Text);
                                        }

                                        //ATRIBUI VERDADEIRO PARA A VARIÁVEL DE AGRUPAMENTO
                                        Ge_23_23.ge_23_00.agrupamento = true;
                                        Ge_23_23.ge_23_00.btnNovoPedido_Click(sender, e);
                                        Ge_23_23.ge_23_00.agrupamento = false;

                                        //PEDIDO_BINDING
                                        Ge_23_23.ge_23_00.pedidoBindingSource.AddNew();
                                        ((DataRowView)Ge_23_23.ge_23_00.pedidoBindingSource.Current)["empresa_id"] = Ge_23_23.ge_23_00.Empresa_id;
                                        ((DataRowView)Ge_23_23.ge_23_00.pedidoBindingSource.Current)["uso"] = 1;
                                        ((DataRowView)Ge_23_23.ge_23_00.pedidoBindingSource.Current)["pedido"] = 0;
                                        ((DataRowView)Ge_23_23.ge_23_00.pedidoBindingSource.Current)["itens"] = 0;
                                        ((DataRowView)Ge_23_23.ge_23_00.pedidoBindingSource.Current)["cliente_id"] = Ge_23_23.ge_23_00.Cliente_id;
                                        ((DataRowView)Ge_23_23.ge_23_00.pedidoBindingSource.Current)["situacao"] = false;
                                        ((DataRowView)Ge_23_23.ge_23_00.pedidoBindingSource.Current)["emissao"] = DateTime.Now;
                                        ((DataRowView)Ge_23_23.ge_23_00.pedidoBindingSource.Current)["entrega"] = DateTime.Now;
                                        ((DataRowView)Ge_23_23.ge_23_00.pedidoBindingSource.Current)["vendedor"] = Ge_23_23.ge_23_00.NVendedor;
                                        ((DataRowView)Ge_23_23.ge_23_00.pedidoBindingSource.Current)["em_uso"] = false;
                                        ((DataRowView)Ge_23_23.ge_23_00.pedidoBindingSource.Current)["pedido_original"] = 0;
                                        ((DataRowView)Ge_23_23.ge_23_00.pedidoBindingSource.Current)["status"] = true;
                                        ((DataRowView)Ge_23_23.ge_23_00.pedidoBindingSource.Current)["lancamento"] = DateTime.Now;
                                        ((DataRowView)Ge_23_23.ge_23_00.pedidoBindingSource.Current)["caixa"] = false;
                                        ((DataRowView)Ge_23_23.ge_23_00.pedidoBindingSource.Current)["tipo"] = 1;
                                        ((DataRowView)Ge_23_23.ge_23_00.pedidoBindingSource.Current)["destino"] = 1;
                                        ((DataRowView)Ge_23_23.ge_23_00.pedidoBindingSource.Current)["transferencia"] = 0;
                                        ((DataRowView)Ge_23_23.ge_23_00.pedidoBindingSource.Current)["transporte_id"] = 0;
                                        ((DataRowView)Ge_23_23.ge_23_00.pedidoBindingSource.Current)["possui_cupom"] = false;
                                        ((DataRowView)Ge_23_23.ge_23_00.pedidoBindingSource.Current)["possui_nota"] = false;
                                        ((DataRowView)Ge_23_23.ge_23_00.pedidoBindingSource.Current)["nrocomum"] = -1;
                                        ((DataRowView)Ge_23_23.ge_23_00.pedidoBindingSource.Current)["n_os"] = 0;
                                        ((DataRowView)Ge_23_23.ge_23_00.pedidoBindingSource.Current)["atualizou_estoque"] = false;
                                        ((DataRowView)Ge_23_23.ge_23_00.pedidoBindingSource.Current)["plano_pagamento_id"] = 0;
                                        // The header mirrors the one Pedido() writes for sales,
                                        // except that the client is always the sales form's
                                        // Cliente_id and pedido_original is always 0.
                                        Ge_23_23.ge_23_00.pedidoBindingSource.EndEdit();

                                        // Every listed note number, in list order and including
                                        // repeats, for the footer text added after the items.
                                        List<int> notas = new List<int>();

                                        //pedido_item
                                        for (int j = 0; j < dsPedido.Rows.Count; j++)
                                        {
                                            notas.Add(Convert.ToInt32(dsPedido.Rows[j]["nota"]));
                                            // dts3.nota_item is a scratch table refilled per note
                                            // with its uso 7 items plus the stock's cfo_saida;
                                            // unlike the sales path, a repeated list row is read
                                            // again.
                                            dts3.nota_item.Clear();
                                            dts3.nota_item.Merge(sql_.RetornaDataSet(
                                            "SELECT ni.*, e.cfo_saida "
                                           + " FROM nota_item ni, estoque e "
                                           + "WHERE e.record_id = ni.estoque_id AND ni.empresa_id= " + Empresa
                                           + " AND ni.uso = 7 AND ni.nota =  " + dsPedido.Rows[j]["nota"].ToString()
                                           + " ORDER BY item ").Tables[0]);

                                            for (int k = 0; k < dts3.nota_item.Rows.Count; k++)
                                            {
                                                Ge_23_23.ge_23_00.grid1.EndEdit();
                                                itemExist = false;
                                                //Verica se item existe no grid
                                                if (ckAgrupa.Checked)
                                                {
                                                    if (Ge_23_23.ge_23_00.grid1.RowCount != 0)
                                                    {
                                                        // Merging here has no tipo exception: every grid row
                                                        // with the same code gets the note quantity times
                                                        // the factor added.
                                                        for (int i2 = 0; i2 < Ge_23_23.ge_23_00.grid1.RowCount; i2++)
                                                        {
                                                            if (Ge_23_23.ge_23_00.grid1.Rows[i2].Cells["codigo"].Value.ToString().Trim() == dts3.nota_item.Rows[k]["codigo"].ToString().Trim())
                                                            {
                                                                Ge_23_23.ge_23_00.grid1.Rows[i2].Cells["quantidade"].Value = Convert.ToDouble(Ge_23_23.ge_23_00.grid1.Rows[i2].Cells["quantidade"].Value) + Convert.ToDouble(dts3.nota_item.Rows[k]["quantidade"]) * Convert.ToDouble(dsPedido.Rows[j]["fator"]);
                                                                itemExist = true;
                                                            }
                                                        }
                                                        Ge_23_23.ge_23_00.totalpedido();
                                                    }
                                                }

                                                if (!itemExist)
                                                {
                                                    List<string> list = new List<string>();
                                                    for (int cf = 0; cf < dtCFOPs.Rows.Count; cf++)
                                                    {
                                                        list.Add(dtCFOPs.Rows[cf]["cfop"].ToString());
                                                    }

                                                    double quantidade = (double)dts3.nota_item.Rows[k]["quantidade"] * (int)dsPedido.Rows[j]["fator"];

                                                    // The exclusion test uses the note item's cfo, while
                                                    // the new line's cfo is the stock's cfo_saida.
                                                    // quantidade is note quantity times the factor and
                                                    // total is note quantity times unitario, e.g. 2
                                                    // units at 10 with factor 3 give quantidade 6 and
                                                    // total 20; tipo is fixed at 1 with operacao false.
                                                    if (!list.Contains(dts3.nota_item.Rows[k]["cfo"].ToString()))
                                                    {
                                                        //Insere dados no grid
                                                        Ge_23_23.ge_23_00.dts4.pedido.Rows[0]["itens"] = (short)Ge_23_23.ge_23_00.dts4.pedido.Rows[0]["itens"] + 1;
                                                        //Criar nova linha
                                                        Ge_23_23.ge_23_00.pedido_itemBindingSource.AddNew();
                                                        ((DataRowView)Ge_23_23.ge_23_00.pedido_itemBindingSource.Current)["empresa_id"] = Empresa;
                                                        ((DataRowView)Ge_23_23.ge_23_00.pedido_itemBindingSource.Current)["uso"] = 1;
                                                        ((DataRowView)Ge_23_23.ge_23_00.pedido_itemBindingSource.Current)["pedido"] = ((DataTable)Ge_23_23.ge_23_00.dts4.pedido).Rows[0]["pedido"];
                                                        ((DataRowView)Ge_23_23.ge_23_00.pedido_itemBindingSource.Current)["item"] = (short)((DataTable)Ge_23_23.ge_23_00.dts4.pedido).Rows[0]["itens"];
                                                        ((DataRowView)Ge_23_23.ge_23_00.pedido_itemBindingSource.Current)["codigo"] = dts3.nota_item.Rows[k]["codigo"];
                                                        ((DataRowView)Ge_23_23.ge_23_00.pedido_itemBindingSource.Current)["quantidade"] = Convert.ToDouble(dts3.nota_item.Rows[k]["quantidade"]) * Convert.ToInt32(dsPedido.Rows[j]["fator"]);
                                                        ((DataRowView)Ge_23_23.ge_23_00.pedido_itemBindingSource.Current)["atualizou_estoque"] = false;
                                                        ((DataRowView)Ge_23_23.ge_23_00.pedido_itemBindingSource.Current)["unitario"] = dts3.nota_item.Rows[k]["unitario"];
                                                        ((DataRowView)Ge_23_23.ge_23_00.pedido_itemBindingSource.Current)["unidade"] = dts3.nota_item.Rows[k]["unidade"];
                                                        ((DataRowView)Ge_23_23.ge_23_00.pedido_itemBindingSource.Current)["produto"] = dts3.nota_item.Rows[k]["produto"];
                                                        ((DataRowView)Ge_23_23.ge_23_00.pedido_itemBindingSource.Current)["tipo_produto"] = dts3.nota_item.Rows[k]["tipo_produto"];
                                                        ((DataRowView)Ge_23_23.ge_23_00.pedido_itemBindingSource.Current)["status"] = true;
                                                        ((DataRowView)Ge_23_23.ge_23_00.pedido_itemBindingSource.Current)["marca"] = dts3.nota_item.Rows[k]["marca"];
                                                        ((DataRowView)Ge_23_23.ge_23_00.pedido_itemBindingSource.Current)["unidade_nro"] = dts3.nota_item.Rows[k]["unidade_nro"];
                                                        ((DataRowView)Ge_23_23.ge_23_00.pedido_itemBindingSource.Current)["desconto"] = "0,00";
                                                        ((DataRowView)Ge_23_23.ge_23_00.pedido_itemBindingSource.Current)["teto"] = 0;
                                                        ((DataRowView)Ge_23_23.ge_23_00.pedido_itemBindingSource.Current)["estoque_id"] = dts3.nota_item.Rows[k]["estoque_id"];
                                                        ((DataRowView)Ge_23_23.ge_23_00.pedido_itemBindingSource.Current)["tipo"] = 1;
                                                        ((DataRowView)Ge_23_23.ge_23_00.pedido_itemBindingSource.Current)["operacao"] = false;
                                                        ((DataRowView)Ge_23_23.ge_23_00.pedido_itemBindingSource.Current)["custo"] = false;
                                                        ((DataRowView)Ge_23_23.ge_23_00.pedido_itemBindingSource.Current)["despesa"] = 0;
                                                        ((DataRowView)Ge_23_23.ge_23_00.pedido_itemBindingSource.Current)["decimaisq"] = 0;
                                                        ((DataRowView)Ge_23_23.ge_23_00.pedido_itemBindingSource.Current)["decimaisu"] = 0;
                                                        ((DataRowView)Ge_23_23.ge_23_00.pedido_itemBindingSource.Current)["tabela"] = 0;
                                                        ((DataRowView)Ge_23_23.ge_23_00.pedido_itemBindingSource.Current)["grade"] = 0;
                                                        ((DataRowView)Ge_23_23.ge_23_00.pedido_itemBindingSource.Current)["produto_id"] = dts3.nota_item.Rows[k]["estoque_id"];
                                                        ((DataRowView)Ge_23_23.ge_23_00.pedido_itemBindingSource.Current)["total"] = Convert.ToDouble(dts3.nota_item.Rows[k]["quantidade"]) * Convert.ToDouble(dts3.nota_item.Rows[k]["unitario"]);
                                                        ((DataRowView)Ge_23_23.ge_23_00.pedido_itemBindingSource.Current)["icmsv"] = dts3.nota_item.Rows[k]["icms"];
                                                        ((DataRowView)Ge_23_23.ge_23_00.pedido_itemBindingSource.Current)["aliquota"] = dts3.nota_item.Rows[k]["icms_percentual"];
                                                        ((DataRowView)Ge_23_23.ge_23_00.pedido_itemBindingSource.Current)["cfo"] = dts3.nota_item.Rows[k]["cfo_saida"];
                                                        ((DataRowView)Ge_23_23.ge_23_00.pedido_itemBindingSource.Current)["pis"] = dts3.nota_item.Rows[k]["aliquota_pis"];
                                                        ((DataRowView)Ge_23_23.ge_23_00.pedido_itemBindingSource.Current)["cofins"] = dts3.nota_item.Rows[k]["aliquota_cofins"];
                                                        ((DataRowView)Ge_23_23.ge_23_00.pedido_itemBindingSource.Current)["imp_vii"] = 0;
                                                        ((DataRowView)Ge_23_23.ge_23_00.pedido_itemBindingSource.Current)["ipi"] = dts3.nota_item.Rows[k]["ipi_percentual"];
                                                        ((DataRowView)Ge_23_23.ge_23_00.pedido_itemBindingSource.Current)["icms_percentual"] = dts3.nota_item.Rows[k]["icms_percentual"];
                                                        ((DataRowView)Ge_23_23.ge_23_00.pedido_itemBindingSource.Current)["observacao"] = "";
                                                        ((DataRowView)Ge_23_23.ge_23_00.pedido_itemBindingSource.Current)["cf_codigo"] = dts3.nota_item.Rows[k]["ncm"];
                                                        // Commits the line, enables the sales form's buttons
                                                        // and refreshes its total; colorir_grid is not
                                                        // called on this path.
                                                        Ge_23_23.ge_23_00.pedido_itemBindingSource.EndEdit();
                                                        Ge_23_23.ge_23_00.btnOrcamento.Enabled = true;
                                                        Ge_23_23.ge_23_00.btnFechaPedido.Enabled = true;
                                                        Ge_23_23.ge_23_00.totalpedido();
                                                    }
                                                }
                                            }
                                        }

                                        // Appends the note list to the footer, preceded by a
                                        // carriage return when the footer already has text; e.g.
                                        // notes 101 and 102 add 'Referente às Notas Fiscais 101,
                                        // 102.'
                                        if (notas.Count > 0)
                                                Ge_23_23.ge_23_00.txtRodapePedido.Text = Ge_23_23.ge_23_00.txtRodapePedido.Text + (Ge_23_23.ge_23_00.txtRodapePedido.Text.Length > 0 ? "\r" : "") + "Referente às Notas Fiscais " + String.Join(", ",notas).Trim() + ".";
                                    }
                                }
                            }
                        }
                    }

                    // Clears the flag set at the start of the run and re-enables the button for
                    // the next run.
                    if (rbVenda.Checked)
                    {
                        Ge_23_23.ge_23_00.gerando_pedido_agrupamento = false;
                    }
                    btnAgrupar.Enabled = true;
                }
            }

            /// <summary>
            /// Copies the listed purchase orders into a new order on the purchase form: Novo()
            /// starts it, each distinct order's uso 7 items are read with stock data joined by
            /// estoque_id, and each item is merged into a matching grid row or added as a numbered
            /// line. Totals and the custo tab are refreshed after each order.
            /// </summary>
            private void AgrupaPedidoCompra()
            {
                // Line numbers for the new order, starting at 1 and raised only when a line is
                // added, not on merges.
                int item = 1;

                compras.Oc_01_00.oc_01_00.Novo();
                List<int> pedidos_lidos = new List<int>();

                //pedido_item
                for (int j = 0; j < dsPedido.Rows.Count; j++)
                {
                    // A repeated order number is skipped, so its items are copied once with the
                    // factor of its first list row.
                    if (pedidos_lidos.Contains(Convert.ToInt32(dsPedido.Rows[j]["pedido"])))
                        continue;
                    pedidos_lidos.Add(Convert.ToInt32(dsPedido.Rows[j]["pedido"]));
                    dts4.pedido_item.Clear();
                    dts4.pedido_item.Merge(sql_.RetornaDataSet(
                     "SELECT p.*,(p.quantidade*p.unitario) AS total,e.icmsv,e.aliquota "
                   + " FROM pedido_item p, estoque e "
                   + "WHERE p.empresa_id=" + Empresa
                   + " AND p.uso in (7) AND p.pedido=" + dsPedido.Rows[j]["pedido"].ToString() + " AND p.estoque_id = e.record_id  "
                   + " ORDER BY item ").Tables[0]);


                    for (int k = 0; k < dts4.pedido_item.Rows.Count; k++)
                    {
                        compras.Oc_01_00.oc_01_00.grid1.EndEdit();
                        itemExist = false;
                        //Verica se item existe no grid
                        if (ckAgrupa.Checked)
                        {
                            if (compras.Oc_01_00.oc_01_00.grid1.RowCount != 0)
                            {
                                for (int i2 = 0; i2 < compras.Oc_01_00.oc_01_00.grid1.RowCount; i2++)
                                {
                                    // Merging here works in whole numbers: both quantities go
                                    // through Convert.ToInt32, which rounds halves to even, so
                                    // grid 3 plus an item of 2.5 at factor 2 gives 3 + 2*2 = 7.
                                    // The item's desconto is added to the row's without the
                                    // factor.
                                    if (compras.Oc_01_00.oc_01_00.grid1.Rows[i2].Cells["codigo"].Value.ToString().Trim() == dts4.pedido_item.Rows[k]["codigo"].ToString().Trim())
                                    {
                                        compras.Oc_01_00.oc_01_00.grid1.Rows[i2].Cells["quantidade"].Value = Convert.ToInt32(compras.Oc_01_00.oc_01_00.grid1.Rows[i2].Cells["quantidade"].Value) + Convert.ToInt32(dts4.pedido_item.Rows[k]["quantidade"]) * Convert.ToInt32(dsPedido.Rows[j]["fator"]);
                                        compras.Oc_01_00.oc_01_00.grid1.Rows[i2].Cells["desconto"].Value = Convert.ToInt32(compras.Oc_01_00.oc_01_00.grid1.Rows[i2].Cells["desconto"].Value) + Convert.ToInt32(dts4.pedido_item.Rows[k]["desconto"]);
                                        itemExist = true;
                                    }
                                }
                            }
                        }

                        if (!itemExist)
                        {
                            // The new line keeps the source's discount, operacao, tax fields and
                            // cfo, with pedido 0, tipo 1 and custo true; its quantity is the
                            // source quantity times the factor.
                            compras.Oc_01_00.oc_01_00.pedido_itemBindingSource.AddNew();
                            ((DataRowView)compras.Oc_01_00.oc_01_00.pedido_itemBindingSource.Current)["empresa_id"] = dts4.pedido_item.Rows[k]["empresa_id"];
                            ((DataRowView)compras.Oc_01_00.oc_01_00.pedido_itemBindingSource.Current)["uso"] = 1;
                            ((DataRowView)compras.Oc_01_00.oc_01_00.pedido_itemBindingSource.Current)["pedido"] = 0;
                            ((DataRowView)compras.Oc_01_00.oc_01_00.pedido_itemBindingSource.Current)["item"] = item;
                            ((DataRowView)compras.Oc_01_00.oc_01_00.pedido_itemBindingSource.Current)["codigo"] = dts4.pedido_item.Rows[k]["codigo"];
                            ((DataRowView)compras.Oc_01_00.oc_01_00.pedido_itemBindingSource.Current)["quantidade"] = (double)dts4.pedido_item.Rows[k]["quantidade"] * (int)dsPedido.Rows[j]["fator"];
                            ((DataRowView)compras.Oc_01_00.oc_01_00.pedido_itemBindingSource.Current)["atualizou_estoque"] = false;
                            ((DataRowView)compras.Oc_01_00.oc_01_00.pedido_itemBindingSource.Current)["unitario"] = dts4.pedido_item.Rows[k]["unitario"];
                            ((DataRowView)compras.Oc_01_00.oc_01_00.pedido_itemBindingSource.Current)["unidade"] = dts4.pedido_item.Rows[k]["unidade"];
                            ((DataRowView)compras.Oc_01_00.oc_01_00.pedido_itemBindingSource.Current)["produto"] = dts4.pedido_item.Rows[k]["produto"];
                            ((DataRowView)compras.Oc_01_00.oc_01_00.pedido_itemBindingSource.Current)["tipo_produto"] = dts4.pedido_item.Rows[k]["tipo_produto"];
                            ((DataRowView)compras.Oc_01_00.oc_01_00.pedido_itemBindingSource.Current)["status"] = true;
                            ((DataRowView)compras.Oc_01_00.oc_01_00.pedido_itemBindingSource.Current)["marca"] = dts4.pedido_item.Rows[k]["marca"];
                            ((DataRowView)compras.Oc_01_00.oc_01_00.pedido_itemBindingSource.Current)["unidade_nro"] = dts4.pedido_item.Rows[k]["unidade_nro"];
                            ((DataRowView)compras.Oc_01_00.oc_01_00.pedido_itemBindingSource.Current)["desconto"] = dts4.pedido_item.Rows[k]["desconto"];
                            ((DataRowView)compras.Oc_01_00.oc_01_00.pedido_itemBindingSource.Current)["teto"] = dts4.pedido_item.Rows[k]["teto"];
                            ((DataRowView)compras.Oc_01_00.oc_01_00.pedido_itemBindingSource.Current)["estoque_id"] = dts4.pedido_item.Rows[k]["estoque_id"];
                            ((DataRowView)compras.Oc_01_00.oc_01_00.pedido_itemBindingSource.Current)["tipo"] = 1;
                            ((DataRowView)compras.Oc_01_00.oc_01_00.pedido_itemBindingSource.Current)["operacao"] = dts4.pedido_item.Rows[k]["operacao"];
                            ((DataRowView)compras.Oc_01_00.oc_01_00.pedido_itemBindingSource.Current)["custo"] = true;
                            ((DataRowView)compras.Oc_01_00.oc_01_00.pedido_itemBindingSource.Current)["despesa"] = 0;
                            ((DataRowView)compras.Oc_01_00.oc_01_00.pedido_itemBindingSource.Current)["decimaisq"] = dts4.pedido_item.Rows[k]["decimaisq"];
                            ((DataRowView)compras.Oc_01_00.oc_01_00.pedido_itemBindingSource.Current)["decimaisu"] = dts4.pedido_item.Rows[k]["decimaisu"];
                            ((DataRowView)compras.Oc_01_00.oc_01_00.pedido_itemBindingSource.Current)["tabela"] = 0;
                            ((DataRowView)compras.Oc_01_00.oc_01_00.pedido_itemBindingSource.Current)["grade"] = dts4.pedido_item.Rows[k]["grade"];
                            ((DataRowView)compras.Oc_01_00.oc_01_00.pedido_itemBindingSource.Current)["produto_id"] = dts4.pedido_item.Rows[k]["produto_id"];
                            ((DataRowView)compras.Oc_01_00.oc_01_00.pedido_itemBindingSource.Current)["cfo"] = dts4.pedido_item.Rows[k]["cfo"];
                            ((DataRowView)compras.Oc_01_00.oc_01_00.pedido_itemBindingSource.Current)["pis"] = dts4.pedido_item.Rows[k]["pis"];
                            ((DataRowView)compras.Oc_01_00.oc_01_00.pedido_itemBindingSource.Current)["cofins"] = dts4.pedido_item.Rows[k]["cofins"];
                            ((DataRowView)compras.Oc_01_00.oc_01_00.pedido_itemBindingSource.Current)["imp_vii"] = dts4.pedido_item.Rows[k]["imp_vii"];
                            ((DataRowView)compras.Oc_01_00.oc_01_00.pedido_itemBindingSource.Current)["ipi"] = dts4.pedido_item.Rows[k]["ipi"];
                            compras.Oc_01_00.oc_01_00.pedido_itemBindingSource.EndEdit();
                            item++;
                        }
                    }
                    // After each order's items, recomputes item totals, enables new-product entry
                    // and copies Oc_02_00's grid total into Oc_01_00's label; tabCusto is added
                    // back to the order's tab control when missing.
                    compras.Oc_01_00.oc_01_00.CalculaTotalItem_a_item();
                    compras.Oc_01_00.oc_01_00.tbrNovoProduto.Enabled = true;
                    compras.Oc_01_00.oc_01_00.lblTotal.Text = compras.Oc_02_00.oc_02_00.TotalGrid();
                    compras.Oc_02_00.oc_02_00.TotaisGerais();
                    compras.Oc_02_00.oc_02_00.tbrFechar.Enabled = true;
                    if (!compras.Oc_02_00.oc_02_00.tabPedido.TabPages.Contains(compras.Oc_02_00.oc_02_00.tabCusto))
                        compras.Oc_02_00.oc_02_00.tabPedido.TabPages.Add(compras.Oc_02_00.oc_02_00.tabCusto);
                }
            }
            #endregion


            /// <summary>
            /// Creates the header row of the new sales order on the sales form and does nothing
            /// outside sales mode. It runs before any line is added, since each line takes its
            /// pedido and item number from the first row of that form's pedido table.
            /// </summary>
            private void Pedido()
            {
                if (rbVenda.Checked)
                {
                    //SOMENTE PEDIDO BINDING
                    Ge_23_23.ge_23_00.pedidoBindingSource.AddNew();

                    ((DataRowView)Ge_23_23.ge_23_00.pedidoBindingSource.Current)["empresa_id"] = Ge_23_23.ge_23_00.Empresa_id;
                    ((DataRowView)Ge_23_23.ge_23_00.pedidoBindingSource.Current)["uso"] = 1;
                    ((DataRowView)Ge_23_23.ge_23_00.pedidoBindingSource.Current)["pedido"] = 0;
                    ((DataRowView)Ge_23_23.ge_23_00.pedidoBindingSource.Current)["itens"] = 0;
                    // One repetition uses the client currently on the sales form; more than one
                    // uses the client of the first listed row, e.g. with txtRepetir 3 every header
                    // gets dsPedido.Rows[0]'s cliente_id.
                    if(Convert.ToInt32(txtRepetir.Text) == 1)
                    {
                        ((DataRowView)Ge_23_23.ge_23_00.pedidoBindingSource.Current)["cliente_id"] = Ge_23_23.ge_23_00.Cliente_id;
                    }
                    else
                    {
                        ((DataRowView)Ge_23_23.ge_23_00.pedidoBindingSource.Current)["cliente_id"] = dsPedido.Rows[0]["cliente_id"];
                    }
                    ((DataRowView)Ge_23_23.ge_23_00.pedidoBindingSource.Current)["situacao"] = false;
                    ((DataRowView)Ge_23_23.ge_23_00.pedidoBindingSource.Current)["emissao"] = DateTime.Now;
                    ((DataRowView)Ge_23_23.ge_23_00.pedidoBindingSource.Current)["entrega"] = DateTime.Now;
                    ((DataRowView)Ge_23_23.ge_23_00.pedidoBindingSource.Current)["vendedor"] = Ge_23_23.ge_23_00.NVendedor;
                    ((DataRowView)Ge_23_23.ge_23_00.pedidoBindingSource.Current)["em_uso"] = false;

                    // For these two company ids pedido_original records the header's position in
                    // the run as 'n/total', e.g. the second of three headers gets '2/3'; other
                    // companies store 0.
                    if (Empresa == 54 || Empresa == 246339)
                    {
                        ((DataRowView)Ge_23_23.ge_23_00.pedidoBindingSource.Current)["pedido_original"] = conta_pedidos + "/" + txtRepetir.Text;
                    }
                    else
                    {
                        ((DataRowView)Ge_23_23.ge_23_00.pedidoBindingSource.Current)["pedido_original"] = 0;
                    }

                    ((DataRowView)Ge_23_23.ge_23_00.pedidoBindingSource.Current)["status"] = true;
                    ((DataRowView)Ge_23_23.ge_23_00.pedidoBindingSource.Current)["lancamento"] = DateTime.Now;
                    ((DataRowView)Ge_23_23.ge_23_00.pedidoBindingSource.Current)["caixa"] = false;
                    ((DataRowView)Ge_23_23.ge_23_00.pedidoBindingSource.Current)["tipo"] = 1;
                    ((DataRowView)Ge_23_23.ge_23_00.pedidoBindingSource.Current)["destino"] = 1;
                    ((DataRowView)Ge_23_23.ge_23_00.pedidoBindingSource.Current)["transferencia"] = 0;
                    ((DataRowView)Ge_23_23.ge_23_00.pedidoBindingSource.Current)["transporte_id"] = 0;
                    ((DataRowView)Ge_23_23.ge_23_00.pedidoBindingSource.Current)["possui_cupom"] = false;
                    ((DataRowView)Ge_23_23.ge_23_00.pedidoBindingSource.Current)["possui_nota"] = false;
                    ((DataRowView)Ge_23_23.ge_23_00.pedidoBindingSource.Current)["nrocomum"] = -1;
                    ((DataRowView)Ge_23_23.ge_23_00.pedidoBindingSource.Current)["n_os"] = 0;
                    ((DataRowView)Ge_23_23.ge_23_00.pedidoBindingSource.Current)["atualizou_estoque"] = false;
                    ((DataRowView)Ge_23_23.ge_23_00.pedidoBindingSource.Current)["plano_pagamento_id"] = 0;
                    Ge_23_23.ge_23_00.pedidoBindingSource.EndEdit();

                    // Advances the sequence for the next header of the same run.
                    this.conta_pedidos++;
                }
            }

        #region MUDANÇA DE MODULO E REBINDS
            /// <summary>
            /// Opens a search dialog for the active mode: the sales search (Ge_18_00) for Venda,
            /// followed by a Tab key press that moves focus on, or the purchase search (Oc_03_00)
            /// for Compra; both receive this form's name.
            /// </summary>
            private void btnPedido_Click(object sender, EventArgs e)
            {
                if (rbVenda.Checked)
                {
                    Ge_18_00 f_Pesquisa1 = new Ge_18_00("Ge_22_00", "pedido");
                    f_Pesquisa1.mostrar_selecionado = true;
                    f_Pesquisa1.ShowDialog();
                    SendKeys.Send("{TAB}");
                }
                else
                {
                    compras.Oc_03_00 f_Pesquisa2 = new compras.Oc_03_00(1, this.Name);
                    f_Pesquisa2.ShowDialog();
                }
            }
        #endregion

        /// <summary>
        /// Deletes the row at the grid's current position after committing pending edits; the
        /// button is enabled only after a row has been added. When no rows remain, Remover and
        /// Agrupar are disabled again, and the total is recomputed either way.
        /// </summary>
        private void btnRemove_Click(object sender, EventArgs e)
        {
            grid31.EndEdit();                
            dsPedidosBindingSource.EndEdit();
            ((DataRowView)dsPedidosBindingSource.Current).Delete();
            dsPedidosBindingSource.EndEdit();
            if (grid31.RowCount == 0)
            {
                btnRemove.Enabled = false;
                btnAgrupar.Enabled = false;
            }
            SomaPedidos();
        }

        /// <summary>
        /// Shows the help window for this form's name modally and closes it once it is dismissed.
        /// </summary>
        private void pictureBox_helpControles_Click(object sender, EventArgs e)
        {
            padrao.Ge_61_00 f_help = new padrao.Ge_61_00( this.Name);
            f_help.ShowDialog();
            f_help.Close();
        }

        /// <summary>
        /// Clicking Venda empties the scratch pedido and pedido_item tables of dts4; the rows
        /// listed in dsPedido stay.
        /// </summary>
        private void rbVenda_Click(object sender, EventArgs e)
        {
            this.dts4.pedido.Rows.Clear();
            this.dts4.pedido_item.Rows.Clear();
        }

        /// <summary>
        /// Shows the CFOP exclusion panel over the grid; picFecharCFOP hides it again.
        /// </summary>
        private void tbrCFOP_Click(object sender, EventArgs e)
        {
            pnCFOP.Visible = true;
        }

        private void picFecharCFOP_Click(object sender, EventArgs e)
        {
            pnCFOP.Visible = false;
        }

        /// <summary>
        /// Accepts the typed code only when Convert.ToInt32 can read it and it is exactly four
        /// characters after trimming; e.g. '5910' passes while '591' and 'A910' show the error.
        /// Both checks fail into the same catch, and nothing is added.
        /// </summary>
        private void btnAddCFOP_Click(object sender, EventArgs e)
        {
            try
            {
                int charTester = Convert.ToInt32(txtAddCFOP.Text);
                if (txtAddCFOP.Text.Trim().Length != 4)
                {
                    throw new Exception();
                }
            }
            catch (Exception)
            {
                MessageBox.Show("CFOP inválida", "Atenção!", MessageBoxButtons.OK, MessageBoxIcon.Asterisk);
                return;
            }

            AddCFOP(txtAddCFOP.Text);
        }

        /// <summary>
        /// Appends the trimmed code to dtCFOPs without checking for repeats; a duplicate has no
        /// extra effect on filtering, since the test is list membership.
        /// </summary>
        public void AddCFOP(String cfop)
        {
            DataRow rowCFOP = this.dtCFOPs.NewRow();
            rowCFOP["cfop"] = cfop.Trim();
            this.dtCFOPs.Rows.Add(rowCFOP);
        }

        /// <summary>
        /// A click in the remove-image column deletes the row at the binding source's current
        /// position.
        /// </summary>
        private void gridCFOP_CellClick(object sender, DataGridViewCellEventArgs e)
        {
            if (colRemCFOP.Index == e.ColumnIndex)
            {
                ((DataRowView)bsCFOPs.Current).Delete();
            }
        }

        /// <summary>
        /// Enter in the number box inserts as if Inserir was clicked; btnInserir_Click also calls
        /// this with a synthetic Enter to add linked orders.
        /// </summary>
        private void txtPedido_PreviewKeyDown(object sender, PreviewKeyDownEventArgs e)
        {
            if (e.KeyCode == Keys.Return)
            {
                btnInserir_Click(this.btnInserir, new EventArgs());
            }
        }

        /// <summary>
        /// Handles CheckedChanged of Pedido and Nota; Ped. Orig. has no handler of its own, so its
        /// branch runs only from these two buttons' events. Any change empties the list and selects
        /// the number box for new input.
        /// </summary>
        private void rbPedido_CheckedChanged(object sender, EventArgs e)
        {
            dsPedido.Rows.Clear();
            this.txtPedido.Focus();
            this.txtPedido.SelectionStart = 0;
            this.txtPedido.SelectAll();

            // Pedido and Ped. Orig. re-enable Venda and select it; Nota forces Compra and disables
            // Venda, shows the nota column and relabels the number box, which routes Nota through
            // the note lookup and the note grouping.
            if (rbPedido.Checked)
            {
                rbVenda.Checked = true;
                rbVenda.Enabled = true;
                label3.Text = "Pedido";
                this.nota.Visible = false;
                label1.Text = "Nº Pedido";
            }
            else if (rbNota.Checked)
            {
                rbCompra.Checked = true;
                rbVenda.Enabled = false;
                label3.Text = "Nota";
                this.nota.Visible = true;
                label1.Text = "Nº Nota";
            }
            else if (rbPedidoOriginal.Checked)
            {
                rbVenda.Checked = true;
                rbVenda.Enabled = true;
                label3.Text = "Ped. Orig.";
                this.nota.Visible = false;
                label1.Text = "Nº Pedido";
            }
        }

        /// <summary>
        /// Left empty; start-up work happens in Ge_22_00_Shown.
        /// </summary>
        private void Ge_22_00_Load(object sender, EventArgs e)
        {

        }
    }
}
