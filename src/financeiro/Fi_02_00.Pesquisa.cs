/*
 * Builds and runs the search for open titles on this form from the choices on screen, then loads
 * the result into the grid. btnPesquisa_Click checks the inputs and adds one SQL condition and one
 * named parameter for each chosen option. It replaces the contents of dt_titulos with the rows
 * found and fills cb_titulares with one entry per holder. Picking a holder there only sets a
 * filter on titulos_gridBindingSource, with no new query. The tick and order handlers act on that
 * same binding source and call somar after each change to the ticked rows.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Data;
using System.Linq;
using System.Windows.Forms;

namespace financeiro
{
    /// <summary>
    /// Fi_02_00's search: the open receivables or payables (radioReceber / radioPagar) of every holder or of
    /// one (rb_titular), due or issued in the period, or found by one filter whatever the period
    /// (group_filtros). The rows go to dt_titulos; the holders found fill cb_titulares, which narrows the grid.
    /// </summary>
    public partial class Fi_02_00
    {
        private void Fi_02_00_Load(object sender, EventArgs e)
        {
            // The period opens as a 90-day window, from 30 days back to 60 days ahead of today.
            dataInicial.Value = DateTime.Today.AddDays(-30);
            dataFinal.Value = DateTime.Today.AddDays(60);
            cb_ordem.SelectedIndex = 0;
            cb_tipo_ordem.SelectedIndex = 0;
            CarregaContaContabilJuros();
            CarregaContaContabilDesconto();
            CarregaContaContabilDescontoOperadora();
            CarregaEmpresaSenhas();
            carrega_conta_juro_desconto();
            carrega_tipo_pagto();
            carrega_clientes();
            // Leaves no holder preselected after carrega_clientes fills the list.
            cb_clientes.comboBox_help.SelectedIndex = -1;
            carrega_parametros();
            passou_entrada = true;
        }

        public void btnPesquisa_Click(object sender, EventArgs e)
        {
            // Kept in a field, and sent as @posicao so the query returns only titles of that kind.
            recebimento = radioReceber.Checked;
            var p = new Dictionary<string, object> { { "empresa", Empresa_id }, { "posicao", recebimento } };
            string filtro = "";
            string falta = "";
            str_filtro_label = recebimento ? "A RECEBER" : "A PAGAR";

            if (rb_titular.Checked)
            {
                // A zero cliente_id means no holder was chosen. The condition is still added, but
                // the message stops the search before the query runs.
                if (cliente_id == 0) falta = "Selecione o titular na lista ou digite o seu CNPJ/CPF!";
                filtro += " AND c.diversos_id = @cliente";
                p.Add("cliente", cliente_id);
                str_filtro_label += " - " + cb_clientes.comboBox_help.Text;
            }

            if (rb_sem_filtro.Checked)
            {
                if (dataInicial.Value.Date > dataFinal.Value.Date) falta = "A data inicial não pode ser maior que a data final!";
                // BETWEEN includes both ends. Both dates are taken at midnight through .Date.
                filtro += (radioEmissao.Checked ? " AND c.data" : " AND t.vencimento") + " BETWEEN @inicio AND @fim";
                p.Add("inicio", dataInicial.Value.Date);
                p.Add("fim", dataFinal.Value.Date);
                str_filtro_label += (radioEmissao.Checked ? " - EMISSÃO DE " : " - VENCIMENTO DE ") + dataInicial.Value.ToString("dd/MM/yyyy") + " ATÉ " + dataFinal.Value.ToString("dd/MM/yyyy");
            }
            else
            {
                decimal valor;
                long numero;
                if (rb_valor.Checked)
                {
                    // Parsing uses the current culture. The saldo is cast to numeric(15,2) so
                    // that, for example, 10.5 matches a saldo of 10.50.
                    if (!decimal.TryParse(txt_valor.Text.Trim(), out valor)) falta = "Digite o valor do saldo a pesquisar!";
                    filtro_ = " AND CAST(t.saldo AS numeric(15,2)) = @filtro";
                    p.Add("filtro", valor);
                }
                else if (rb_complemento.Checked)
                {
                    if (txt_complemento.Text.Trim().Length == 0) falta = "Digite o texto do complemento a pesquisar!";
                    filtro_ = " AND t.complemento ILIKE @filtro";
                    // The text is wrapped as "%text%", so ILIKE finds it anywhere in the
                    // complement and ignores case.
                    p.Add("filtro", "%" + txt_complemento.Text.Trim() + "%");
                }
                else if (rb_cheque.Checked)
                {
                    if (txt_cheque.Text.Trim().Length == 0) falta = "Digite o número do cheque a pesquisar!";
                    filtro_ = " AND cx.cheque = @filtro";
                    p.Add("filtro", txt_cheque.Text.Trim());
                }
                else
                {
                    // If neither the invoice nor the order option is checked, the number comes
                    // from txtNumeroTitulo and is compared with t.titulo.
                    TextBox campo = rb_nota.Checked ? txt_nota : rb_pedido.Checked ? txt_pedido : (TextBox)txtNumeroTitulo;
                    if (!long.TryParse(campo.Text.Trim(), out numero)) falta = "Digite o número a pesquisar!";
                    filtro_ = rb_nota.Checked ? " AND cx.nota = @filtro" : rb_pedido.Checked ? " AND cx.pedido = @filtro" : " AND t.titulo = @filtro";
                    p.Add("filtro", numero);
                }
                filtro += filtro_;
                // The label shows the text of whichever radio button is checked in group_filtros.
                str_filtro_label += " - FILTRO: " + group_filtros.Controls.OfType<RadioButton>().First(r => r.Checked).Text;
            }

            // Each failed check overwrites falta, so if several fail, only the message set last is
            // shown.
            if (falta != "")
            {
                MessageBox.Show(falta, "Atenção!", MessageBoxButtons.OK, MessageBoxIcon.Asterisk);
                return;
            }

            // Every row starts unticked and unedited, with juros, desconto and multa at 0 and
            // total equal to saldo. The LEFT JOINs with COALESCE give '' or 0 when a title has no
            // movement or type row. Only titles with saldo above 0 are returned.
            DataTable dt = Consulta_SQL.RetornaDataSet("SELECT false AS opcao, t.record_id, t.titulo, t.origem AS numero, t.nrocomum, t.vencimento, t.valor, t.saldo, " +
                " CAST(0 AS double precision) AS juros, CAST(0 AS double precision) AS desconto, CAST(0 AS double precision) AS valor_multa, t.saldo AS total, " +
                " false AS editado, t.complemento, t.posicao, c.data AS emissao, c.diversos_id, c.auxiliar_conta, d.nome AS titular, d.cgc_cic AS cnpj_cpf, " +
                " COALESCE(ti.descricao, '') AS tipo, c.tipo AS item_tipo, COALESCE(cx.cheque, '') AS cheque, COALESCE(cx.pedido, 0) AS pedido, " +
                " COALESCE(cx.nota, 0) AS nota, c.tipo = 2 AS p_cheque " +
                " FROM titulos t " +
                " JOIN corrente c ON c.empresa_id = t.empresa_id AND c.numero = t.origem AND c.diversos_id > 0 " +
                " JOIN diversos d ON d.record_id = c.diversos_id " +
                " LEFT JOIN caixa_movimento cx ON cx.empresa_id = t.empresa_id AND cx.titulo = t.titulo AND cx.nrocomum = t.nrocomum " +
                " LEFT JOIN tabelasitens ti ON ti.tabela_id = 25 AND ti.item = c.tipo " +
                " WHERE t.empresa_id = @empresa AND t.situacao = true AND c.situacao = true AND t.saldo > 0 AND t.posicao = @posicao" + filtro +
                " ORDER BY t.vencimento, d.nome, t.titulo", p).Tables[0];

            // The old holder filter is cleared first, so the new rows are not hidden by the
            // previous holder's filter.
            titulos_gridBindingSource.Filter = "";
            dt_titulos.Clear();
            // MissingSchemaAction.Add creates in dt_titulos any column the query returns that the
            // table lacks. AcceptChanges then marks the loaded rows as unchanged.
            dt_titulos.Merge(dt, false, MissingSchemaAction.Add);
            dt_titulos.AcceptChanges();
            // The grid's columns find their fields only in a table that has them: bound again once the first search gave the columns.
            grid_titulos.DataSource = null;
            grid_titulos.DataSource = titulos_gridBindingSource;
            lbl_filtro.Text = str_filtro_label;
            // The filter panel is hidden once a search has run.
            group_filtros.Visible = false;

            DataTable titulares = new DataTable();
            titulares.Columns.Add("record_id", typeof(int));
            titulares.Columns.Add("nome", typeof(string));
            titulares.Rows.Add(0, "TODOS");
            foreach (DataRow r in dt.Rows.Cast<DataRow>().GroupBy(r => (int)r["diversos_id"]).Select(g => g.First()).OrderBy(r => r["titular"].ToString()))
                titulares.Rows.Add(r["diversos_id"], r["titular"]);
            cb_titulares.comboBox_help.DisplayMember = "nome";
            cb_titulares.comboBox_help.ValueMember = "record_id";
            cb_titulares.comboBox_help.DataSource = titulares;
            cb_titulares.comboBox_help.SelectedIndex = 0;
            cb_titulares_SelectedIndexChanged(cb_titulares, EventArgs.Empty);
            somar();

            if (dt.Rows.Count == 0)
            {
                toolTip1.ToolTipTitle = "NENHUM TÍTULO ENCONTRADO!";
                toolTip1.Active = true;
                toolTip1.Show("Não foram encontrados títulos em aberto para a pesquisa, verifique o período e os filtros!", pic_info, 0);
                // This second call keeps the message on screen for 60000 ms.
                toolTip1.Show("Não foram encontrados títulos em aberto para a pesquisa, verifique o período e os filtros!", pic_info, 60000);
            }
        }

        /// <summary>Shows in the grid only the titles of the holder chosen in cb_titulares (all for "TODOS").</summary>
        private void cb_titulares_SelectedIndexChanged(object sender, EventArgs e)
        {
            object valor = cb_titulares.comboBox_help.SelectedValue;
            int titular = valor == null || valor is DataRowView ? 0 : Convert.ToInt32(valor);
            titulos_gridBindingSource.Filter = titular > 0 ? "diversos_id = " + titular : "";
            // Count is read after the filter is set, so it shows only the titles visible in the
            // grid.
            lbl_encontrados.Text = titulos_gridBindingSource.Count + " títulos";
        }

        private void rb_titular_CheckedChanged(object sender, EventArgs e)
        {
            group_titular.Enabled = rb_titular.Checked;
            // Clears the holder when the option is switched off, so checking it again needs a new
            // choice.
            if (!rb_titular.Checked) cliente_id = 0;
        }

        /// <summary>The holder is found by the CNPJ/CPF typed, as when chosen in the list.</summary>
        private void txtCnpjCpf_Validating(object sender, CancelEventArgs e)
        {
            string documento = txtCnpjCpf.Text.Trim();
            if (documento.Length == 0) return;
            // The match is made on the trimmed text only. The CNPJ/CPF must be typed in the same
            // format as it is stored in cgc_cic.
            DataRow cliente = dt_Clientes.Rows.Cast<DataRow>().FirstOrDefault(r => r["cgc_cic"].ToString().Trim() == documento);
            if (cliente == null)
            {
                MessageBox.Show("CNPJ/CPF não encontrado na lista de clientes!", "Atenção!", MessageBoxButtons.OK, MessageBoxIcon.Asterisk);
                return;
            }
            cliente_id = (int)cliente["record_id"];
            // Sets both the search key and the list, so the two stay in step.
            cb_clientes.comboBox_help.SelectedValue = cliente_id;
        }

        private void btn_filtros_Click(object sender, EventArgs e)
        {
            group_filtros.Visible = !group_filtros.Visible;
        }

        private void lbl_fecha_filtros_Click(object sender, EventArgs e)
        {
            group_filtros.Visible = false;
        }

        /// <summary>Only the field of the chosen filter takes text.</summary>
        private void rb_filtro_CheckedChanged(object sender, EventArgs e)
        {
            txt_valor.Enabled = rb_valor.Checked;
            txt_cheque.Enabled = rb_cheque.Checked;
            txt_nota.Enabled = rb_nota.Checked;
            txt_pedido.Enabled = rb_pedido.Checked;
            txt_complemento.Enabled = rb_complemento.Checked;
            txtNumeroTitulo.Enabled = rbNumeroTitulo.Checked;
        }

        private void grid_titulos_CurrentCellDirtyStateChanged(object sender, EventArgs e)
        {
            // Commits a checkbox click at once. Without this, CellValueChanged would wait until
            // the cell loses focus.
            if (grid_titulos.IsCurrentCellDirty && grid_titulos.CurrentCell is DataGridViewCheckBoxCell)
                grid_titulos.CommitEdit(DataGridViewDataErrorContexts.Commit);
        }

        /// <summary>Ticking the Bx column selects the title for the settlement and updates the totals.</summary>
        private void grid_titulos_CellValueChanged(object sender, DataGridViewCellEventArgs e)
        {
            if (e.RowIndex < 0 || e.ColumnIndex != selecionado.Index) return;
            // Pushes the tick into the row before somar reads the totals.
            titulos_gridBindingSource.EndEdit();
            somar();
        }

        private void ck_selecionar_todos_Click(object sender, EventArgs e)
        {
            // Ends any pending cell edit first, so it cannot overwrite the values set below.
            grid_titulos.EndEdit();
            // The binding source list holds only the rows that pass the current holder filter, so
            // only visible titles are ticked or unticked. The snapshot taken with ToList lets the
            // rows change while the loop runs.
            foreach (DataRowView linha in titulos_gridBindingSource.List.Cast<DataRowView>().ToList())
                linha["opcao"] = ck_selecionar_todos.Checked;
            titulos_gridBindingSource.EndEdit();
            somar();
        }

        /// <summary>Orders the grid by the column and direction chosen in panel_ordem.</summary>
        private void btnFiltrar_Click(object sender, EventArgs e)
        {
            // cb_ordem's text is used as the column name. For example, vencimento with index 1
            // gives "vencimento DESC".
            titulos_gridBindingSource.Sort = cb_ordem.Text + (cb_tipo_ordem.SelectedIndex == 1 ? " DESC" : " ASC");
            panel_ordem.Visible = false;
        }
    }
}
