/*
 * Handles the order-level discount box and the per-column clicks of the item grid on the Ge_23_23
 * order form. When the percentage box loses focus, the value is checked against one of three
 * company discount modes: a company ceiling, anything under 100 percent, or the seller's own
 * limit. If the value fails, a Pa_20_00 authorization dialog decides, and an accepted value is
 * written back as an amount before totalpedido recomputes the totals. Clicks on grid1 are
 * dispatched by column: deleting an item also drops its lot and ingredient rows and renumbers the
 * rest, while other columns open cost-center, referenced-note, rule, lot, item-discount and
 * structure dialogs. Both handlers share form state such as dts4, dtProdutosLote, dtIngrediente
 * and the discount flags, and each grid click ends by recomputing totals and committing pending
 * edits.
 */
#region Using

using System;
using System.Collections.Generic;
using System.Data;
using System.Drawing;
using System.Linq;
using System.Windows.Forms;
using System.Media;
using System.Net.Mail;
using System.Drawing.Design;
using CrystalDecisions.CrystalReports.Engine;
using CrystalDecisions.ReportSource;
using Mestre;
using Meus_Controles;
using CrystalDecisions.Windows.Forms;
using financeiro;
using dataset;
using padrao;
using estoque;
using Npgsql;
using nota;
using compras;

#endregion

namespace financeiro
{
    #region Classe Ge_23_23
    public partial class Ge_23_23 : Form_pai2
    {
        // === EVENTOS DE DESCONTO ===

        public void txtDescPerc_Validating(object sender, System.ComponentModel.CancelEventArgs e)
        {
            // esta_liberado starts true, so a user of type 2 and any mode other than 1, 2 or 3
            // skip every check and apply the typed percentage; faz only carries the authorization
            // result in mode 3.
            bool esta_liberado = true;
            bool faz = true;
            // With no items there is nothing to discount, so the final else branch resets both
            // boxes instead of validating.
            if (grid1.Rows.Count > 0)
            {
                // When tipo_desconto_ativo is false no limit is checked; the else branch lets
                // CalculaDesc derive the discount from whatever txtDesconto already holds.
                if (tipo_desconto_ativo)
                {
                    // Mode 1 caps the percentage at TetoDescontoEmpresa; e.g. with a ceiling of
                    // 10, typing 8 is accepted silently, while typing 12 shows the message and
                    // opens the authorization dialog.
                    if (tipo_desconto_aplicado_parametro95 == 1)
                    {
                        // Users of type 2 bypass the limit check here and in modes 2 and 3, so
                        // esta_liberado keeps its initial true.
                        if (Mestre.Ge_00_00.mestre.TipoUsuario != 2)
                        {
                            // double.Parse reads the box with the current culture and throws on an
                            // empty or non-numeric value.
                            if (double.Parse(txtDescPerc.Text) <= TetoDescontoEmpresa)
                            {

                                if (txtDesconto.Text.Length > 0)
                                {
                                    esta_liberado = true;
                                }
                            }
                            else
                            {
                                MessageBox.Show("Desconto maior do que o permitido na empresa!", "Atenção...", MessageBoxButtons.OK, MessageBoxIcon.Information);
                                // Pa_20_00 is shown modally; after it closes, its usuario field
                                // becomes the authorizing user name and libera decides whether the
                                // over-limit discount goes through.
                                Pa_20_00 f1 = new Pa_20_00();
                                f1.ShowDialog();
                                nome_usuario = f1.usuario;
                                esta_liberado = f1.libera;
                            }
                        }
                    }
                    else if (tipo_desconto_aplicado_parametro95 == 2) // desconto livre
                    {
                        if (Mestre.Ge_00_00.mestre.TipoUsuario != 2)
                        {
                            // Mode 2 only rejects 100 percent or more; e.g. 99,5 passes without a
                            // dialog, while 100 triggers the authorization dialog.
                            if (double.Parse(txtDescPerc.Text) < 100)
                            {

                                if (txtDesconto.Text.Length > 0)
                                {
                               
                                    esta_liberado = true;
                                }
                            }
                            else
                            {
                                MessageBox.Show("Desconto incorreto!","Atenção...", MessageBoxButtons.OK, MessageBoxIcon.Information);
                                Pa_20_00 f1 = new Pa_20_00();
                                f1.ShowDialog();
                                nome_usuario = f1.usuario;
                                esta_liberado = f1.libera;
                            }
                        }
                    }
                    else if (tipo_desconto_aplicado_parametro95 == 3) // desconto baseado no vendedor
                    {
                        // txtNumeroVendedor.Text goes straight into the filter expression, and an
                        // empty box selects no seller.
                        DataRow[] r2 = string.IsNullOrEmpty(txtNumeroVendedor.Text.Trim()) ? new DataRow[0] : Vendedores.Select("numero = " + txtNumeroVendedor.Text);
                        // usuario will hold, as text, the seller number linked to the authorizing
                        // user, used for the second Vendedores lookup below.
                        string usuario;

                        for (int i = 0; i < Vendedores.Rows.Count; i++)
                        {
                            if (string.IsNullOrEmpty(Vendedores.Rows[i]["desconto"].ToString()))
                            {
                                Vendedores.Rows[i]["desconto"] = 0;
                            }

                        }

                        // If no seller matches, desconto_vendedor keeps whatever value it held
                        // before this validation.
                        if (r2.Length > 0)
                        {
                            desconto_vendedor = Convert.ToDouble(r2[0]["desconto"]);                          
                        }
                        usuario = "";

                        if (Mestre.Ge_00_00.mestre.TipoUsuario != 2)
                        {
                            // The typed percentage is compared with the selected seller's limit;
                            // e.g. with a limit of 5, typing 5 is accepted with no dialog, while
                            // typing 7 shows the message and asks for authorization.
                            if (Convert.ToDouble(txtDescPerc.Text) > desconto_vendedor)
                            {
                                MessageBox.Show("Percentual de desconto superior ao definido para o vendedor " + cb_vendedores.Text + "!", "Atenção...", MessageBoxButtons.OK, MessageBoxIcon.Information);

                                Pa_20_00 f1 = new Pa_20_00();
                                f1.ShowDialog();
                                nome_usuario = f1.usuario;
                                // faz and esta_liberado both take the dialog result; a refused
                                // authorization falls to the else branch below, which blocks the
                                // discount.
                                faz = f1.libera;
                                esta_liberado = faz;

                                if (esta_liberado)
                                {
                                    DataTable dt2 = new DataTable();
                                    // The authorizing user's dados_adicionais text is read from
                                    // empresa_senhas for the current Empresa, with any quote in
                                    // the user name doubled inside the SQL literal.
                                    dt2.Merge(ConsultaSQL.RetornaDataSet("SELECT dados_adicionais FROM empresa_senhas WHERE empresa_id = " + Empresa.ToString() + " AND usuario = '" + nome_usuario?.Replace("'", "''") + "'").Tables[0], true, MissingSchemaAction.Add);

                                    DataRow[] r3;
                                    if (dt2.Rows.Count > 0)
                                    {
                                        string[] v;
                                        // dados_adicionais is split on '|' and its third field is
                                        // taken as the authorizer's seller number; e.g. "a|b|7"
                                        // gives "7", and a blank third field gives "0".
                                        v = dt2.Rows[0]["dados_adicionais"].ToString().Split('|');
                                        if (v.Length > 2)
                                        {
                                            usuario = v[2].Trim();
                                            if (string.IsNullOrEmpty(usuario.ToString()))
                                            {
                                                usuario = "0";
                                            }
                                            else
                                            {
                                                usuario = v[2];
                                            }
                                        }
                                        else
                                        {
                                            // With fewer than three fields there is no linked
                                            // seller, so the number becomes "0" and the
                                            // authorization stands.
                                            esta_liberado = true;
                                            usuario = "0";
                                        }
                                    }


                                    // The authorizer's seller is looked up in the same Vendedores
                                    // table as the order's seller.
                                    r3 = Vendedores.Select("numero = " + usuario);

                                    if (r3.Length > 0)
                                    {
                                        // The authorizer's own seller limit caps what they can
                                        // release; e.g. an order at 12 percent with an authorizer
                                        // limit of 10 is refused with a message, while a limit of
                                        // 15 sends the email and keeps the discount.
                                        desconto_vendedor1 = Convert.ToDouble(r3[0]["desconto"]);
                                        if (!string.IsNullOrEmpty(usuario) || Convert.ToInt32(usuario) > 0)
                                        {
                                            if (Convert.ToDouble(txtDescPerc.Text) > desconto_vendedor1)
                                            {
                                                if (esta_liberado)
                                                {
                                                    MessageBox.Show("Percentual de desconto superior ao definido para o vendedor vinculado ao usuário autorizador " + nome_usuario + "! Não será possível efetuar o desconto. Entre em contato com o responsável.", "Atenção...", MessageBoxButtons.OK, MessageBoxIcon.Information);
                                                    esta_liberado = false;
                                                }
                                            }
                                            else
                                            {
                                                // The notification email, with the order number and
                                                // percentage, goes out through utilitarios only when
                                                // the authorizer's own limit covers the discount.
                                                utilitarios.EnviarEmail("Desconto Pedido de Venda", "<b>Pedido de venda liberado: </b>" + txtPedido.Text + "<br><b>Valor do Desconto:</b> "+ txtDescPerc.Text +"%<br><br> ", true);
                                                esta_liberado = true;
                                            }
                                        }
                                        else
                                        {
                                            esta_liberado = true;
                                        }

                                    }
                                }
                                else
                                {
                                    esta_liberado = false;
                                }
                            }
                            else
                            {
                                esta_liberado = true;
                            }
                        }
                    }

                    // An accepted percentage is turned into a value here; a refused one zeroes
                    // both boxes.
                    if (esta_liberado)
                    {
                        // aqui é feito o calculo do desconto
                        this.liberou_desconto = false;
                        // liberou_desconto was cleared just above and stays false while
                        // txtDesconto is rewritten; it becomes true only afterwards, before
                        // totalpedido runs.
                        double a = 0.0;
                        // The percentage applies to products plus freight; e.g. 10 percent with
                        // lblProdutos 500,00 and txtFrete 50,00 gives (10 × 550) / 100 = 55,00,
                        // formatted with "n2".
                        a = (double.Parse(txtDescPerc.Text) * (double.Parse(this.lblProdutos.Text) + (double.Parse(this.txtFrete.Text)))) / 100;
                        txtDesconto.Text = a.ToString("n2");
                        this.liberou_desconto = true;
                        // totalpedido recomputes the order totals from the new discount value.
                        totalpedido();

                    }
                    else
                    {
                        // Resets use the comma-decimal text "0,00", the same form that "n2"
                        // produces in the success path under a culture with a comma decimal
                        // separator.
                        this.txtDesconto.Text = "0,00";
                        this.txtDescPerc.Text = "0,00";
                    }
                }
                else
                {
                    if (txtDesconto.Text.Length > 0)
                    {
                        if (txtDesconto.Text.Length > 0)
                        {
                            // liberou_desconto is cleared before CalculaDesc recomputes the
                            // discount from the existing txtDesconto value, and totalpedido then
                            // refreshes the totals.
                            liberou_desconto = false;
                            this.CalculaDesc();
                            this.totalpedido();
                        }

                    }
                }
            }
            else
            {
                // Without items, any typed discount is discarded and both boxes return to zero.
                MessageBox.Show("Sem produtos!", "Atenção...", MessageBoxButtons.OK, MessageBoxIcon.Information);
                txtDescPerc.Text = "0,00";
                this.txtDesconto.Text = "0,00";
            }
        }

        private void txtDescPerc_PreviewKeyDown(
            object sender,
            PreviewKeyDownEventArgs e
        )
        {
            // Enter is turned into Tab so that focus moves on, which raises the Validating handler
            // above.
            if (e.KeyCode == Keys.Return || e.KeyCode == Keys.Return)
            {
                SendKeys.Send("{TAB}");
            }
        }

        private void txtDescPerc_Enter(object sender, EventArgs e)
        {
            // Selecting all the text on entry lets a newly typed percentage replace the old one
            // instead of being appended.
            txtDescPerc.SelectAll();
        }

        private void radioValor_Click(object sender, EventArgs e)
        {
            // Only one of the two discount boxes is editable at a time, following whichever radio
            // button is checked.
            if (radioPorcento.Checked == true)
            {
                txtDescPerc.Enabled = true;
                txtDesconto.Enabled = false;
            }
            if (this.radioValor.Checked == true)
            {
                txtDescPerc.Enabled = false;
                txtDesconto.Enabled = true;
            }
        }

        // === EVENTO CELL CONTENT CLICK ===

        private void grid1_CellContentClick(object sender, DataGridViewCellEventArgs e)
        {
            // Delete column: removes the item along with its lot rows and ingredient rows, then
            // renumbers the remaining items and re-derives the stock-update option.
            if (e.ColumnIndex == grid1.Columns["excluir_item"].Index)
            {
                string codigo, item;

                // codigo and item are captured before the row is deleted, because the ingredient
                // cleanup at the end still matches on them after the grid row is gone.
                codigo = grid1.CurrentRow.Cells["codigo"].Value.ToString();
                item = grid1.CurrentRow.Cells["item"].Value.ToString();

                // Pending lot edits are committed before lot rows are removed from dtProdutosLote.
                bsProdutosLote.EndEdit();
                dtEstoque.Rows.Clear();
                // The product's stock record decides whether lot rows need removing.
                dtEstoque.Merge(sql_ref.RetornaDataSet("SELECT * FROM estoque WHERE codigo ='" + grid1.CurrentRow.Cells["codigo"].Value?.ToString().Replace("'", "''") + "' AND empresa_id = " + Empresa_id.ToString()).Tables[0], true, MissingSchemaAction.Add);

                if (dtEstoque.Rows.Count > 0)
                {
                    // Lot rows are removed only when controla_lote is set on the form and the
                    // product's stock record also has controla_lote true.
                    if (controla_lote && (Convert.ToBoolean(dtEstoque.Rows[0]["controla_lote"].ToString())))
                    {
                        // With agrupa set, lot rows are keyed by product code alone, so every lot
                        // row of that code is deleted; otherwise only rows with this code and item
                        // number are deleted.
                        if (agrupa)
                        {
                            DataRow[] r = dtProdutosLote.Select("codigo = '" + grid1.CurrentRow.Cells["codigo"].Value?.ToString() + "'");
                            if (r.Length > 0)
                            {
                                foreach (DataRow itera in r)
                                {
                                    itera.Delete();
                                }
                            }
                            
                        }
                        else
                        {
                            DataRow[] r = dtProdutosLote.Select("codigo = '" + grid1.CurrentRow.Cells["codigo"].Value?.ToString() + "' AND item = " + grid1.CurrentRow.Cells["item"].Value?.ToString());
                            if (r.Length > 0)
                            {
                                foreach (DataRow itera in r)
                                {
                                    itera.Delete();
                                }
                            }
                        }
                    }
                }

                ((DataRowView)pedido_itemBindingSource.Current).Delete();

                // CalculaDescontoPorItem runs right after the item row is deleted, so it works
                // only on the remaining items.
                CalculaDescontoPorItem();

                pedido_itemBindingSource.EndEdit();
                grid1.EndEdit();


                List<string> lstCodigosFiltro = new List<string>();

                // When the last item goes, the closing, quote and commission buttons are disabled,
                // the stock option is unlocked, and the product total, label7 and both discount
                // boxes are reset to zero.
                if (grid1.RowCount == 0)
                {
                    btnFechaPedido.Enabled = false;
                    btnOrcamento.Enabled = false;
                    btn_comissao.Enabled = false;
                    ckAtualizaEstoque.Enabled = true;
                    lblProdutos.Text = "0,00";
                    label7.Text = "0,00";
                    txtDesconto.Text = "0,00";
                    txtDescPerc.Text = "0,00";

                }
                else
                {
                    // Live items are renumbered 1, 2, 3… in table order, skipping deleted or
                    // detached rows; e.g. items 1, 2, 3 with item 2 deleted become 1, 2.
                    // NumeroIndice ends at the last number, which is the count of live items.
                    int anterior = 0;

                    // Recalcula dentro do dataset
                    for (int j = 0; j < dts4.pedido_item.Rows.Count; j++)
                    {
                        if (dts4.pedido_item.Rows[j].RowState != DataRowState.Deleted && dts4.pedido_item.Rows[j].RowState != DataRowState.Detached)
                        {
                            anterior = (anterior + 1);

                            dts4.pedido_item.Rows[j]["item"] = anterior;

                            NumeroIndice = Convert.ToInt16(dts4.pedido_item.Rows[j]["item"]);
                            // Each live code is quoted, with embedded quotes doubled, to build the
                            // IN list of the lot query below.
                            lstCodigosFiltro.Add("'" + dts4.pedido_item.Rows[j]["codigo"].ToString().Replace("'", "''") + "'");
                        }                        

                    }


                    // If any remaining product is lot-controlled, stock update is forced on and
                    // locked; otherwise the user may toggle it again.
                    if (controla_lote)
                    {
                        DataTable dt = new DataTable();
                        dt.Merge(sql_ref.RetornaDataSet("SELECT * FROM estoque WHERE codigo IN(" + string.Join(",",lstCodigosFiltro) + ") AND empresa_id = " + Empresa_id.ToString() + " AND controla_lote = true").Tables[0], true, MissingSchemaAction.Add);

                        if(dt.Rows.Count > 0)
                        {
                            ckAtualizaEstoque.Checked = true;
                            ckAtualizaEstoque.Enabled = false;
                        }
                        else
                        {
                            ckAtualizaEstoque.Enabled = true;
                        }
                    }
                    else
                    {
                        ckAtualizaEstoque.Enabled = true;
                        lstCodigosFiltro.Clear();
                    }

                    
                }

                // AcceptChanges first removes rows already marked deleted and makes the rest
                // Unchanged, so Delete in the loop below only marks rows as Deleted instead of
                // removing them, which keeps the loop indexes valid.
                dtIngrediente.AcceptChanges();

                for (int i = 0; i < dtIngrediente.Rows.Count; i++)
                {
                    // Ingredients are matched on the deleted item's product code and its original
                    // item number.
                    if (codigo == dtIngrediente.Rows[i]["codigo_pai"].ToString() && item == dtIngrediente.Rows[i]["item"].ToString())
                    {
                        dtIngrediente.Rows[i].Delete();
                    }
                }

                // Verifica_cfos_produtos and totalpedido run once the item list has changed.
                Verifica_cfos_produtos();
                totalpedido();
            }
            // Cost-center column; like most columns, it ignores rows whose tipo1 is 2 or 12.
            if (e.ColumnIndex == grid1.Columns["centro_de_custo"].Index)
            {
                int tipo_cfo ;

                tipo_cfo = Convert.ToInt32(grid1.CurrentRow.Cells["tipo1"].Value);

                if (tipo_cfo != 2 && tipo_cfo != 12)
                {
                    if (dts4.pedido.Rows.Count > 0)
                    {
                        if (!(bool)dts4.pedido.Rows[0]["situacao"])
                        {
                            ge_23_00 = this;

                            DataTable dtCustoCompleto = new DataTable();
                            dtCustoCompleto.Merge((DataTable)dts4.pedido_item);

                            // Ge_23_25 receives a copy of all order items and the clicked item
                            // number; the third argument is 1 while situacao is false and 2 once
                            // it is true.
                            Ge_23_25 frm = new Ge_23_25(dtCustoCompleto, Convert.ToInt32(grid1.CurrentRow.Cells["item"].Value), 1);

                            frm.ShowDialog();
                        }
                        else
                        {
                            ge_23_00 = this;

                            DataTable dtCustoCompleto = new DataTable();
                            dtCustoCompleto.Merge((DataTable)dts4.pedido_item);

                            Ge_23_25 frm = new Ge_23_25(dtCustoCompleto, Convert.ToInt32(grid1.CurrentRow.Cells["item"].Value), 2);
                            int pedido;

                            if (ckFaturado.Checked)
                                pedido = Convert.ToInt32(dts4.pedido.Rows[0]["pedido"]);
                            else
                                pedido = Convert.ToInt32(dts4.pedido.Rows[0]["pedido"]);

                            DataTable dt2 = new DataTable();
                            dt2.Rows.Clear();
                            // For an order whose situacao is true, the cost-center entries already
                            // booked for it (tipo 2) are read with account, product, center, date,
                            // value and quantity, and loaded into both dtCentroFechado and
                            // dtCentrosFinal of the dialog.
                            dt2.Merge(sql_.RetornaDataSet("SELECT c.descricao as conta, " +
                                                                 " (Select codigo || ' - ' || nome from estoque where record_id = ccm.id_pedido) as produto, " +
                                                                 " (Select descricao FROM centro_custo WHERE auxiliar = ccm.auxiliar and empresa_id = ccm.empresa_id) as centro, " +
                                                                 "  ccm.data as vencimento, ccm.valor, ccm.quantidade " +
                                                                 "  FROM centro_custo_m ccm, contas c " +
                                                                 "  WHERE c.empresa_id = ccm.empresa_id AND c.auxiliar = ccm.auxiliar_c " +
                                                                 " and ccm.pedido =  " + pedido.ToString() + " " +
                                                                 " and ccm.empresa_id =" + Empresa_id.ToString() + " " +
                                                                 " and ccm.tipo = 2").Tables[0], true, MissingSchemaAction.Add);

                            frm.dtCentroFechado.Merge(dt2, true, MissingSchemaAction.Add);
                            frm.dtCentrosFinal.Merge(dt2, true, MissingSchemaAction.Add);
                            
                            frm.ShowDialog();
                        }
                    }
                }
            }
            else if (e.ColumnIndex == grid1.Columns["notas_ref"].Index)
            {
                int tipo_cfo;

                tipo_cfo = Convert.ToInt32(grid1.CurrentRow.Cells["tipo1"].Value);

                if (tipo_cfo != 2 && tipo_cfo != 12)
                {
                    // The notes panel is shown over the grid, placed left of the form's centre by
                    // the clicked column's width and aligned with the grid's top.
                    panel_notas_ref.Visible = true;
                    panel_notas_ref.Location = new Point((this.Width / 2) - grid1.Columns[e.ColumnIndex].Width, grid1.Top);
                    panel_notas_ref.BringToFront();

                    // Clear removes only rows; columns added by an earlier click remain, so
                    // Columns.Add then throws a duplicate-name exception, which the empty catch
                    // swallows.
                    Notas_estrutura.Clear();

                    try
                    {
                        Notas_estrutura.Columns.Add("nota", typeof(int));
                        Notas_estrutura.Columns.Add("quantidade", typeof(double));
                    }
                    catch { }

                    if (dtNotasCoprasRef.Rows.Count > 0)
                    {

                        string[] v;
                        // Only the first row of dtNotasCoprasRef is read; its descricao holds
                        // '|'-separated records, each with ';'-separated fields where field 1 is
                        // the product code, field 2 the note and field 3 the quantity. E.g.
                        // "x;P10;55;3" with current item P10 lists note 55 with quantity 3.
                        v = dtNotasCoprasRef.Rows[0]["descricao"].ToString().Split('|');
                        foreach (string e1 in v)
                        {
                            if (!string.IsNullOrEmpty(e1.Trim()))
                            {
                                string[] v1 = e1.Split(';');
                                // Only records for the current item's code are listed; a record
                                // with fewer than two fields would make v1[1] throw.
                                if (v1[1] == ((DataRowView)pedido_itemBindingSource.Current)["codigo"].ToString())
                                {
                                    DataRow dr = Notas_estrutura.NewRow();
                                    dr["nota"] = v1[2];
                                    // The quantity passes through an "n2" string before being
                                    // stored in the double column.
                                    dr["quantidade"] = Convert.ToDouble(v1[3]).ToString("n2");

                                    Notas_estrutura.Rows.Add(dr);
                                }
                            }
                        }

                    }



                    grid_notas_ref.DataSource = Notas_estrutura;
                }
            }
            else if (e.ColumnIndex == grid1.Columns["colRegras"].Index)
            {
                int tipo_cfo;

                tipo_cfo = Convert.ToInt32(grid1.CurrentRow.Cells["tipo1"].Value);

                if (tipo_cfo != 2 && tipo_cfo != 12)
                {
                    // The rules dialog opens only while btnFechaPedido is enabled.
                    if (btnFechaPedido.Enabled)
                    {

                        // Company parameter 35 supplies the first argument of Ge_79_50, and
                        // without it no dialog opens; the product's custo_mercadoria is passed, or
                        // "0,00" when the product has no stock record.
                        DataTable dt6 = (sql_.RetornaDataSet("SELECT campo_valor FROM empresa_parametro WHERE item = 35 AND empresa_id = " + Empresa_id.ToString())).Tables[0];
                        DataTable dt7 = (sql_.RetornaDataSet("SELECT codigo,  custo_mercadoria FROM estoque WHERE empresa_id = " + Empresa_id.ToString() + " AND codigo = '" +
                            grid1.CurrentRow.Cells["codigo"].Value?.ToString().Replace("'", "''") + "'")).Tables[0];

                        if (dt6.Rows.Count > 0)
                        {
                            Ge_79_50 frm = new Ge_79_50(Convert.ToInt32(dt6.Rows[0]["campo_valor"]), this.Name, Convert.ToDouble(dt7.Rows.Count > 0 ? dt7.Rows[0]["custo_mercadoria"].ToString() : "0,00"),
                                grid1.CurrentRow.Cells["codigo"].Value.ToString());

                            // The dialog is opened directly on its tabOutros page.
                            frm.tabPage.SelectedTab = frm.tabOutros;

                            frm.ShowDialog();
                        }
                    }
                }
            }            
            else if (e.ColumnIndex == grid1.Columns["ColLotes"].Index)
            {
                int tipo_cfo_internal;

                tipo_cfo_internal = Convert.ToInt32(grid1.CurrentRow.Cells["tipo1"].Value);


                // The lots column excludes only tipo1 2, unlike the other columns, which also
                // exclude 12.
                if (tipo_cfo_internal != 2)
                {
                    // pega_tipo, pega_item and valor_unitário are set on the form from the clicked
                    // row before the lot dialog opens.
                    pega_tipo = Convert.ToInt32(this.grid1.CurrentRow.Cells["tipo1"].Value);
                    pega_item = Convert.ToInt32(this.grid1.CurrentRow.Cells["item"].Value);
                    valor_unitário = Convert.ToDouble(((DataRowView)pedido_itemBindingSource.Current)["unitario"].ToString());

                    dtEstoque.Rows.Clear();
                    dtEstoque.Merge(sql_ref.RetornaDataSet("SELECT * FROM estoque WHERE codigo ='" + grid1.CurrentRow.Cells["codigo"].Value.ToString().Replace("'", "''") + "' AND empresa_id = " + Empresa_id.ToString()).Tables[0], true, MissingSchemaAction.Add);
                    if (dtEstoque.Rows.Count > 0)
                    {
                        if (controla_lote && (Convert.ToBoolean(dtEstoque.Rows[0]["controla_lote"].ToString())))
                        {
                            // Lot rows already assigned to this product are copied into dt_filhos;
                            // CopyToDataTable throws on an empty sequence, hence the length check,
                            // and dt_filhos then stays empty with no columns.
                            DataRow[] r = dtProdutosLote.Select("codigo = '" + dtEstoque.Rows[0]["codigo"].ToString() + "'");
                            DataTable dt_filhos = new DataTable();
                            if(r.Length > 0)
                            {
                                dt_filhos.Merge(r.CopyToDataTable(),true, MissingSchemaAction.Add);
                            }

                            // Ge_23_28 receives the item number, code, name, grid quantity and the
                            // existing lots of the product.
                            Ge_23_28 frm = new Ge_23_28(Convert.ToInt32(grid1.CurrentRow.Cells["item"].Value), dtEstoque.Rows[0]["codigo"].ToString(), dtEstoque.Rows[0]["nome"].ToString(),
                                Convert.ToDouble(grid1.CurrentRow.Cells["quantidade"].Value), dt_filhos);
                            frm.ShowDialog();
                        }
                    }
                }
            }
            
            if (e.ColumnIndex == grid1.Columns["desconto"].Index)
            {
                int tipo_cfo;

                tipo_cfo = Convert.ToInt32(grid1.CurrentRow.Cells["tipo1"].Value);

                if (tipo_cfo != 2 && tipo_cfo != 12)
                {
                    // EndEdit commits the cell first, so the desconto value read below is the one
                    // just typed.
                    grid1.EndEdit();
                    double dscto = Convert.ToDouble(grid1.CurrentRow.Cells["desconto"].Value);
                    double total = Convert.ToDouble(grid1.CurrentRow.Cells["total"].Value);
                    // TetoDescontoProduto is refreshed from the clicked row's colTetoDesconto
                    // before the discount panel opens.
                    TetoDescontoProduto = Convert.ToDouble(grid1.CurrentRow.Cells["colTetoDesconto"].Value);

                    // The panel opens only when no order row is loaded or situacao is false, and
                    // only for a positive line total, which also keeps the percentage division
                    // below away from zero.
                    if (dts4.pedido.Rows.Count == 0 || !Convert.ToBoolean(dts4.pedido[0]["situacao"]))
                    {
                        if (total > 0)
                        {
                            pnDesconto.Visible = true;
                            txtDescValor.Text = dscto.ToString();
                            // Percentage = discount value × 100 / line total, computed in decimal;
                            // e.g. a discount of 15 on a total of 150 gives 10,00.
                            txtDescPercent.Text = ((Convert.ToDecimal(txtDescValor.Text) * 100) / Convert.ToDecimal(total)).ToString("n2");
                            rbDescValor.Checked = true;
                            // While the panel is open, the client fields, button panels and tabs
                            // are disabled, and the panel is centred on the form.
                            lbl_dados.Enabled = false;
                            cb_clientes.Enabled = false;
                            txtCgc.Enabled = false;
                            btnCliente.Enabled = false;
                            panel_botoes.Enabled = false;
                            tabMae.Enabled = false;
                            panel_botoes_grid.Enabled = false;
                            pnDesconto.Left = (this.Width / 2) - (pnDesconto.Width / 2);
                            pnDesconto.Top = (this.Height / 2) - (pnDesconto.Height / 2);
                        }
                        else
                        {
                            pnDesconto.Visible = false;
                        }
                    }
                    else
                    {
                        pnDesconto.Visible = false;
                    }
                }
            }
            if (e.ColumnIndex == grid1.Columns["colEstrutura"].Index)
            {
                int tipo_cfo;

                tipo_cfo = Convert.ToInt32(grid1.CurrentRow.Cells["tipo1"].Value);
  
                // The Ge_23_45 dialog is created for every row, but it is filled and shown only
                // when tipo1 is neither 2 nor 12.
                Ge_23_45 ge_23_45 = new Ge_23_45();

                if (tipo_cfo != 2 && tipo_cfo != 12)
                {
                    
                    // The item, code, description and order number are kept in form fields and
                    // also written into the dialog's labels.
                    item_produto = this.grid1.CurrentRow.Cells["item"].Value.ToString();
                    codigo_produto = this.grid1.CurrentRow.Cells["codigo"].Value.ToString();
                    descricao_produto = this.grid1.CurrentRow.Cells["produto"].Value.ToString();
                    numero_pedido = txtPedido.Text.Trim();

                    ge_23_45.lblItem.Text = item_produto;
                    ge_23_45.lblCodigo.Text = codigo_produto;
                    ge_23_45.lblProduto.Text = descricao_produto;

                    // The dialog is read-only when the order's situacao is true, or when
                    // pedido_uso is set and chamada_nota is not: add, save, quantity and search
                    // controls are hidden, the quantity column is locked and the delete column is
                    // hidden.
                    if ((dts4.pedido.Rows.Count > 0 && (bool)dts4.pedido.Rows[0]["situacao"]) || (pedido_uso && !chamada_nota))
                    {

                        ge_23_45.toolStripAdicionar.Visible = false;
                        ge_23_45.toolStripSalvar.Visible = false;
                        ge_23_45.lblQtd.Visible = false;
                        ge_23_45.txtQtdProduto.Visible = false;
                        ge_23_45.lblPesquisaProduto.Visible = false;
                        ge_23_45.txtCodigoProduto.Visible = false;

                        ge_23_45.gridItens.Columns["quantidade"].ReadOnly = true;
                        ge_23_45.gridItens.Columns["colExcluir"].Visible = false;
                        
                    }
                    else
                    {
                        ge_23_45.toolStripAdicionar.Visible = true;
                        ge_23_45.toolStripSalvar.Visible = true;
                        ge_23_45.lblQtd.Visible = true;
                        ge_23_45.txtQtdProduto.Visible = true;
                        ge_23_45.lblPesquisaProduto.Visible = true;
                        ge_23_45.txtCodigoProduto.Visible = true;

                        ge_23_45.gridItens.Columns["quantidade"].ReadOnly = false;
                        ge_23_45.gridItens.Columns["colExcluir"].Visible = true;
                    }



                    try
                    {
                        try
                        {
                            // dtEstrutura is refilled with the product's recipe from
                            // produtos_receita, joined to stock and both unit records; a failing
                            // query is swallowed and leaves the table empty.
                            dtEstrutura.Rows.Clear();

                            dtEstrutura.Merge(ConsultaSQL.RetornaDataSet("SELECT p.record_id, p.codigo, p.unidade, p.componente, p.tipo,p.quantidade, p.custo, p.observacao, e.qtd_estocagem, e.nome as produto, e.minimo, e.quantidade AS qtd_estoque, " + 
                                    "e.minimo, e.giro, e.maximo,  e.record_id as estoque_id, e.tipo as tipo_produto, e.cfo_entrada, e.aliquota_pis,e.aliquota_cofins, e.ipi , e.abc, " +
                                    "u.abreviado as unidade, u.record_id as unidade_nro, u.quantidade as qtd_padrao_entrada, u2.abreviado as unidade_estocagem, u2.quantidade as qtd_padrao_estocagem ,  " + 
                                    "u2.record_id as unidade_estocagem_nro, e.marca, e.quantidade, e.marca, e.medida_entrada, e.medida_saida, e.custo_medio, e.quantidade as estoque, " +
                                    "e.abc as tipo_producao, e.local, e.atributo, e.maquinas, e.aquisicao, '' AS codigo_pai " +
                                    "  FROM produtos_receita p, " +
                                    "estoque e, " + 
                                    "unidade u, " + 
                                    "unidade u2 " + 
                                    "WHERE p.empresa_id = e.empresa_id " +
                                    "AND u.record_id = e.medida_entrada " + 
                                    "AND  u2.record_id = e.unidade " + 
                                    "AND  e.empresa_id = " + Empresa.ToString() + " " +
                                    "AND  p.componente = e.codigo " + 
                                    "AND p.codigo = '" + codigo_produto.Replace("'", "''") + "' " + 
                                    "ORDER BY p.codigo, p.componente").Tables[0], true, MissingSchemaAction.Add);
                        }
                        catch { }
                      
                        // With a recipe, ingredients already recorded in dtIngrediente for this
                        // code and item are copied into the dialog; when there are none,
                        // PegaConsumo is called with the product's stock row and 1.
                        if (dtEstrutura.Rows.Count > 0)
                        {
                           
                            if (dtIngrediente.Rows.Count > 0)
                            {
                                DataRow[] r3 = dtIngrediente.Select("codigo_pai = '"+codigo_produto+"' AND item = "+item_produto+" ");

                                if (r3.Length > 0)
                                {
                                    for (int i = 0; i < r3.Length; i++)
                                    {
                                        // Each copy is built field by field in the table reached
                                        // through the static Ge_23_45.ge_23_45 member.
                                        DataRow dr = Ge_23_45.ge_23_45.dtIngrediente.NewRow();
                                        dr["codigo"] = r3[i]["codigo"];
                                        dr["produto"] = r3[i]["produto"];
                                        dr["quantidade"] = r3[i]["quantidade"];
                                        dr["item"] = r3[i]["item"];
                                        dr["pedido"] = r3[i]["pedido"];
                                        dr["uso"] = r3[i]["uso"];
                                        dr["abc"] = r3[i]["abc"];
                                        dr["codigo_pai"] = r3[i]["codigo_pai"];

                                        Ge_23_45.ge_23_45.dtIngrediente.Rows.Add(dr);
                                    }
                                    
                                }
                                else
                                {
                                    DataTable dt_consumo_estrutura2 = new DataTable();
                                    dt_consumo_estrutura2.Merge(ConsultaSQL.RetornaDataSet("SELECT * FROM estoque WHERE empresa_id = " + Empresa.ToString() + " AND codigo = '" + codigo_produto.Replace("'", "''") + "'").Tables[0], true, MissingSchemaAction.Add);
                                    // Rows[0] throws when the product has no stock row; the outer
                                    // catch swallows this and the dialog still opens.
                                    PegaConsumo(dt_consumo_estrutura2.Rows[0], 1);
                                }
                            }
                            else
                            {
                                DataTable dt_consumo_estrutura2 = new DataTable();
                                dt_consumo_estrutura2.Merge(ConsultaSQL.RetornaDataSet("SELECT * FROM estoque WHERE empresa_id = " + Empresa.ToString() + " AND codigo = '" + codigo_produto.Replace("'", "''") + "'").Tables[0], true, MissingSchemaAction.Add);
                                PegaConsumo(dt_consumo_estrutura2.Rows[0], 1);
                            }

                        }
                        else
                        {
                            // Without a recipe, only previously recorded ingredients are copied,
                            // and PegaConsumo is not called.
                            if (dtIngrediente.Rows.Count > 0)
                            {
                                DataRow[] r3 = dtIngrediente.Select("codigo_pai = '" + codigo_produto + "' AND item = " + item_produto + " ");

                                if (r3.Length > 0)
                                {
                                    for (int i = 0; i < r3.Length; i++)
                                    {
                                        DataRow dr = Ge_23_45.ge_23_45.dtIngrediente.NewRow();
                                        dr["codigo"] = r3[i]["codigo"];
                                        dr["produto"] = r3[i]["produto"];
                                        dr["quantidade"] = r3[i]["quantidade"];
                                        dr["item"] = r3[i]["item"];
                                        dr["pedido"] = r3[i]["pedido"];
                                        dr["uso"] = r3[i]["uso"];
                                        dr["abc"] = r3[i]["abc"];
                                        dr["codigo_pai"] = r3[i]["codigo_pai"];
                                        Ge_23_45.ge_23_45.dtIngrediente.Rows.Add(dr);
                                    }
                                }

                                
                            }

                        }
                    }
                    catch { }

                    // The dialog opens whether or not loading its data succeeded.
                    ge_23_45.ShowDialog();

                }

            }

            // A click on any column ends here: totals are recomputed, then the grid and
            // binding-source edits are committed.
            totalpedido();
            grid1.EndEdit();
            pedido_itemBindingSource.EndEdit();
        }

    }

    #endregion
}
