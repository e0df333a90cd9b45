using System;
using System.Collections.Generic;
using System.Data;
using System.Drawing;
using System.Linq;
using System.Windows.Forms;
using Mestre.classes;

namespace financeiro
{
    /// <summary>
    /// Fi_04_00 finds settlements (baixas = true, btn_baixas) or unsettled titles (baixas = false,
    /// btn_titulos) by period, by holder or by one filter, and reverses the ticked ones (Estornar).
    /// </summary>
    public partial class Fi_04_00
    {
        public int Empresa_id = Mestre.Properties.Settings.Default.SettingEmpresa;
        public bool baixas = true;
        /// <summary>1 when Fi_23_00 drives this screen to reverse a title for re-entry in Fi_03_01.</summary>
        public int estorno_pela_tela = 0;
        public DataTable dt_baixas = new DataTable();
        public DataTable dt_lista_titular = new DataTable();
        public comandos_sql sql_update = new comandos_sql();
        private DataTable dt_titulares = new DataTable();

        public Fi_04_00()
        {
            InitializeComponent();
            dt_lista_titular.Columns.Add("record_id", typeof(int));
            dt_lista_titular.Columns.Add("nome", typeof(string));
            lista_titular.DisplayMember = "nome";
            lista_titular.DataSource = dt_lista_titular;
            data1.Value = DateTime.Today.AddDays(-30);
            data2.Value = DateTime.Today;
        }

        private void Fi_04_00_Load(object sender, EventArgs e)
        {
            dt_titulares = sql_update.RetornaDataSet("SELECT d.record_id, d.nome FROM diversos d, empresa_clientes ec " +
                " WHERE ec.empresa_id = @empresa AND ec.cliente_id = d.record_id AND ec.tipo_cadastro not in (7) ORDER BY d.nome",
                new Dictionary<string, object> { { "empresa", Empresa_id } }).Tables[0];
            cb_titular.DisplayMember = "nome";
            cb_titular.ValueMember = "record_id";
            cb_titular.DataSource = dt_titulares;
            cb_titular.SelectedIndex = -1;
        }

        /// <summary>The holder chosen in the combo joins the list the search filters by (rb_titular).</summary>
        private void cb_titular_SelectionChangeCommitted(object sender, EventArgs e)
        {
            if (cb_titular.SelectedIndex < 0) return;
            int id = Convert.ToInt32(cb_titular.SelectedValue);
            if (dt_lista_titular.Select("record_id = " + id).Length == 0)
                dt_lista_titular.Rows.Add(id, cb_titular.Text);
        }

        private void lista_titular_DoubleClick(object sender, EventArgs e)
        {
            if (lista_titular.SelectedIndex >= 0) dt_lista_titular.Rows.RemoveAt(lista_titular.SelectedIndex);
        }

        private void btn_baixas_Click(object sender, EventArgs e)
        {
            MudaModo(true);
        }

        /// <summary>Switches to the search of titles without settlements, which are reversed whole.</summary>
        public void btn_titulos_Click_1(object sender, EventArgs e)
        {
            MudaModo(false);
        }

        private void MudaModo(bool modo_baixas)
        {
            baixas = modo_baixas;
            dt_baixas.Clear();
            dstitulos.Clear();
            lbl_modo.Text = baixas ? "ESTORNO DE BAIXAS" : "ESTORNO DE TÍTULOS";
            rb_data_baixa.Enabled = baixas;
            if (!baixas && rb_data_baixa.Checked) rb_data_lanc.Checked = true;
            data_baixa.Visible = valor_baixado.Visible = juro_demonstrativo.Visible = desconto_demonstrativo.Visible =
                total.Visible = forma_pagto.Visible = conta_baixa.Visible = baixas;
            btn_estornar.Enabled = true;
        }

        /// <summary>Period, holder or filters: the dates count unless filters are chosen, the holder list only for rb_titular.</summary>
        public void rb_periodo_Click(object sender, EventArgs e)
        {
            ((RadioButton)sender).Checked = true;
            panel_periodo.Enabled = !rb_filtros.Checked;
            panel_titular.Enabled = rb_titular.Checked;
            panel_filtros.Enabled = rb_filtros.Checked;
        }

        /// <summary>Enables the field of the filter chosen (title number or complement).</summary>
        public void rb_complemento_Click(object sender, EventArgs e)
        {
            ((RadioButton)sender).Checked = true;
            txt_numero_titulo.Enabled = rbNumeroTitulo.Checked;
            txt_complemento.Enabled = rb_complemento.Checked;
            if (rbNumeroTitulo.Checked) txt_numero_titulo.textbox_help.Focus();
            else txt_complemento.Focus();
        }

        public void ck_selecionar_Click(object sender, EventArgs e)
        {
            grid_estorno.EndEdit();
            foreach (DataRow linha in dt_baixas.Rows)
                linha["selecionado"] = ck_selecionar.Checked;
            grid_estorno.Refresh();
        }

        /// <summary>
        /// The condition of the chosen filter (rb_filtros) or "" without one. A missing holder or
        /// filter value is told to the user and gives a condition no row meets.
        /// </summary>
        public string Verifica_monta_filtros()
        {
            if (rb_titular.Checked && dt_lista_titular.Rows.Count == 0)
            {
                MessageBox.Show("Escolha ao menos um titular na lista!", "Atenção!", MessageBoxButtons.OK, MessageBoxIcon.Asterisk);
                return " AND false";
            }
            if (!rb_filtros.Checked) return "";

            if (rbNumeroTitulo.Checked)
            {
                long numero;
                if (long.TryParse(txt_numero_titulo.textbox_help.Text.Trim(), out numero))
                {
                    // Fi_23_00 reverses a title to enter it again: its settlements are reversed first, so that
                    // the title is found among those without settlements.
                    if (estorno_pela_tela == 1 && !baixas) EstornaBaixasDoTitulo();
                    return " AND t.titulo = " + numero;
                }
                MessageBox.Show("Digite o número do título!", "Atenção!", MessageBoxButtons.OK, MessageBoxIcon.Asterisk);
                txt_numero_titulo.textbox_help.Focus();
            }
            else if (rb_complemento.Checked)
            {
                if (txt_complemento.Text.Trim().Length > 0)
                {
                    List<string> ids = sql_update.RetornaDataSet("SELECT record_id FROM titulos WHERE empresa_id = @empresa AND complemento ILIKE @complemento",
                        new Dictionary<string, object> { { "empresa", Empresa_id }, { "complemento", "%" + txt_complemento.Text.Trim() + "%" } })
                        .Tables[0].Rows.Cast<DataRow>().Select(r => r["record_id"].ToString()).ToList();
                    return ids.Count > 0 ? " AND t.record_id IN (" + string.Join(",", ids) + ")" : " AND false";
                }
                MessageBox.Show("Digite o complemento do título!", "Atenção!", MessageBoxButtons.OK, MessageBoxIcon.Asterisk);
                txt_complemento.Focus();
            }
            return " AND false";
        }

        private void EstornaBaixasDoTitulo()
        {
            MudaModo(true);
            btn_pesquisar_Click(this, EventArgs.Empty);
            ck_selecionar.Checked = true;
            ck_selecionar_Click(this, EventArgs.Empty);
            Estornar();
            MudaModo(false);
        }

        /// <summary>Settlements: a closed cash day in salmon (can't be reversed), a partial settlement in yellow, counted in lbl_bx_parcial.</summary>
        public void pinta_grid()
        {
            int parciais = 0;
            for (int i = 0; i < grid_estorno.Rows.Count; i++)
            {
                DataRowView linha = grid_estorno.Rows[i].DataBoundItem as DataRowView;
                if (linha == null) continue;
                if (linha["situacao_caixa"] != DBNull.Value && !(bool)linha["situacao_caixa"])
                    grid_estorno.Rows[i].DefaultCellStyle.BackColor = Color.LightSalmon;
                else if (Convert.ToDouble(linha["saldo"]) > 0)
                {
                    grid_estorno.Rows[i].DefaultCellStyle.BackColor = Color.LightYellow;
                    parciais++;
                }
            }
            lbl_bx_parcial.Text = parciais.ToString();
        }

        /// <summary>Titles: a closed cash day in salmon, a title split over cost centres in light blue, counted in lbl_centro_custo.</summary>
        public void ColorirGrid()
        {
            int centros = 0;
            for (int i = 0; i < grid_estorno.Rows.Count; i++)
            {
                DataRowView linha = grid_estorno.Rows[i].DataBoundItem as DataRowView;
                if (linha == null) continue;
                if (linha["situacao_caixa"] != DBNull.Value && !(bool)linha["situacao_caixa"])
                    grid_estorno.Rows[i].DefaultCellStyle.BackColor = Color.LightSalmon;
                else if (linha["centro_custo"] != DBNull.Value)
                {
                    grid_estorno.Rows[i].DefaultCellStyle.BackColor = Color.LightBlue;
                    centros++;
                }
            }
            lbl_centro_custo.Text = centros.ToString();
        }
    }
}
