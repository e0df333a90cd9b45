// financeiro.Ge_46_10: the printed view of the account statement that Ge_46_00 opens in report mode. It
// shows the open Ge_46_00's (ge_46_00) statement rows with a running balance that starts from the earlier
// balance (somaSaldo), and the credits, debits and final balance.
using System;
using System.Data;
using System.Drawing;
using System.Linq;
using System.Windows.Forms;

namespace financeiro
{
    public class Ge_46_10 : Meus_Controles.Form_pai2
    {
        public Label lblCabecalho;
        public DataGridView grid_extrato;
        public TextBox txtTotais;
        /// <summary>
        /// dtExtrato is a separate copy, so adding saldo leaves ext.dts1.corrente unchanged.
        /// </summary>
        public DataTable dtExtrato;
        private static readonly string[] colunas = { "data", "conta_", "descricao", "complemento", "nome_conta", "valor", "saldo" };

        public Ge_46_10()
        {
            InitializeComponent();
            Load += Ge_46_10_Load;
        }

        private void Ge_46_10_Load(object sender, EventArgs e)
        {
            // ge_46_00 must be set and its statement rows loaded before this screen loads.
            Ge_46_00 ext = Ge_46_00.ge_46_00;
            // When painelVarias is visible, the header says several accounts. Otherwise it shows
            // the account, followed by " / sub-account" only when that combo is enabled and not
            // empty.
            string contas = ext.painelVarias.Visible ? "Várias contas"
                          : ext.combo_conta.Text + (ext.combo_sub_conta.Enabled && ext.combo_sub_conta.Text != "" ? " / " + ext.combo_sub_conta.Text : "");
            lblCabecalho.Text = Mestre.Ge_00_00.mestre.nome_empresa + Environment.NewLine +
                                "Extrato: " + contas + "   Período: " + ext.dateInicial.Value.ToShortDateString() + " a " + ext.dateFinal.Value.ToShortDateString();

            // The running balance and the final balance both start from somaSaldo.
            double saldoAnterior = ext.somaSaldo;
            dtExtrato = ComSaldo(ext.dts1.corrente, saldoAnterior);
            grid_extrato.DataSource = dtExtrato;
            foreach (DataGridViewColumn c in grid_extrato.Columns)
                c.Visible = colunas.Contains(c.DataPropertyName);
            foreach (string n in new[] { "valor", "saldo" })
                if (grid_extrato.Columns.Contains(n))
                {
                    grid_extrato.Columns[n].DefaultCellStyle.Format = "n2";
                    grid_extrato.Columns[n].DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight;
                }
            grid_extrato.AutoResizeColumns(DataGridViewAutoSizeColumnsMode.AllCells);

            // Credits are the positive values, and debits are the negative ones summed as a
            // negative number. For example, a saldo anterior of 100 with rows of +50 and -30 gives
            // 50 and -30, and a final balance of 120, which equals the last row's saldo.
            double creditos = dtExtrato.AsEnumerable().Select(Valor).Where(v => v > 0).Sum();
            double debitos = dtExtrato.AsEnumerable().Select(Valor).Where(v => v < 0).Sum();
            txtTotais.Text = "Saldo anterior: " + saldoAnterior.ToString("n2") + Environment.NewLine +
                             "Créditos: " + creditos.ToString("n2") + Environment.NewLine +
                             "Débitos: " + debitos.ToString("n2") + Environment.NewLine +
                             "Saldo final: " + (saldoAnterior + creditos + debitos).ToString("n2");
        }

        /// <summary>
        /// A null valor counts as 0 here, both in the running balance and in the totals.
        /// </summary>
        private static double Valor(DataRow r)
        {
            return r["valor"] == DBNull.Value ? 0 : Convert.ToDouble(r["valor"]);
        }

        /// <summary>A copy of the statement rows with a column saldo: the earlier balance plus each valor in turn.</summary>
        public static DataTable ComSaldo(DataTable corrente, double saldoAnterior)
        {
            DataTable dt = corrente.Copy();
            // The copy keeps none of the source table's constraints.
            dt.Constraints.Clear();
            // If the source already has a saldo column, its values are overwritten below.
            if (!dt.Columns.Contains("saldo")) dt.Columns.Add("saldo", typeof(double));
            double saldo = saldoAnterior;
            // The balance follows the table's row order and not any grid sort. For example,
            // starting from 100, rows of +50 and -30 get 150 and 120.
            foreach (DataRow r in dt.Rows)
            {
                saldo += Valor(r);
                r["saldo"] = saldo;
            }
            return dt;
        }

        /// <summary>
        /// Docking is laid out from the back of the z-order forward, so bringing the grid to the
        /// front lets it fill whatever the header, totals box and base panel leave.
        /// </summary>
        private void InitializeComponent()
        {
            label_Controles.Text = "Extrato de Contas";
            lblCabecalho = new Label { Name = "lblCabecalho", Dock = DockStyle.Top, Height = 40, Font = new Font(FontFamily.GenericSansSerif, 9.75F, FontStyle.Bold) };
            grid_extrato = new DataGridView
            {
                Name = "grid_extrato", Dock = DockStyle.Fill, ReadOnly = true, AllowUserToAddRows = false, AllowUserToDeleteRows = false,
                AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells, RowHeadersVisible = false
            };
            txtTotais = new TextBox { Name = "txtTotais", Dock = DockStyle.Bottom, Height = 76, Multiline = true, ReadOnly = true };
            Controls.Add(grid_extrato);
            Controls.Add(txtTotais);
            Controls.Add(lblCabecalho);
            lblCabecalho.BringToFront();
            painelGradiente_Controles.SendToBack();
            grid_extrato.BringToFront();
            Name = "Ge_46_10";
            Text = "Extrato de Contas";
            ClientSize = new Size(820, 520);
            StartPosition = FormStartPosition.CenterScreen;
        }
    }
}
