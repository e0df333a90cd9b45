/*
 * Loads the settlement entries of one title for the company set in the settings, normalizes their
 * amounts and shows them in the grid, colored by entry type. The title id comes from the
 * constructor, and the query runs only when the form is first shown. When the form closes, the
 * shared Fi_01_00 instance is made visible again and recolored.
 */
using System;
using System.Data;
using System.Drawing;
using System.Windows.Forms;
using Mestre;
using padrao;

namespace financeiro
{
    public partial class Fi_01_10 : Meus_Controles.Form_pai2
    {
        long record_id_titulo = 0;
        DataTable dt_baixa = new DataTable();
        /// <summary>
        /// Read once, when the form is built, and used as the company filter in the query.
        /// </summary>
        int Empresa_id = Mestre.Properties.Settings.Default.SettingEmpresa;

        public Fi_01_10(long id_titulo)
        {
            InitializeComponent();
            record_id_titulo = id_titulo;
        }

        private void Fi_01_10_Shown(object sender, EventArgs e)
        {
            Mestre.classes.comandos_sql comandos_sql = new Mestre.classes.comandos_sql();
            // Each row pairs an entry c of the title with its counterpart c2, matched on nrocomum
            // with a different contra. c2 supplies the account name and the total. Entries with
            // history 10 and 11 are joined by the same nrocomum as juro and desconto. History 2
            // gives RECEBIMENTO, 3 gives PAGAMENTO, and any other value leaves the type null.
            dt_baixa = comandos_sql.RetornaDataSet("SELECT CASE WHEN c.historico_id = '2' THEN 'RECEBIMENTO' WHEN c.historico_id = '3' THEN 'PAGAMENTO' END as tipo_historico, c2.nome_conta AS conta_origem,c2.valor AS total,c.*,c3.valor AS juro, c4.valor As desconto,ti.descricao AS forma_pagto,cx.cheque,cx.agencia,cx.banco,cx.conta,t.valor As valor_titulo " +
            " FROM titulos t,tabelasitens ti,corrente c " +
            " LEFT JOIN corrente c3 ON c3.empresa_id = c.empresa_id AND c3.titulo = c.titulo AND c3.historico_id = 10 AND c3.situacao = true AND c3.nrocomum = c.nrocomum " +
            " LEFT JOIN corrente c4 ON c4.empresa_id = c.empresa_id AND c4.titulo = c.titulo AND c4.historico_id = 11 AND c4.situacao = true AND c4.nrocomum = c.nrocomum " +
            " ,corrente c2 " +
            " LEFT JOIN caixa_movimento cx ON cx.empresa_id = c2.empresa_id AND cx.numero = c2.numero "+
            " WHERE c.empresa_id =" + Empresa_id + " AND c.titulo = " + record_id_titulo + " AND c.historico_id not in (10,11) AND c.situacao = true AND c2.empresa_id =c.empresa_id AND c2.nrocomum = c.nrocomum AND c2.historico_id not in (10,11) AND c2.contra != c.contra AND ti.tabela_id = 25 AND ti.item = c.tipo AND t.record_id = c.titulo AND t.empresa_id =c.empresa_id").Tables[0];

            for(int i = 0;i<dt_baixa.Rows.Count;i++)
            {
                decimal juro = 0;
                decimal desconto = 0;
                decimal valor = 0;
                // A LEFT JOIN with no match leaves juro or desconto null, so it is set to 0 before
                // Convert.ToDecimal reads it.
                if (string.IsNullOrEmpty(dt_baixa.Rows[i]["juro"].ToString().Trim()))
                  dt_baixa.Rows[i]["juro"] = 0;
                if (string.IsNullOrEmpty(dt_baixa.Rows[i]["desconto"].ToString().Trim()))
                  dt_baixa.Rows[i]["desconto"] = 0;

                // Amounts are stored as absolute values, and total is recomputed over the value
                // the query put there. For example, valor -150, juro 10 and desconto -5 become
                // 150, 10 and 5, so total is 150 + 10 - 5 = 155.
                valor = Convert.ToDecimal(dt_baixa.Rows[i]["valor"]) < 0 ? (Convert.ToDecimal(dt_baixa.Rows[i]["valor"]) * -1) : Convert.ToDecimal(dt_baixa.Rows[i]["valor"]);
                juro = Convert.ToDecimal(dt_baixa.Rows[i]["juro"]) < 0 ? (Convert.ToDecimal(dt_baixa.Rows[i]["juro"]) * -1) : Convert.ToDecimal(dt_baixa.Rows[i]["juro"]);
                desconto = Convert.ToDecimal(dt_baixa.Rows[i]["desconto"]) < 0 ? (Convert.ToDecimal(dt_baixa.Rows[i]["desconto"]) * -1) : Convert.ToDecimal(dt_baixa.Rows[i]["desconto"]);
                dt_baixa.Rows[i]["valor"] = valor;
                dt_baixa.Rows[i]["juro"] = juro;
                dt_baixa.Rows[i]["desconto"] = desconto;
                dt_baixa.Rows[i]["total"] = valor + juro - desconto;
            }

            grid31.DataSource = dt_baixa;
            // Coloring reads the grid's rows, so it must run after the DataSource is bound.
            ColorirGrid();
        }
        private void Fi_01_10_FormClosing(object sender, FormClosingEventArgs e)
        {
            Fi_01_00.fi_01_00.Visible = true;
            Fi_01_00.fi_01_00.ColorirGrid();
        }
        public void ColorirGrid()
        {
            grid31.Refresh();
            for (int i = 0; i < grid31.Rows.Count; i++)
            {
                grid31.Rows[i].DefaultCellStyle.BackColor = Color.White;
                grid31.Rows[i].DefaultCellStyle.ForeColor = Color.RoyalBlue;
                // A null type turns into an empty string here, so that row keeps the white
                // background and RoyalBlue text.
                if (grid31.Rows[i].Cells["tipo_historico"].Value.ToString() == "PAGAMENTO")
                {
                    grid31.Rows[i].DefaultCellStyle.ForeColor = Color.White;
                    grid31.Rows[i].DefaultCellStyle.BackColor = Color.Red;
                }
                else if (grid31.Rows[i].Cells["tipo_historico"].Value.ToString() == "RECEBIMENTO")
                {
                    grid31.Rows[i].DefaultCellStyle.BackColor = Color.Green;
                    grid31.Rows[i].DefaultCellStyle.ForeColor = Color.White;
                }
            }
        }
        private void grid31_ColumnHeaderMouseClick(object sender, DataGridViewCellMouseEventArgs e)
        {
            // Reapplies the type colors after a header click, so rows keep the right colors when
            // the grid reorders them.
            ColorirGrid();
        }
        private void grid31_Scroll(object sender, ScrollEventArgs e)
        {
            utilitarios.DoubleBufferedGrid(grid31, true);
        }
    }
}
