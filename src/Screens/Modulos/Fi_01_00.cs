// financeiro.Fi_01_00: the titles screen. Finds the company's titles by number or by holder name, colours
// them by state, and opens a title's settlements (Fi_01_10) with a double click; Fi_01_10 hands control back
// through the static fi_01_00.
using System;
using System.Collections.Generic;
using System.Data;
using System.Drawing;
using System.Windows.Forms;
using Mestre.classes;

namespace financeiro
{
    public class Fi_01_00 : Meus_Controles.Form_pai2
    {
        /// <summary>The open instance, set when the screen is created.</summary>
        public static Fi_01_00 fi_01_00;

        public int Empresa = Mestre.Properties.Settings.Default.SettingEmpresa;
        public RadioButton rb_titulo;
        public RadioButton rb_nome;
        public TextBox txt_titulo;
        public Button btn_pesquisar;
        public DataGridView grid_titulos;
        public DataTable dtTitulos = new DataTable();
        private readonly comandos_sql sql_ = new comandos_sql();

        public Fi_01_00()
        {
            InitializeComponent();
            fi_01_00 = this;
        }

        /// <summary>Loads the titles whose number is txt_titulo (rb_titulo) or whose holder's name contains it.</summary>
        public void btn_pesquisar_Click(object sender, EventArgs e)
        {
            var p = new Dictionary<string, object> { { "empresa", Empresa } };
            string filtro;
            if (rb_titulo.Checked)
            {
                int titulo;
                if (!int.TryParse(txt_titulo.Text.Trim(), out titulo))
                {
                    MessageBox.Show("Digite o número do título!", "Atenção!", MessageBoxButtons.OK, MessageBoxIcon.Asterisk);
                    return;
                }
                filtro = " AND t.titulo = @titulo";
                p.Add("titulo", titulo);
            }
            else
            {
                filtro = " AND EXISTS (SELECT 1 FROM corrente c, diversos d WHERE c.empresa_id = t.empresa_id AND c.numero = t.origem " +
                         "AND d.record_id = c.diversos_id AND d.nome ILIKE @nome)";
                p.Add("nome", "%" + txt_titulo.Text.Trim() + "%");
            }
            dtTitulos = sql_.RetornaDataSet(
                "SELECT t.record_id, t.titulo, t.vencimento, t.valor, t.saldo, t.baixas, t.situacao, t.complemento, " +
                "(SELECT d.nome FROM corrente c, diversos d WHERE c.empresa_id = t.empresa_id AND c.numero = t.origem " +
                " AND d.record_id = c.diversos_id AND c.diversos_id > 0 ORDER BY c.record_id LIMIT 1) AS nome_conta " +
                "FROM titulos t WHERE t.empresa_id = @empresa" + filtro + " ORDER BY t.vencimento, t.titulo", p).Tables[0];
            grid_titulos.DataSource = dtTitulos;
            ColorirGrid();
        }

        /// <summary>Reversed titles grey, settled green, overdue red, open blue.</summary>
        public void ColorirGrid()
        {
            foreach (DataGridViewRow linha in grid_titulos.Rows)
            {
                var r = linha.DataBoundItem as DataRowView;
                if (r == null) continue;
                Color fundo = Color.White, texto = Color.RoyalBlue;
                if (r["situacao"] != DBNull.Value && !Convert.ToBoolean(r["situacao"]))
                {
                    fundo = Color.LightGray; texto = Color.Black;
                }
                else if (r["saldo"] != DBNull.Value && Convert.ToDouble(r["saldo"]) == 0)
                {
                    fundo = Color.Green; texto = Color.White;
                }
                else if (r["vencimento"] != DBNull.Value && Convert.ToDateTime(r["vencimento"]) < DateTime.Today)
                {
                    fundo = Color.Red; texto = Color.White;
                }
                linha.DefaultCellStyle.BackColor = fundo;
                linha.DefaultCellStyle.ForeColor = texto;
            }
        }

        private void grid_titulos_CellDoubleClick(object sender, DataGridViewCellEventArgs e)
        {
            if (e.RowIndex < 0) return;
            var r = grid_titulos.Rows[e.RowIndex].DataBoundItem as DataRowView;
            if (r == null) return;
            fi_01_00 = this;
            using (var baixas = new Fi_01_10(Convert.ToInt64(r["record_id"])))
                baixas.ShowDialog(this);
        }

        private void InitializeComponent()
        {
            label_Controles.Text = "Títulos";
            var topo = new Panel { Dock = DockStyle.Top, Height = 40 };
            rb_titulo = new RadioButton { Name = "rb_titulo", Text = "Título", Location = new Point(10, 10), AutoSize = true, Checked = true };
            rb_nome = new RadioButton { Name = "rb_nome", Text = "Titular", Location = new Point(100, 10), AutoSize = true };
            txt_titulo = new TextBox { Name = "txt_titulo", Location = new Point(190, 8), Width = 240 };
            btn_pesquisar = new Button { Name = "btn_pesquisar", Text = "Pesquisar", Location = new Point(440, 6), Width = 90 };
            btn_pesquisar.Click += btn_pesquisar_Click;
            txt_titulo.KeyDown += (s, e) => { if (e.KeyCode == Keys.Enter) { e.SuppressKeyPress = true; btn_pesquisar_Click(s, e); } };
            topo.Controls.AddRange(new Control[] { rb_titulo, rb_nome, txt_titulo, btn_pesquisar });
            grid_titulos = new DataGridView
            {
                Name = "grid_titulos", Dock = DockStyle.Fill, ReadOnly = true, AllowUserToAddRows = false, AllowUserToDeleteRows = false,
                SelectionMode = DataGridViewSelectionMode.FullRowSelect, AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
            };
            grid_titulos.CellDoubleClick += grid_titulos_CellDoubleClick;
            grid_titulos.Sorted += (s, e) => ColorirGrid();
            Controls.Add(grid_titulos);
            Controls.Add(topo);
            topo.BringToFront();
            painelGradiente_Controles.SendToBack();
            grid_titulos.BringToFront();
            Shown += (s, e) => ColorirGrid();
            Name = "Fi_01_00";
            Text = "Títulos";
            ClientSize = new Size(760, 440);
        }
    }
}
