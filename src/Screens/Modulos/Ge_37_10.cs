// financeiro.Ge_37_10: the cash-register statement that Ge_37_00 opens once it has loaded the movements.
// It shows the open Ge_37_00's (extrato) movements, ordered by order or by payment form as chosen there,
// the totals per payment form and the sales total.
using System;
using System.Collections.Generic;
using System.Data;
using System.Drawing;
using System.Linq;
using System.Windows.Forms;

namespace financeiro
{
    public class Ge_37_10 : Meus_Controles.Form_pai2
    {
        public Label lblCabecalho;
        public DataGridView grid_extrato;
        public TextBox txtTotais;
        /// <summary>
        /// Only the grid columns bound to these names stay visible; every other column of
        /// caixa_movimento is hidden.
        /// </summary>
        private static readonly string[] colunas = { "data", "pedido", "parcela", "descricao", "moeda", "nome_administradora", "complemento", "valor" };

        public Ge_37_10()
        {
            InitializeComponent();
            // Nothing is read from Ge_37_00 until Load, so Ge_37_00.extrato must point at a screen
            // whose movements are already loaded by then.
            Load += Ge_37_10_Load;
        }

        private void Ge_37_10_Load(object sender, EventArgs e)
        {
            Ge_37_00 extrato = Ge_37_00.extrato;
            DataTable mov = extrato.dts1.caixa_movimento;
            // With radioPeriodo checked, the header shows a date range; otherwise it shows only
            // the initial date.
            string periodo = extrato.radioPeriodo.Checked
                ? extrato.dateInicial.Value.ToShortDateString() + " a " + extrato.dateFinal.Value.ToShortDateString()
                : extrato.dateInicial.Value.ToShortDateString();
            lblCabecalho.Text = Mestre.Ge_00_00.mestre.nome_empresa + Environment.NewLine +
                                "Extrato de caixa: " + periodo + "   Caixa: " + extrato.comboCaixa.Text;

            // A separate DataView sorts the grid without touching the sort of caixa_movimento's
            // own default view.
            var dv = new DataView(mov);
            // By payment form, the rows are sorted by moeda and then by pedido inside each form;
            // otherwise by pedido alone.
            dv.Sort = extrato.radioForma.Checked ? "moeda, pedido" : "pedido";
            grid_extrato.DataSource = dv;
            foreach (DataGridViewColumn c in grid_extrato.Columns)
                c.Visible = colunas.Contains(c.DataPropertyName);
            // Formatting is applied only if the bound table actually has a valor column.
            if (grid_extrato.Columns.Contains("valor"))
            {
                grid_extrato.Columns["valor"].DefaultCellStyle.Format = "n2";
                grid_extrato.Columns["valor"].DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight;
            }
            grid_extrato.AutoResizeColumns(DataGridViewAutoSizeColumnsMode.AllCells);
            // The totals are taken from the table itself, so the sort chosen above does not affect
            // them.
            txtTotais.Text = Totais(mov, extrato.total_venda);
        }

        /// <summary>One line per payment form with its sum, then the total of the movements and the sales total.</summary>
        public static string Totais(DataTable mov, double total_venda)
        {
            var linhas = new List<string>();
            double total = 0;
            // Rows are grouped by the text of moeda, so a null moeda forms a group with an empty
            // name. The groups are listed in key order.
            foreach (var g in mov.AsEnumerable().GroupBy(r => r["moeda"].ToString()).OrderBy(g => g.Key))
            {
                // A null valor counts as 0. For example, valores 100 and 50 under one moeda and 30
                // under another give lines of 150 and 30, and a movements total of 180.
                double soma = g.Sum(r => r["valor"] == DBNull.Value ? 0 : Convert.ToDouble(r["valor"]));
                total += soma;
                linhas.Add(g.Key + ": " + soma.ToString("n2"));
            }
            linhas.Add("Total dos movimentos: " + total.ToString("n2"));
            // total_venda comes from the caller and is not derived from mov, so it can differ from
            // the movements total.
            linhas.Add("Total de vendas: " + total_venda.ToString("n2"));
            return string.Join(Environment.NewLine, linhas);
        }

        /// <summary>
        /// Docking is laid out from the back of the z-order forward. Bringing the grid to the front
        /// makes it the last docked control, so it fills the space left by the header, the totals
        /// box and the base form's panel.
        /// </summary>
        private void InitializeComponent()
        {
            label_Controles.Text = "Extrato de Caixa";
            lblCabecalho = new Label { Name = "lblCabecalho", Dock = DockStyle.Top, Height = 40, Font = new Font(FontFamily.GenericSansSerif, 9.75F, FontStyle.Bold) };
            grid_extrato = new DataGridView
            {
                Name = "grid_extrato", Dock = DockStyle.Fill, ReadOnly = true, AllowUserToAddRows = false, AllowUserToDeleteRows = false,
                AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells, RowHeadersVisible = false
            };
            txtTotais = new TextBox { Name = "txtTotais", Dock = DockStyle.Bottom, Height = 110, Multiline = true, ReadOnly = true, ScrollBars = ScrollBars.Vertical };
            Controls.Add(grid_extrato);
            Controls.Add(txtTotais);
            Controls.Add(lblCabecalho);
            lblCabecalho.BringToFront();
            painelGradiente_Controles.SendToBack();
            grid_extrato.BringToFront();
            Name = "Ge_37_10";
            Text = "Extrato de Caixa";
            ClientSize = new Size(820, 520);
            StartPosition = FormStartPosition.CenterScreen;
        }
    }
}
