// padrao.Ge_63_00: the search dialog for the company's clients, suppliers and other holders (diversos
// linked to the company in empresa_clientes, the excluded link 7 left out). The chosen row is handed
// back in drRetorno (record_id, nome, razao, cgc_cic, bloqueio); drRetorno stays null when nothing is chosen.
using System;
using System.Collections.Generic;
using System.Data;
using System.Drawing;
using System.Windows.Forms;
using Mestre.classes;

namespace padrao
{
    /// <summary>
    /// Searches the company's holders whose name, razão or CNPJ/CPF contains the typed text, and
    /// lets the user pick one. A search fills dtResultado and binds it to the grid. Selecionar
    /// hands back the current row in drRetorno and closes with OK, while Cancelar closes and leaves
    /// drRetorno null.
    /// </summary>
    public class Ge_63_00 : Form
    {
        public DataRow drRetorno;
        public string programa;
        public TextBox txtPesquisa;
        public Button btnPesquisar;
        public DataGridView grid;
        public Button btnSelecionar;
        public Button btnCancelar;
        private DataTable dtResultado = new DataTable();

        /// <summary>programa is the name of the screen that asks (shown in the title).</summary>
        public Ge_63_00(string programa)
        {
            this.programa = programa;
            InitializeComponent();
            Text = "Pesquisa de Titulares - " + programa;
        }

        public void btnPesquisar_Click(object sender, EventArgs e)
        {
            try
            {
                // The text is wrapped in % and matched with ILIKE, so it is found anywhere in the
                // field regardless of case. An empty search lists every holder linked to the
                // company, except those with link 7.
                dtResultado = new comandos_sql().RetornaDataSet(
                    "SELECT d.record_id, d.nome, d.razao, d.cgc_cic, ec.bloqueio " +
                    "FROM diversos d, empresa_clientes ec " +
                    "WHERE ec.empresa_id = @empresa AND ec.cliente_id = d.record_id AND ec.tipo_cadastro NOT IN (7) " +
                    "AND (d.nome ILIKE @texto OR d.razao ILIKE @texto OR d.cgc_cic ILIKE @texto) " +
                    "ORDER BY d.nome",
                    new Dictionary<string, object>
                    {
                        { "empresa", Mestre.Properties.Settings.Default.SettingEmpresa },
                        { "texto", "%" + txtPesquisa.Text.Trim() + "%" }
                    }).Tables[0];
                grid.DataSource = dtResultado;
                // Focus moves to the grid so that pressing Enter picks the current row.
                if (dtResultado.Rows.Count == 0)
                    MessageBox.Show("Nenhum registro encontrado!", "Atenção!", MessageBoxButtons.OK, MessageBoxIcon.Information);
                else
                    grid.Focus();
            }
            catch (Exception ex)
            {
                MessageBox.Show(ex.Message, "Erro", MessageBoxButtons.OK, MessageBoxIcon.Error);
            }
        }

        /// <summary>Hands back the current row of the grid and closes.</summary>
        public void Selecionar()
        {
            // Without a current bound row, the dialog stays open.
            if (grid.CurrentRow == null || grid.CurrentRow.DataBoundItem == null) return;
            drRetorno = ((DataRowView)grid.CurrentRow.DataBoundItem).Row;
            DialogResult = DialogResult.OK;
            Close();
        }

        /// <summary>
        /// Enter in the search box runs the search without the key reaching the box. Enter in the
        /// grid is marked as handled before selecting. Double-clicks on the header row (RowIndex
        /// -1) are ignored.
        /// </summary>
        private void InitializeComponent()
        {
            var topo = new Panel { Dock = DockStyle.Top, Height = 36 };
            var rodape = new Panel { Dock = DockStyle.Bottom, Height = 36 };
            var lbl = new Label { Text = "Nome, razão ou CNPJ/CPF:", AutoSize = true, Location = new Point(6, 10) };
            txtPesquisa = new TextBox { Name = "txtPesquisa", Location = new Point(160, 7), Width = 300 };
            btnPesquisar = new Button { Name = "btnPesquisar", Text = "Pesquisar", Location = new Point(468, 5), Width = 90 };
            grid = new DataGridView
            {
                Name = "grid", Dock = DockStyle.Fill, ReadOnly = true, AllowUserToAddRows = false, AllowUserToDeleteRows = false,
                SelectionMode = DataGridViewSelectionMode.FullRowSelect, MultiSelect = false,
                AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill, RowHeadersVisible = false
            };
            btnSelecionar = new Button { Name = "btnSelecionar", Text = "Selecionar", Location = new Point(376, 5), Width = 90 };
            btnCancelar = new Button { Name = "btnCancelar", Text = "Cancelar", Location = new Point(472, 5), Width = 90, DialogResult = DialogResult.Cancel };
            btnPesquisar.Click += btnPesquisar_Click;
            btnSelecionar.Click += (s, e) => Selecionar();
            grid.CellDoubleClick += (s, e) => { if (e.RowIndex >= 0) Selecionar(); };
            grid.KeyDown += (s, e) => { if (e.KeyCode == Keys.Enter) { e.Handled = true; Selecionar(); } };
            txtPesquisa.KeyDown += (s, e) => { if (e.KeyCode == Keys.Enter) { e.SuppressKeyPress = true; btnPesquisar_Click(s, e); } };
            topo.Controls.Add(lbl);
            topo.Controls.Add(txtPesquisa);
            topo.Controls.Add(btnPesquisar);
            rodape.Controls.Add(btnSelecionar);
            rodape.Controls.Add(btnCancelar);
            Controls.Add(grid);
            Controls.Add(rodape);
            Controls.Add(topo);
            CancelButton = btnCancelar;
            Name = "Ge_63_00";
            ClientSize = new Size(570, 380);
            StartPosition = FormStartPosition.CenterScreen;
            MinimizeBox = false;
            ShowInTaskbar = false;
        }
    }
}
