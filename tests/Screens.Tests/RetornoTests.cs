// Fi_20_00 (collections return) and Fi_22_00 (payables return), opened from Ge_00_00: each reads a bank
// return file that the test writes, as a user picks it in the file dialog, and settles the seeded titles.
using System;
using System.Data;
using System.IO;
using System.Linq;
using System.Text;
using System.Windows.Forms;
using Mestre.classes;
using Xunit;

namespace Screens.Tests
{
    /// <summary>
    /// Puts these tests in the same xUnit collection as the other screen tests, so xUnit runs them
    /// one after another: they share Tela's single UI thread, its message list and file queue, and
    /// the database rows that Retrato saves and puts back.
    /// </summary>
    [Collection("Telas")]
    public class RetornoTests
    {
        private readonly comandos_sql sql = new comandos_sql();

        /// <summary>
        /// Pads text to a fixed width. By default it is left-aligned with the fill after it; with
        /// aDireita it is right-aligned with the fill before it. Longer text is not cut. For
        /// example, Campo("98765", 12, '0', true) gives "000000098765".
        /// </summary>
        private static string Campo(string texto, int tamanho, char preenche = ' ', bool aDireita = false)
        {
            return aDireita ? texto.PadLeft(tamanho, preenche) : texto.PadRight(tamanho, preenche);
        }

        /// <summary>
        /// Writes an amount as whole cents in 15 zero-padded digits. For example, 1490.00 becomes
        /// 149000 and then "000000000149000". The cast to long drops any fraction of a cent.
        /// </summary>
        private static string Valor(decimal v) { return ((long)(v * 100)).ToString().PadLeft(15, '0'); }

        // CNAB 240, bank 001: file header (remittance number at 158), then a T segment (movement code,
        // nosso número, title number, due date, face value, title again in the company's field) and a
        // U segment (interest, discount, paid and net amounts) per slip.
        private static string Cnab240(params (int titulo, decimal valor, decimal juros, decimal desconto)[] titulos)
        {
            var linhas = new StringBuilder();
            // "00100000" plus 149 spaces takes 157 characters, so "000123" starts at position 158,
            // where the header's remittance number is read.
            linhas.AppendLine(Campo("00100000" + Campo("", 149) + "000123", 240));
            // Numbers the T and U lines one after another across all slips: the first slip gets T
            // 00001 and U 00002, the second gets T 00003 and U 00004.
            int seq = 1;
            foreach (var t in titulos)
            {
                // Gives every T segment a due date ten days after the run date, in ddMMyyyy.
                string vencimento = DateTime.Today.AddDays(10).ToString("ddMMyyyy");
                // The title number goes in three places: zero-padded to 10 digits inside a
                // 20-character field, as plain text in a 15-character field, and right-aligned
                // with zeros in the 25-character company field at the end.
                linhas.AppendLine(Campo("0010001" + "3" + (seq++).ToString("00000") + "T" + " " + "06" + "01234" + "5" +
                    Campo("98765", 12, '0', true) + "0" + " " + Campo(t.titulo.ToString("0000000000"), 20) + "7" +
                    Campo(t.titulo.ToString(), 15) + vencimento + Valor(t.valor) + Campo("", 9) +
                    Campo(t.titulo.ToString(), 25, '0', true), 240));
                // Paid and net amounts are both valor + juros - desconto, with two zero amounts
                // before them. For 5001 this is 1500 + 0 - 10 = 1490, and for 5002 it is 850 + 5 -
                // 0 = 855.
                linhas.AppendLine(Campo("0010001" + "3" + (seq++).ToString("00000") + "U" + " " + "06" + Valor(t.juros) + Valor(t.desconto) +
                    Valor(0) + Valor(0) + Valor(t.valor + t.juros - t.desconto) + Valor(t.valor + t.juros - t.desconto), 240));
            }
            return linhas.ToString();
        }

        [Fact]
        public void Fi_20_00_baixa_os_titulos_do_arquivo_de_retorno()
        {
            string arquivo = Path.Combine(Path.GetTempPath(), "retorno_fi_20_00.ret");
            // Two slips: 5001 with a 10.00 discount and 5002 with 5.00 interest, so the test posts
            // a discount and an interest entry.
            File.WriteAllText(arquivo, Cnab240((5001, 1500.00m, 0m, 10.00m), (5002, 850.00m, 5.00m, 0m)));
            // Rows that the run adds to corrente, contrapartida, sispag and logs are deleted on
            // Dispose, and titles 5001 and 5002 and parameter 19 get their saved values back.
            using (new Retrato(new[] { "corrente", "contrapartida", "sispag", "logs" },
                "titulos WHERE titulo IN (5001, 5002)", "empresa_parametro WHERE item = 19"))
            {
                // Clears the list so the message assertions below see only the message boxes that
                // this test raises.
                Tela.LimpaMensagens();
                var tela = Tela.Executa(() => Principal.Abre().AbrirPrograma("Fi_20_00"));
                Tela.Processa();
                try
                {
                    // The path must be queued before the click. btn_filtrar_Click opens a file
                    // dialog, and Tela's timer types the next queued path into it and presses
                    // Open.
                    Tela.Arquivos.Enqueue(arquivo);
                    Tela.Executa(() => Tela.Chama(tela, "btn_filtrar_Click", tela, EventArgs.Empty));
                    var linhas = Tela.Campo<DataTable>(tela, "arquivo_retorno").Rows.Cast<DataRow>().ToList();
                    Assert.Equal(new[] { "5001", "5002" }, linhas.Select(l => l["titulo"].ToString()));
                    Assert.All(linhas, l => Assert.True((bool)l["pode_baixar"]));
                    // The grid shows the rows' values, and a click on a cell shows the row's occurrence.
                    var grade = Tela.Campo<DataGridView>(tela, "grid31");
                    Assert.Equal("5002", Tela.Executa(() => Convert.ToString(grade.Rows[1].Cells["ColTitulo"].Value)));
                    Tela.Executa(() =>
                    {
                        // CurrentCell moves to row 1 first and the event is raised for column 1,
                        // row 1, so both the current row and the event's row point at slip 5002.
                        grade.CurrentCell = grade.Rows[1].Cells["nomeDataGridViewTextBoxColumn"];
                        Tela.Chama(tela, "grid31_CellClick", grade, new DataGridViewCellEventArgs(1, 1));
                    });
                    Assert.Equal(linhas[1]["ocorrencia"].ToString(), Tela.Campo<Label>(tela, "lblOcorrencia").Text);

                    Tela.Executa(() =>
                    {
                        // Setting Checked in code does not raise Click, so its handler is called
                        // by hand. The account 1002 is chosen before btn_concluir_Click runs.
                        Tela.Chama(tela, "btnRegistrar_Click", tela, EventArgs.Empty);
                        Tela.Campo<CheckBox>(tela, "checkBox_selecionarTodos").Checked = true;
                        Tela.Chama(tela, "checkBox_selecionarTodos_Click", tela, EventArgs.Empty);
                        Tela.Chama(tela, "btn_baixar_Click", tela, EventArgs.Empty);
                        Tela.Campo<ComboBox>(tela, "comboconta").SelectedValue = 1002;
                        Tela.Chama(tela, "btn_concluir_Click", tela, EventArgs.Empty);
                    });
                    // Lets the message box timer record the success text before the next line
                    // reads Mensagens.
                    Tela.Processa();
                    Assert.Contains("Baixa(s) realizada(s) com sucesso !!!", Tela.Mensagens);

                    DataTable titulos = sql.RetornaDataSet("SELECT titulo, saldo, baixas FROM titulos WHERE titulo IN (5001, 5002) ORDER BY titulo").Tables[0];
                    Assert.All(titulos.Rows.Cast<DataRow>(), t => { Assert.Equal(0m, Convert.ToDecimal(t["saldo"])); Assert.Equal(1, Convert.ToInt32(t["baixas"])); });
                    DataTable banco = sql.RetornaDataSet("SELECT valor FROM corrente WHERE auxiliar_conta = 1002 AND historico = 'RECEBIMENTO SISPAG' ORDER BY valor").Tables[0];
                    // ORDER BY valor puts 855 before 1490. These are the net amounts from the U
                    // segments posted to the bank account.
                    Assert.Equal(new[] { 855.00m, 1490.00m }, banco.Rows.Cast<DataRow>().Select(r => Convert.ToDecimal(r["valor"])));
                    // The 5.00 interest of slip 5002 is posted as -5 on account 3201.
                    Assert.Equal(1L, sql.RetornaScalar("SELECT count(*) FROM corrente WHERE auxiliar_conta = 3201 AND valor = -5 AND historico = 'RECEBIMENTO SISPAG'"));
                    // The discount is a debit on its account, so each settlement's entries sum to zero.
                    Assert.Equal(1L, sql.RetornaScalar("SELECT count(*) FROM corrente WHERE auxiliar_conta = 4201 AND valor = 10 AND historico = 'RECEBIMENTO SISPAG'"));
                    // The bank's +1490 and +855, the interest's -5 and the discount's +10 add up
                    // to 2350. For the sum to be zero, the other entries of this history total
                    // -2350, which is minus the face values 1500 + 850.
                    Assert.Equal(0m, Convert.ToDecimal(sql.RetornaScalar("SELECT sum(valor) FROM corrente WHERE historico = 'RECEBIMENTO SISPAG'")));
                    // Each returned slip leaves a sispag row of type RT that is marked as settled.
                    Assert.Equal(2L, sql.RetornaScalar("SELECT count(*) FROM sispag WHERE tipo = 'RT' AND baixado = true AND titulo IN (5001, 5002)"));
                }
                finally
                {
                    Tela.Executa(() => { if (!tela.IsDisposed) tela.Close(); });
                    File.Delete(arquivo);
                }
            }
        }

        // SISPAG return (CNAB 400 payments): detail lines "1" with the payee, the title number at 120,
        // due date at 166, face value at 195, paid amount at 205 and the return code at 279 (BW = paid).
        private static string Sispag(params (int titulo, decimal valor)[] titulos)
        {
            var linhas = new StringBuilder();
            linhas.AppendLine(Campo("0", 400));
            // Each detail line is traced by position: "1" plus 16, 30 and 48 characters ends at
            // 95, "341", "00010" and a space end at 104, and the 15-digit field ends at 119, so
            // the title starts at 120. After its 16 digits and 30 spaces, the date sits at
            // 166–173. After 21 spaces, the 10-digit face value starts at 195 and the 15-digit
            // paid amount at 205. Two zero amounts and 29 spaces then put "BW" at 279.
            foreach (var t in titulos)
                linhas.AppendLine(Campo("1" + Campo("", 16) + Campo("FORNECEDOR GAMA S/A", 30) + Campo("", 48) + "341" + "00010" + " " +
                    Campo("12345", 15, '0', true) + t.titulo.ToString().PadLeft(16, '0') + Campo("", 30) +
                    DateTime.Today.AddDays(5).ToString("yyyyMMdd") + Campo("", 21) + ((long)(t.valor * 100)).ToString().PadLeft(10, '0') +
                    Valor(t.valor) + Valor(0) + Valor(0) + Campo("", 29) + "BW", 400));
            linhas.AppendLine(Campo("9", 400));
            return linhas.ToString();
        }

        [Fact]
        public void Fi_22_00_baixa_os_titulos_a_pagar_do_retorno_sispag()
        {
            // A folder with digits in its name: the remittance number comes from the file's name alone.
            string arquivo = Path.Combine(Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), "ret2")).FullName, "PG0415.ret");
            // Two payables, 7001 for 2300.00 and 7002 for 640.00, both returned as paid.
            File.WriteAllText(arquivo, Sispag((7001, 2300.00m), (7002, 640.00m)));
            using (new Retrato(new[] { "corrente", "contrapartida", "sispag", "logs" },
                "titulos WHERE titulo IN (7001, 7002)", "empresa_parametro WHERE item = 19"))
            {
                Tela.LimpaMensagens();
                var tela = Tela.Executa(() => Principal.Abre().AbrirPrograma("Fi_22_00"));
                Tela.Processa();
                try
                {
                    Tela.Arquivos.Enqueue(arquivo);
                    Tela.Executa(() => Tela.Chama(tela, "btn_filtrar_Click", tela, EventArgs.Empty));
                    // This screen keeps the parsed file in the table arquivo_retorno of its
                    // private DataSet ds, read here through reflection.
                    var linhas = ((DataSet)Tela.Campo(tela, "ds")).Tables["arquivo_retorno"].Rows.Cast<DataRow>().ToList();
                    Assert.Equal(new[] { "7001", "7002" }, linhas.Select(l => l["titulo"].ToString()));
                    Assert.All(linhas, l => Assert.True((bool)l["pode_baixar"] && (bool)l["titulo_localizado"]));
                    var grade = Tela.Campo<DataGridView>(tela, "grid31");
                    Assert.Equal(new[] { "7001", "7002" }, Tela.Executa(() => grade.Rows.Cast<DataGridViewRow>()
                        .Select(r => Convert.ToString(r.Cells["tituloDataGridViewTextBoxColumn"].Value)).ToArray()));

                    // Settling before any row is selected must only show a warning. Nothing is
                    // written at this point.
                    Tela.Executa(() => Tela.Chama(tela, "btn_baixar_Click", tela, EventArgs.Empty));
                    Assert.Equal("Não há nenhum título selecionado !! Favor verificar !!!", Tela.UltimaMensagem());

                    Tela.Executa(() =>
                    {
                        Tela.Campo<CheckBox>(tela, "checkBox_selecionarTodos").Checked = true;
                        Tela.Chama(tela, "checkBox_selecionarTodos_Click", tela, EventArgs.Empty);
                        Tela.Chama(tela, "btn_baixar_Click", tela, EventArgs.Empty);
                        Tela.Campo<ComboBox>(tela, "comboconta").SelectedValue = 1002;
                        Tela.Chama(tela, "btn_concluir_Click", tela, EventArgs.Empty);
                    });
                    Tela.Processa();
                    Assert.Contains("Baixa(s) realizada(s) com sucesso !!!", Tela.Mensagens);

                    DataTable titulos = sql.RetornaDataSet("SELECT saldo, baixas FROM titulos WHERE titulo IN (7001, 7002)").Tables[0];
                    Assert.All(titulos.Rows.Cast<DataRow>(), t => { Assert.Equal(0m, Convert.ToDecimal(t["saldo"])); Assert.Equal(1, Convert.ToInt32(t["baixas"])); });
                    DataTable banco = sql.RetornaDataSet("SELECT valor FROM corrente WHERE auxiliar_conta = 1002 AND historico = 'PAGAMENTO SISPAG' ORDER BY valor").Tables[0];
                    // Payments leave the bank account as negative entries. Ascending order puts
                    // -2300 before -640.
                    Assert.Equal(new[] { -2300.00m, -640.00m }, banco.Rows.Cast<DataRow>().Select(r => Convert.ToDecimal(r["valor"])));
                    // Remittance 415 is the number in PG0415 without its leading zero.
                    Assert.Equal(2L, sql.RetornaScalar("SELECT count(*) FROM sispag WHERE tipo = 'RT' AND modelo = 'P' AND remessa = 415 AND baixado = true"));
                }
                finally
                {
                    Tela.Executa(() => { if (!tela.IsDisposed) tela.Close(); });
                    File.Delete(arquivo);
                }
            }
        }
    }
}
