/*
 * Validation helpers for the order form that each reset a shared flag to true and clear it when a
 * check fails: pedidoOriginalUnico for a reused original-order number, Verificou_estoque for stock
 * shortages and Verificou_nota for an already-cancelled nota or cupom. The checks read switches
 * from the parameter rows in dts3.empresa_parametro and query the database through comandos_sql.
 * The stock check compares the lines in dts4.pedido_item with stock rows loaded into dts3.estoque,
 * so lista_produtos_pedido_ must already hold the SQL list text used in its IN clause. The stock
 * and nota checks show a MessageBox for each problem found.
 */
using Mestre.classes;
using System;
using System.Collections.Generic;
using System.Data;
using System.Linq;
using System.Windows.Forms;
using Meus_Controles;
using dataset;

namespace financeiro
{
    public partial class Ge_23_23 : Form_pai2
    {
        /// <summary>
        /// Leaves pedidoOriginalUnico true unless the parameter row for item 36 has status false
        /// and txtPo holds a trimmed value that is neither empty nor "0" and already appears as
        /// pedido_original on a pedido row of this company with uso = 1. For example, " 123 " is
        /// trimmed to "123", and one matching row sets the flag false.
        /// </summary>
        private void VerificaPedidoOriginal()
        {
            // Resetting first keeps a result from an earlier call from carrying over into this
            // one.
            pedidoOriginalUnico = true;
            DataRow[] v_pedido_original_ = ((DataTable)dts3.empresa_parametro).Select("item = 36");

            // With no row for item 36 the check is skipped and the flag stays true.
            if (v_pedido_original_.Count() > 0)
            {
                // A status of true turns the duplicate check off.
                if ((Boolean)v_pedido_original_[0]["status"] == false)
                {
                    if (txtPo.Text.Trim().Length > 0)
                    {
                        // "0" is treated the same as an empty field, so no query is run.
                        if (txtPo.Text.Trim() != "0")
                        {
                            comandos_sql cs = new comandos_sql();
                            // Single quotes in the typed value are doubled so that it stays inside
                            // the SQL string literal.
                            DataTable v_dt_po_ = cs.RetornaDataSet("SELECT * FROM pedido " +
                                                                       " WHERE empresa_id =" + Empresa_id.ToString() +
                                                                       " AND uso = 1" +
                                                                       " AND pedido_original ='" + txtPo.Text.Trim().Replace("'", "''") + "'").Tables[0];
                            if (v_dt_po_.Rows.Count > 0) { pedidoOriginalUnico = false; }
                        }
                    }
                }
            }
        }
        /// <summary>
        /// Returns false only for two company ids paired with certain cfop strings, and true
        /// otherwise. Company 83 with "6124" gives false, company 83 with "5924" gives true, and
        /// company 90998 with "5924" gives false. The comparison is exact, so a value with spaces
        /// around it does not match.
        /// </summary>
        private Boolean EspecificoAtualizaEstoque(string cfop)
        {
            Boolean atualiza = true;
            // Every other company skips both branches and gets the initial true.
            if (Empresa_id == 83 || Empresa_id == 90998)
            {
                if (Empresa_id == 83)
                {
                    if (cfop == "5124" || cfop == "5125" || cfop == "6124" || cfop == "6125") { atualiza = false; }
                    else
                    {
                        atualiza = true;
                    }
                }
                if (Empresa_id == 90998)
                {
                    if (cfop == "5924" || cfop == "6924") { atualiza = false; }
                    else
                    {
                        atualiza = true;
                    }
                }
            }
            return atualiza;
        }
        /// <summary>
        /// Leaves Verificou_estoque true unless ckAtualizaEstoque is checked and the stock
        /// comparison finds a problem.
        /// </summary>
        public void VerificaEstoqueGeral()
        {
            comandos_sql cs = new comandos_sql();
            Verificou_estoque = true;
            List<string> codigos = new List<string>();
            List<string> codigos1 = new List<string>();

            if (ckAtualizaEstoque.Checked)
            {
                // The parameter row for item 32 picks the branch, and only a false status runs the
                // stock comparison.
                DataRow[] lancamento_estoquero_ = ((DataTable)dts3.empresa_parametro).Select("item = 32");

                if (!(Boolean)lancamento_estoquero_[0]["status"])
                {
                    ((DataTable)dts3.estoque).Clear();
                    ((DataTable)dts3.estoque).Merge(cs.RetornaDataSet("SELECT codigo,quantidade FROM estoque WHERE empresa_id = " + Empresa_id.ToString() + " AND codigo in (" + lista_produtos_pedido_ + ") ORDER BY  record_id").Tables[0]);

                    // A line is checked only if it is neither Deleted nor Detached, has
                    // tipo_produto 1 (which also excludes 3), has decimaisu other than 1, has
                    // operacao false, and passes EspecificoAtualizaEstoque for its cfo.
                    for (int j = 0; j < ((DataTable)dts4.pedido_item).Rows.Count; j++)
                    {
                        if (((DataRow)dts4.pedido_item[j]).RowState != DataRowState.Deleted && ((DataTable)dts4.pedido_item).Rows[j].RowState != DataRowState.Detached)
                        {
                            if (Convert.ToInt32(((DataTable)dts4.pedido_item).Rows[j]["tipo_produto"]) != 3)
                            {
                                if (Convert.ToInt32(((DataTable)dts4.pedido_item).Rows[j]["decimaisu"]) != 1)
                                {
                                    if (Convert.ToInt32(((DataTable)dts4.pedido_item).Rows[j]["tipo_produto"]) == 1)
                                    {
                                        if ((int)((DataTable)dts4.pedido_item).Rows[j]["tipo"] == 1)
                                        {

                                        }

                                        if (!(Boolean)((DataTable)dts4.pedido_item).Rows[j]["operacao"])
                                        {
                                            if (EspecificoAtualizaEstoque(((DataTable)dts4.pedido_item).Rows[j]["cfo"].ToString()))
                                            {
                                                // Looks up the line's code in the stock rows loaded
                                                // just above; a missing code falls to the not-found
                                                // branch.
                                                DataRow[] v_ = ((DataTable)dts3.estoque).Select("codigo = '" + ((DataTable)dts4.pedido_item).Rows[j]["codigo"].ToString() + "'");
                                                if (v_.Count() > 0)
                                                {
                                                    // Sums the quantity of every non-deleted line with
                                                    // the same trimmed code, including lines the outer
                                                    // filters would skip. For example, lines of 3 and 4
                                                    // for code "A" against a stock of 6 give 7 > 6, and
                                                    // because each such line repeats the sum, the
                                                    // message can appear once per line.
                                                    double quantidade__ = 0;
                                                    for (int i = 0; i < ((DataTable)dts4.pedido_item).Rows.Count; i++)
                                                    {
                                                        if (!(((DataRow)dts4.pedido_item[i]).RowState == DataRowState.Deleted))
                                                        {
                                                            if (v_[0]["codigo"].ToString().Trim() == ((DataTable)dts4.pedido_item).Rows[i]["codigo"].ToString().Trim())
                                                            {
                                                                // The cast requires the quantidade column to hold a
                                                                // double.
                                                                quantidade__ = quantidade__ + (double)((DataTable)dts4.pedido_item).Rows[i]["quantidade"];
                                                            }
                                                        }
                                                    }
                                                    // A total equal to the stock passes, and only a
                                                    // strictly greater total fails.
                                                    if (quantidade__ > Convert.ToDouble(v_[0]["quantidade"]))
                                                    {
                                                        // The loop does not stop, so every shortage is
                                                        // reported in one pass.
                                                        Verificou_estoque = false;
                                                        MessageBox.Show("A quantidade ''" + ((DataTable)dts4.pedido_item).Rows[j]["quantidade"].ToString() + "'' do produto " + ((DataTable)dts4.pedido_item).Rows[j]["codigo"].ToString() + " não possui no estoque! Este produto possui somente " + v_[0]["quantidade"].ToString() + " itens no estoque!", "Erro!!!", MessageBoxButtons.OK, MessageBoxIcon.Error);
                                                    }
                                                }
                                                else
                                                {
                                                    // A product code absent from the loaded stock also
                                                    // fails the check.
                                                    Verificou_estoque = false;
                                                    MessageBox.Show("Código " + ((DataTable)dts4.pedido_item).Rows[j]["codigo"].ToString() + "'' do produto " + ((DataTable)dts4.pedido_item).Rows[j]["produto"].ToString() + " não encontrado no banco de dados.\n Verifique se o código do produto não foi alterado no pedido !", "Erro!!!", MessageBoxButtons.OK, MessageBoxIcon.Error);
                                                }
                                            }
                                        }
                                    }
                                }
                            }
                        }
                    }
                }
                else
                {
                    for (int j = 0; j < ((DataTable)dts4.pedido_item).Rows.Count; j++)
                    {
                        if (((DataRow)dts4.pedido_item[j]).RowState != DataRowState.Deleted && ((DataTable)dts4.pedido_item).Rows[j].RowState != DataRowState.Detached)
                        {
                            if (Convert.ToInt32(((DataTable)dts4.pedido_item).Rows[j]["tipo_produto"]) != 3)
                            {
                                if (Convert.ToInt32(((DataTable)dts4.pedido_item).Rows[j]["decimaisu"]) != 1)
                                {
                                    if (Convert.ToInt32(((DataTable)dts4.pedido_item).Rows[j]["tipo_produto"]) == 1)
                                    {
                                        if ((int)((DataTable)dts4.pedido_item).Rows[j]["tipo"] == 1)
                                        {

                                        }
                                    }
                                }
                            }
                        }
                    }
                }
            }
        }
        #region Verifica_Nota
        /// <summary>
        /// Keeps only the digit characters, and null gives an empty string. For example, "12.345-6"
        /// becomes "123456".
        /// </summary>
        private static string SomenteDigitos(string texto)
        {
            return new string((texto ?? String.Empty).Where(Char.IsDigit).ToArray());
        }

        /// <summary>
        /// Leaves Verificou_nota true unless the entered nota or cupom is found with status false.
        /// Nothing is checked when txtNota is empty, and that also applies to the cupom branch
        /// below.
        /// </summary>
        private void Verifica_Nota()
        {
            Verificou_nota = true;
            int v_modelo_ = 0;
            int v_em_uso_ = 0;
            if (!String.IsNullOrEmpty(txtNota.Text))
            {
                // The checked radio button picks the modelo_nota and uso pair. With none checked,
                // both stay 0.
                if (radioNfA1.Checked) { v_modelo_ = 1; v_em_uso_ = 1; }
                if (radioNfe.Checked) { v_modelo_ = 9; v_em_uso_ = 6; }
                if (radioRps.Checked) { v_modelo_ = 12; v_em_uso_ = 12; }

                comandos_sql cs = new comandos_sql();
                // The nota branch runs only when the cupom field, with underscores trimmed from
                // both ends, is exactly "0" (so "__0__" qualifies), and the nota has at least one
                // digit.
                if (txtCupom.Text.Trim(new Char[] { '_' }) == "0" && txtCupom.Text.Trim(new Char[] { '_' }).Length > 0 && SomenteDigitos(txtNota.Text).Length > 0)
                {
                    // Only the digits of txtNota are placed in the query, and the result replaces
                    // the previous contents of dts3.nota.
                    DataTable v_dt_nota = cs.RetornaDataSet("SELECT nota,status, uso FROM nota " +
                    " WHERE empresa_id = " + Empresa_id.ToString() +
                    " AND nota =" + SomenteDigitos(txtNota.Text) +
                    " AND modelo_nota = " + v_modelo_.ToString() +
                    " AND uso=" + v_em_uso_.ToString()).Tables[0];

                    ((DataTable)dts3.nota).Clear();
                    ((DataTable)dts3.nota).Merge(v_dt_nota);

                    if (((DataTable)dts3.nota).Rows.Count > 0)
                    {
                        // Only the first returned row is checked, and a false status fails the
                        // check as already cancelled.
                        if ((Boolean)((DataTable)dts3.nota).Rows[0]["status"] == false)
                        {
                            Verificou_nota = false;
                            MessageBox.Show("Nota Fiscal já cancelada !!! \nFavor verificar no formulário de cancelamento de nota fiscal !!!", "ATENÇÃO !!!", MessageBoxButtons.OK, MessageBoxIcon.Error);
                        }
                    }
                }
                // The cupom branch runs when the trimmed cupom is not "0" and contains digits, so
                // the nota and cupom branches never both run.
                if (txtCupom.Text.Trim(new Char[] { '_' }) != "0" && txtCupom.Text.Trim(new Char[] { '_' }).Length > 0 && SomenteDigitos(txtCupom.Text).Length > 0)
                {
                    // "ECF" is not looked up at all.
                    if (cbTipoCupom.Text != "ECF")
                    {
                        // Any text other than "CFE" keeps 21, and "CFE" gives 22. The same number
                        // is used for both modelo_nota and uso.
                        int v_modelo_cfe_ = 21;
                        {
                            if (cbTipoCupom.Text == "NFC-e")
                            {
                                v_modelo_cfe_ = 21;
                            }
                            else if (cbTipoCupom.Text == "CFE")
                            {
                                v_modelo_cfe_ = 22;
                            }
                        }

                        DataTable v_dt_cfe = cs.RetornaDataSet("SELECT nota,status FROM nota " +
                        " WHERE empresa_id = " + Empresa_id.ToString() +
                        " AND nota =" + SomenteDigitos(txtCupom.Text) +
                        " AND modelo_nota = " + v_modelo_cfe_.ToString() +
                        " AND uso = " + v_modelo_cfe_.ToString()).Tables[0];

                        if (v_dt_cfe.Rows.Count > 0)
                        {
                            // As with the nota, only the first row's status is checked, and false
                            // fails the check.
                            if ((Boolean)v_dt_cfe.Rows[0]["status"] == false)
                            {
                                Verificou_nota = false;
                                MessageBox.Show("Cupom Fiscal Eletrônico já cancelado!", "ATENÇÃO !!!", MessageBoxButtons.OK, MessageBoxIcon.Error);
                            }
                        }
                    }
                }
            }
        }

        #endregion
    }
}
