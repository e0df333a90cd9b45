// Ge_46_00 (account statement) and Ge_37_00 (cash statement), opened from Ge_00_00: each lists the seeded
// postings of a period.
using System;
using System.Data;
using System.Linq;
using System.Windows.Forms;
using Xunit;

namespace Screens.Tests
{
    /// <summary>
    /// The "Telas" collection makes xUnit run these tests one after another instead of in parallel
    /// with the other screen tests in the same collection, since they share Ge_00_00 and the
    /// message list.
    /// </summary>
    [Collection("Telas")]
    public class ExtratoTests
    {
        [Fact]
        public void Ge_46_00_mostra_o_extrato_da_conta_com_o_saldo()
        {
            // Messages are cleared first, so the later Assert.Empty(Tela.Mensagens) sees only what
            // this screen reported.
            Tela.LimpaMensagens();
            var tela = Tela.Executa(() => Principal.Abre().AbrirPrograma("Ge_46_00"));
            Tela.Processa();
            try
            {
                Tela.Executa(() =>
                {
                    // Single-account mode is chosen before the combo is set, so the report reads
                    // combo_conta.
                    Tela.Chama(tela, "btnUmaConta_Click", tela, EventArgs.Empty);
                    Tela.Campo<ComboBox>(tela, "combo_conta").SelectedValue = 1002;
                    // A window of 15 days leaves out the 5.000,00 posted forty days ago; it comes
                    // back only as the earlier balance in somaSaldo, while the grid holds the two
                    // postings inside the window.
                    Tela.Campo<DateTimePicker>(tela, "dateInicial").Value = DateTime.Today.AddDays(-15);
                    Tela.Campo<DateTimePicker>(tela, "dateFinal").Value = DateTime.Today;
                    Tela.Chama(tela, "btnRelatorio_Click", tela, EventArgs.Empty);
                });
                Tela.Processa();
                // Account 1002 (bank): 5.000,00 forty days ago, then 400,00 received and 35,90 of fees.
                var grade = Tela.Campo<DataGridView>(tela, "grid32");
                // The values keep grid order, so the assertion also requires 400,00 to come before
                // -35,90.
                var valores = Tela.Executa(() => grade.Rows.Cast<DataGridViewRow>().Select(r => Convert.ToDecimal(r.Cells["valor"].Value)).ToList());
                Assert.Equal(new[] { 400.00m, -35.90m }, valores);
                Assert.Equal(5000.0, Tela.Campo<double>(tela, "somaSaldo"), 2);
                // The first row's description column names title 5000.
                Assert.Equal("TITULO 5000", Tela.Executa(() => grade.Rows[0].Cells["dataGridViewTextBoxColumn1"].Value.ToString()));
                Assert.Empty(Tela.Mensagens);

                // Then the default interest account (item 23) from further back: the 2,00 of posting 103 is named after
                // another line of its settlement, not after the interest account.
                Tela.Executa(() =>
                {
                    // The same screen is reused without reopening, and only the account and start
                    // date change; dateFinal stays at today.
                    Tela.Campo<ComboBox>(tela, "combo_conta").SelectedValue = 3201;
                    Tela.Campo<DateTimePicker>(tela, "dateInicial").Value = DateTime.Today.AddDays(-20);
                    Tela.Chama(tela, "btnRelatorio_Click", tela, EventArgs.Empty);
                });
                // Single() requires exactly one row of posting 103 in the dataset's corrente table
                // for this account and period.
                string nome = Tela.Executa(() => Tela.Campo<dataset.dts1>(tela, "dts1").corrente.Select("nrocomum = 103").Single()["nome_conta"].ToString());
                Assert.Contains(nome, new[] { "CAIXA GERAL", "CLIENTE BETA" });
            }
            finally
            {
                // The screen is closed even when an assertion fails, so the next test in the
                // collection starts without it.
                Tela.Executa(() => tela.Close());
            }
        }

        [Fact]
        public void Ge_37_00_mostra_o_extrato_de_caixa_do_periodo()
        {
            Tela.LimpaMensagens();
            var tela = Tela.Executa(() => Principal.Abre().AbrirPrograma("Ge_37_00"));
            Tela.Processa();
            decimal[] valores = null;
            string totais = null;
            string[] apertadas = null;
            // The report form Ge_37_10 that btnRelatorio opens is read in this callback, when it
            // opens, and the values are kept in the locals above for the assertions.
            Tela.AoAbrir = f =>
            {
                var relatorio = (financeiro.Ge_37_10)f;
                // The amounts are sorted, so the check does not depend on the order of the grid's
                // rows.
                valores = relatorio.grid_extrato.Rows.Cast<DataGridViewRow>().Select(r => Convert.ToDecimal(r.Cells["valor"].Value)).OrderBy(v => v).ToArray();
                totais = relatorio.txtTotais.Text;
                apertadas = Apertadas(relatorio.grid_extrato);
            };
            try
            {
                Tela.Executa(() =>
                {
                    // Setting Checked does not raise Click, so the handler is called by hand to
                    // switch the screen to period mode.
                    Tela.Campo<RadioButton>(tela, "radioPeriodo").Checked = true;
                    Tela.Chama(tela, "radioPeriodo_Click", tela, EventArgs.Empty);
                    Tela.Campo<ComboBox>(tela, "comboCaixa").Text = "TODOS";
                    Tela.Campo<DateTimePicker>(tela, "dateInicial").Value = DateTime.Today.AddDays(-1);
                    Tela.Campo<DateTimePicker>(tela, "dateFinal").Value = DateTime.Today;
                    Tela.Chama(tela, "btnRelatorio_Click", tela, EventArgs.Empty);
                });
                // Yesterday's register holds the slips of titles 5001/5002, today's the sales of orders 1003/1004.
                Assert.Equal(new[] { 180.00m, 250.00m, 850.00m, 1500.00m }, valores);
                // The total is the sum of the four amounts: 180,00 + 250,00 + 850,00 + 1.500,00 =
                // 2.780,00, written with the comma decimal format that the report text uses.
                Assert.Contains("Total dos movimentos: 2.780,00", totais);
                Assert.Empty(apertadas);
                Assert.Empty(Tela.Mensagens);
            }
            finally
            {
                // The callback is cleared so forms opened by later tests are not cast to Ge_37_10.
                Tela.AoAbrir = null;
                Tela.Executa(() => tela.Close());
            }
        }

        /// <summary>The visible columns narrower than the text of their header or of one of their cells.</summary>
        private static string[] Apertadas(DataGridView grade)
        {
            // Each visible column is tested against its header and the formatted text of every
            // row, measured in the grid's font; a column is returned as "header (width)" so a
            // failed Assert.Empty shows which columns were too narrow.
            return grade.Columns.Cast<DataGridViewColumn>().Where(c => c.Visible)
                .Where(c => new[] { c.HeaderText }.Concat(grade.Rows.Cast<DataGridViewRow>().Select(r => Convert.ToString(r.Cells[c.Index].FormattedValue)))
                    .Any(t => TextRenderer.MeasureText(t, grade.Font).Width > c.Width))
                .Select(c => c.HeaderText + " (" + c.Width + ")").ToArray();
        }

        [Fact]
        public void Ge_46_00_extrato_de_varias_contas_da_o_total_de_cada_conta_e_de_cada_cliente()
        {
            Tela.LimpaMensagens();
            var tela = Tela.Executa(() => Principal.Abre().AbrirPrograma("Ge_46_00"));
            Tela.Processa();
            var dados = Tela.Campo<dataset.dts1>(tela, "dts1");
            var contas = dados.contas;
            // The combos are set by position, so this looks up the row of contas with the given
            // auxiliar and uses its index; it relies on the combo listing contas in table order,
            // and it throws when no row matches.
            Func<int, int> indice = auxiliar => contas.Rows.IndexOf(contas.Select("auxiliar = " + auxiliar)[0]);
            var combo = Tela.Campo<ComboBox>(tela, "combo_conta");
            // Total rows are the corrente rows whose complemento is TOTAL; they are formatted with
            // "n2", so the expected strings follow the current culture's separators.
            Func<string[]> totais = () => Tela.Executa(() => dados.corrente.Select("complemento = 'TOTAL'").Select(r => Convert.ToDecimal(r["valor"]).ToString("n2")).ToArray());
            try
            {
                // The saved default list (item 23: 3201, interest received), while the single-account combo holds a
                // supplier account (2101): 2,00 of interest of posting 103, named after its counterpart, the cash.
                Tela.Executa(() =>
                {
                    // Multi-account mode uses the saved list, so the single-account combo set next
                    // must not affect the result.
                    Tela.Chama(tela, "btnVariasContas_Click", tela, EventArgs.Empty);
                    combo.SelectedIndex = indice(2101);
                    Tela.Campo<DateTimePicker>(tela, "dateInicial").Value = DateTime.Today.AddDays(-20);
                    Tela.Campo<DateTimePicker>(tela, "dateFinal").Value = DateTime.Today;
                    Tela.Chama(tela, "btnRelatorio_Click", tela, EventArgs.Empty);
                });
                // A single total, -2,00, shows that only the list's account was reported, not
                // 2101.
                Assert.Equal(new[] { "-2,00" }, totais());
                Assert.Equal("CAIXA GERAL", Tela.Executa(() => dados.corrente.Select("complemento <> 'TOTAL'").Single()["nome_conta"].ToString()));

                // The list cleared, then two clients of 1101 while the single-account combo holds a plain account: one
                // total for each client, of the client's own rows.
                var contasAdd = Tela.Campo<ComboBox>(tela, "comboContasAdd");
                var clientes = Tela.Campo<ComboBox>(tela, "comboSubContasAdd");
                Tela.Executa(() =>
                {
                    // After clearing, adding 1101 must be possible even though it has
                    // sub-accounts; the assertion message says the cleared list still refuses it.
                    Tela.Chama(tela, "btnLimparLista_Click", tela, EventArgs.Empty);
                    contasAdd.SelectedIndex = indice(1101);
                    Assert.True(Tela.Campo<Control>(tela, "btnAdd").Enabled, "a lista limpa ainda recusa a conta com sub-contas");
                    foreach (int cliente in new[] { 2, 3 })
                    {
                        // Each client is chosen as a sub-account of 1101 and added to the list in
                        // turn.
                        clientes.SelectedValue = cliente;
                        Tela.Chama(tela, "btnAdd_Click", tela, EventArgs.Empty);
                    }
                    combo.SelectedIndex = indice(1002);
                    Tela.Chama(tela, "btnRelatorio_Click", tela, EventArgs.Empty);
                });
                // Each client's expected total is the sum of its own non-total rows, formatted
                // with "n2" like the totals, so the strings can be compared as they are.
                Func<int, string> soma = cliente => Tela.Executa(() => dados.corrente.Select("complemento <> 'TOTAL' AND diversos_id = " + cliente).Sum(r => Convert.ToDecimal(r["valor"])).ToString("n2"));
                // The totals must come in list order, client 2 before client 3.
                Assert.Equal(new[] { soma(2), soma(3) }, totais());
            }
            finally
            {
                Tela.Executa(() => tela.Close());
            }
        }

        [Fact]
        public void Ge_46_10_imprime_o_extrato_com_as_colunas_do_tamanho_do_texto()
        {
            Tela.LimpaMensagens();
            var tela = Tela.Executa(() => Principal.Abre().AbrirPrograma("Ge_46_00"));
            Tela.Processa();
            string[] apertadas = null;
            string totais = null;
            Tela.AoAbrir = f =>
            {
                // button_26 opens the printable report Ge_46_10, which is read here when it opens.
                var relatorio = (financeiro.Ge_46_10)f;
                totais = relatorio.txtTotais.Text;
                apertadas = Apertadas(relatorio.grid_extrato);
            };
            try
            {
                Tela.Executa(() =>
                {
                    Tela.Chama(tela, "btnUmaConta_Click", tela, EventArgs.Empty);
                    Tela.Campo<ComboBox>(tela, "combo_conta").SelectedValue = 1002;
                    Tela.Campo<DateTimePicker>(tela, "dateInicial").Value = DateTime.Today.AddDays(-15);
                    Tela.Campo<DateTimePicker>(tela, "dateFinal").Value = DateTime.Today;
                    Tela.Chama(tela, "button_26_Click", tela, EventArgs.Empty);
                });
                // Same account and window as the first test: 5.000,00 earlier balance + 400,00 −
                // 35,90 = 5.364,10.
                Assert.Contains("Saldo final: 5.364,10", totais);
                Assert.Empty(apertadas);
            }
            finally
            {
                Tela.AoAbrir = null;
                Tela.Executa(() => tela.Close());
            }
        }
    }
}
