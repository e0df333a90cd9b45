// financeiro.Fa_18_00: the search of the company's sellers (empresa_clientes of tipo_cadastro 4). Given the calling
// screen's name; with filtro_externo the seller chosen (double click or Enter) is written into that screen: the
// order-sheet import Ge_23_03_1 takes its number and name.
using System;
using System.Collections.Generic;
using System.Data;
using System.Drawing;
using System.Windows.Forms;
using Mestre.classes;

namespace financeiro
{
    public class Fa_18_00 : Form
    {
        public bool filtro_externo = false;
        public DataGridView grid;
        private readonly string chamando;

        public Fa_18_00(string chamando)
        {
            this.chamando = chamando;
            grid = new DataGridView
            {
                Name = "grid", Dock = DockStyle.Fill, ReadOnly = true, AllowUserToAddRows = false, AllowUserToDeleteRows = false,
                SelectionMode = DataGridViewSelectionMode.FullRowSelect, MultiSelect = false,
                AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill, RowHeadersVisible = false
            };
            grid.CellDoubleClick += (s, e) => Selecionar();
            grid.KeyDown += (s, e) => { if (e.KeyCode == Keys.Enter) { e.Handled = true; Selecionar(); } };
            Controls.Add(grid);
            Name = "Fa_18_00";
            Text = "Pesquisa de Vendedores - " + chamando;
            StartPosition = FormStartPosition.CenterScreen;
            ClientSize = new Size(420, 300);
            Load += (s, e) => grid.DataSource = new comandos_sql().RetornaDataSet(
                "SELECT ec.numero, d.nome FROM empresa_clientes ec, diversos d " +
                "WHERE ec.empresa_id = @empresa AND ec.cliente_id = d.record_id AND ec.tipo_cadastro = 4 ORDER BY d.nome",
                new Dictionary<string, object> { { "empresa", Mestre.Properties.Settings.Default.SettingEmpresa } }).Tables[0];
        }

        /// <summary>Hands the current row to the calling screen and closes.</summary>
        public void Selecionar()
        {
            if (grid.CurrentRow == null || grid.CurrentRow.DataBoundItem == null) return;
            DataRow vendedor = ((DataRowView)grid.CurrentRow.DataBoundItem).Row;
            if (filtro_externo && chamando == "Ge_23_03_1" && Ge_23_03_1.ge_23_03_1 != null)
            {
                Ge_23_03_1.ge_23_03_1.txtNVendedor.Text = vendedor["numero"].ToString();
                Ge_23_03_1.ge_23_03_1.txtVendedor.Text = vendedor["nome"].ToString();
            }
            DialogResult = DialogResult.OK;
            Close();
        }
    }
}
