/*
 * Settles the titles ticked in the grid's Bx column. The button handler copies the grid's table
 * into dt_selecionados, deletes the unticked rows, resets each kept row's saldo to its total, and
 * opens the Fi_02_20 dialog with a committed copy. It also passes a flag that turns true once
 * diversos_id changes to a new value more than once during the scan. Small handlers show or hide
 * the no-filter picture and the ordering panel. VerificaVencimentos, called separately with client
 * ids, clears the block on clients whose oldest open title is still within a tolerance of days.
 */
using System;
using System.Collections.Generic;
using System.Windows.Forms;
using System.Data;
using System.Data.OleDb;
using Meus_Controles;
using Mestre;
using Mestre.classes;

namespace financeiro
{
    public partial class Fi_02_00 : Form_pai2
    {
        #region BOTÃO DE AÇÃO - BAIXAR TÍTULOS SELECIONADOS

        private void btn_para_caixa_Click(object sender, EventArgs e)
        {
            // Passed to Fi_02_20; becomes true on the second change of diversos_id among ticked
            // rows.
            bool baixa_mesmo_cliente = false;
            bool registros_selecionados = false;
            int diversos_id = 0;
            int qtd_clientes = 0;

            if (grid_titulos.Rows.Count > 0)
            {
                // Commits any pending checkbox edit in the grid and its binding source, so the
                // copied "opcao" values reflect the user's last click.
                grid_titulos.EndEdit();
                titulos_gridBindingSource.EndEdit();
                // The working copy is rebuilt from dt_titulos on every click, so earlier deletions
                // never carry over.
                dt_selecionados.Clear();
                dt_selecionados.Merge(dt_titulos);

                for (int i = 0; i < dt_selecionados.Rows.Count; i++)
                {
                    if (dt_selecionados.Rows[i].RowState != DataRowState.Deleted)
                    {
                        if ((bool)dt_selecionados.Rows[i]["opcao"])
                        {
                            registros_selecionados = true;
                            // Counts changes of client, not distinct clients: ticked rows with ids
                            // 5, 5, 7 move the counter 0→1→2 and set the flag, while 5, 5, 5 leave
                            // it at 1.
                            if (diversos_id != (int)dt_selecionados.Rows[i]["diversos_id"])
                            {
                                diversos_id = (int)dt_selecionados.Rows[i]["diversos_id"];
                                qtd_clientes = qtd_clientes + 1;
                                if (qtd_clientes > 1) baixa_mesmo_cliente = true;
                            }
                            //devolve o saldo para as linhas selecionadas
                            dt_selecionados.Rows[i]["saldo"] = dt_selecionados.Rows[i]["total"];
                        }
                        else
                        {
                            // Delete marks the row; rows in Deleted state are then skipped by the
                            // RowState check above.
                            dt_selecionados.Rows[i].Delete();
                            i = 0;
                        }
                    }
                }

                // Second pass with the same checks over the remaining rows; diversos_id and
                // qtd_clientes keep the values left by the first pass.
                for (int i = 0; i < dt_selecionados.Rows.Count; i++)
                {
                    if (dt_selecionados.Rows[i].RowState != DataRowState.Deleted)
                    {
                        if ((bool)dt_selecionados.Rows[i]["opcao"])
                        {
                            registros_selecionados = true;
                            if (diversos_id != (int)dt_selecionados.Rows[i]["diversos_id"])
                            {
                                diversos_id = (int)dt_selecionados.Rows[i]["diversos_id"];
                                qtd_clientes = qtd_clientes + 1;
                                if (qtd_clientes > 1) baixa_mesmo_cliente = true;
                            }
                            //devolve o saldo para as linhas selecionadas
                            dt_selecionados.Rows[i]["saldo"] = dt_selecionados.Rows[i]["total"];
                        }
                        else
                        {
                            dt_selecionados.Rows[i].Delete();
                            i = 0;
                        }
                    }
                }

                if (registros_selecionados)
                {
                    DataTable dt = new DataTable();
                    dt.Merge(dt_selecionados);
                    // AcceptChanges drops rows still marked Deleted, so the dialog receives only
                    // the ticked titles, all in Unchanged state.
                    dt.AcceptChanges();
                    Fi_02_20 fi_02_20_FRM = new Fi_02_20(dt, baixa_mesmo_cliente);
                    fi_02_20_FRM.ShowDialog();
                }
                else
                {
                    toolTip1.ToolTipTitle = "NENHUM TÍTULO SELECIONADO!";
                    toolTip1.Active = true;
                    // The tip sits beside pic_info; the second call keeps it up for 60000 ms, one
                    // minute.
                    toolTip1.Show("Selecione o(s) título(s) que deseja baixar clicando na coluna Bx!", pic_info, 0);
                    toolTip1.Show("Selecione o(s) título(s) que deseja baixar clicando na coluna Bx!", pic_info, 60000);
                }
            }
            else
            {
                toolTip1.ToolTipTitle = "NENHUM TÍTULO SELECIONADO!";
                toolTip1.Active = true;
                toolTip1.Show("Primeiro filtre e selecione os títulos que deseja baixar!", pic_info, 0);
                toolTip1.Show("Primeiro filtre e selecione os títulos que deseja baixar!", pic_info, 60000);
            }
        }

        #endregion

        private void grid_titulos_CellFormatting(object sender, DataGridViewCellFormattingEventArgs e)
        {
            if (e.ColumnIndex == titular.Index)
            {
            }
        }

        private void rb_sem_filtro_Enter(object sender, EventArgs e)
        {
            pic_sem_filtros.Visible = true;
        }

        private void rb_sem_filtro_Leave(object sender, EventArgs e)
        {
            pic_sem_filtros.Visible = false;
        }

        private void btn_ordem_Click(object sender, EventArgs e)
        {
            // Toggles the ordering panel; lbl_fecha_ordem below only closes it.
            panel_ordem.Visible = (panel_ordem.Visible ? false : true);
        }

        private void lbl_fecha_ordem_Click(object sender, EventArgs e)
        {
            panel_ordem.Visible = false;
        }

        public void VerificaVencimentos(List<int> ids_clientes)
        {
            // Does nothing unless the form's verifica_cliente_devendo flag is set.
            if (verifica_cliente_devendo)
            {
                int qtd_dias;
                comandos_sql cs = new comandos_sql();

                // One row per client: the earliest due date among active titles with saldo above
                // zero, joined to corrente through origem = numero and excluding tipo 1. Clients
                // with no open title get no row and are left untouched.
                DataTable dt_cliente_devendo = cs.RetornaDataSet("SELECT MIN(t.vencimento) AS vencimento, c.diversos_id " +
                                                                    "FROM titulos t, corrente c  " +
                                                                    "WHERE t.empresa_id =" + Empresa_id.ToString() +
                                                                    " AND c.empresa_id = t.empresa_Id " +
                                                                    " AND c.numero = t.origem " +
                                                                    " AND c.diversos_id IN(" + string.Join(",", ids_clientes) + ")" +
                                                                    " AND c.situacao = true " +
                                                                    " AND t.situacao = true " +
                                                                    " AND t.saldo > 0 " +
                                                                    " AND c.tipo not in (1) " +
                                                                    "GROUP BY c.diversos_id").Tables[0];

                //procurando pelo parametro que indica quantos dias tolerancia tem para o cliente efetuar os pagamentos
                DataTable dt3 = cs.RetornaDataSet("SELECT * FROM empresa_parametro WHERE empresa_id = " + Empresa_id.ToString() + " AND item = 22").Tables[0];
                if (dt3.Rows.Count > 0)
                {
                    // Parameter item 22 holds the tolerance in days as text in campo_string;
                    // without it the tolerance is zero.
                    qtd_dias = Convert.ToInt32(dt3.Rows[0]["campo_string"]);
                }
                else
                    qtd_dias = 0;

                for (int i = 0; i < dt_cliente_devendo.Rows.Count; i++)
                {
                    // Looks the client up again in the same result, so the match is its own
                    // grouped row.
                    DataRow[] encontraLinhasTitulos = dt_cliente_devendo.Select("diversos_id = " + dt_cliente_devendo.Rows[i]["diversos_id"]);
                    if (encontraLinhasTitulos.Length > 0)
                    {
                        if (!string.IsNullOrEmpty(encontraLinhasTitulos[0]["vencimento"].ToString()))
                        {
                            // Unblocks while the oldest due date plus the tolerance is still
                            // ahead: due ten days ago with 15 days of tolerance still unblocks,
                            // while due twenty days ago does not and leaves the block as it is.
                            if (Convert.ToDateTime(encontraLinhasTitulos[0]["vencimento"].ToString()).AddDays(qtd_dias) > System.DateTime.Now)
                            {
                                long ret = cs.RetornaUpdate("UPDATE empresa_clientes SET bloqueio = false, motivo_bloqueio = '' WHERE empresa_id = " + Empresa_id.ToString() + " and cliente_id = " + encontraLinhasTitulos[0]["diversos_id"]);
                            }
                        }
                    }
                    else
                    {
                        long ret = cs.RetornaUpdate("UPDATE empresa_clientes SET bloqueio = false, motivo_bloqueio = '' WHERE empresa_id = " + Empresa_id.ToString() + " and cliente_id = " + encontraLinhasTitulos[0]["diversos_id"]);
                    }
                }
            }
        }

        protected override void Dispose(bool disposing)
        {
            // Standard form cleanup: designer components are released only on an explicit Dispose,
            // then the base form disposes itself.
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }
    }
}
