/*
 * Shows a list of order rows with a checkbox each and moves the checked ones to the cash register
 * id given to the constructor. The constructor copies the incoming rows into the designer table
 * behind the grid. The button handler counts the checked rows, builds two UPDATE statements per
 * checked row, sends them together, then refreshes Fa_16_00 and closes on success.
 */
using Mestre.classes;
using System;
using System.Collections.Generic;
using System.Data;
using System.Windows.Forms;

namespace financeiro
{
    public partial class Fa_16_10 : Meus_Controles.Form_pai3
    {

        public int Empresa = Mestre.Properties.Settings.Default.SettingEmpresa;
        comandos_sql comandos_Sql = new comandos_sql();

        private int Caixa_id = -1;
        public Fa_16_10(int caixa_id, DataTable dtListaPedidos)
        {
            InitializeComponent();
            dtPedidos.Clear();
            // Merge with MissingSchemaAction.Add also adds any columns the incoming table has that
            // the designer table lacks.
            dtPedidos.Merge(dtListaPedidos, true, MissingSchemaAction.Add);

            Caixa_id = caixa_id;

            // The designer creates the button disabled, so it becomes usable only after this
            // constructor has loaded the rows.
            btnAcertarPedidos.Enabled = true;
        }

        private void btnAcertarPedidos_Click(object sender, EventArgs e)
        {
            List<string> sql = new List<string>();
            // Commits a checkbox still being edited, so its value is in the "selecionado" column
            // before the rows are read.
            grid33.EndEdit();
            int qtd_pedidos = 0;
            long Retorno;
            for (int i = 0; i < dtPedidos.Rows.Count; i++)
            {
                // Each row needs a non-null "selecionado", since Convert.ToBoolean throws on
                // DBNull.
                if (Convert.ToBoolean(dtPedidos.Rows[i]["selecionado"]))
                {
                    qtd_pedidos++;
                }
            }
            if (qtd_pedidos == 0)
            {
                MessageBox.Show("Nenhum pedido selecinado!", "Atenção!", MessageBoxButtons.OK, MessageBoxIcon.Warning);
            }
            else
            {
                for (int i = 0; i < dtPedidos.Rows.Count; i++)
                {
                    if (Convert.ToBoolean(dtPedidos.Rows[i]["selecionado"]))
                    {
                        // With Caixa_id 5, Empresa 1 and id_cx_mov 42 this builds "UPDATE
                        // caixa_movimento SET caixa_id = 5 WHERE empresa_id = 1 AND record_id =
                        // 42".
                        sql.Add("UPDATE caixa_movimento SET caixa_id = " + Caixa_id.ToString() +
                            " WHERE empresa_id = " + Empresa.ToString() +
                            " AND record_id = " + dtPedidos.Rows[i]["id_cx_mov"].ToString());

                        sql.Add("UPDATE corrente SET " +
                            " caixa_id = " + Caixa_id.ToString() +
                            " WHERE empresa_id = " + Empresa.ToString() +
                            " AND pedido = " + dtPedidos.Rows[i]["pedido"].ToString() +
                            " AND nrocomum = " + dtPedidos.Rows[i]["nrocomum"].ToString());
                    }
                }

                Retorno = comandos_Sql.RetornaUpdate(sql);
                // Only a result above zero counts as success; otherwise the form stays open.
                if (Retorno > 0) //alterado
                {
                    MessageBox.Show(Retorno.ToString() + " registros alterados com sucesso!", "Atenção!", MessageBoxButtons.OK, MessageBoxIcon.Information);
                    Fa_16_00.fa_16_00.btn_trocar_caixa_Click(new object(), new EventArgs());
                    Close();
                }
                else
                {
                    MessageBox.Show("Nenhum registro alterado", "Atenção!", MessageBoxButtons.OK, MessageBoxIcon.Information);
                }
            }
        }

        private void ckSelecionarTodos_CheckedChanged(object sender, EventArgs e)
        {
            for (int i = 0; i < dtPedidos.Rows.Count; i++)
            {
                dtPedidos.Rows[i]["selecionado"] = ckSelecionarTodos.Checked;
            }
            grid33.EndEdit();
        }
    }
}
