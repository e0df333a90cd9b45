// Fa_27_00 (bank slips on the dot-matrix printer), opened from Ge_00_00: prints the open receivables of a
// period on the chosen bank's form; each slip is spooled to the file Boletos beside the program and sent
// to the printer of empresa_parametro item 54 (a file here), which keeps every slip.
using System;
using System.Linq;
using System.IO;
using System.Text;
using System.Windows.Forms;
using Mestre.classes;
using Xunit;

namespace Screens.Tests
{
    [Collection("Telas")]
    public class BoletoMatricialTests
    {
        [Fact]
        public void Fa_27_00_imprime_os_boletos_do_periodo_na_matricial()
        {
            string spool = AppDomain.CurrentDomain.BaseDirectory + "Boletos";
            string impressora = Path.GetFullPath(new comandos_sql().RetornaDataSet("SELECT campo_string FROM empresa_parametro WHERE item = 54").Tables[0].Rows[0][0].ToString());
            File.Delete(spool);
            File.Delete(impressora);
            Tela.LimpaMensagens();
            var tela = Tela.Executa(() => Principal.Abre().AbrirPrograma("Fa_27_00"));
            Tela.Processa();
            try
            {
                int titulos = 0;
                string[] nomes = null;
                Tela.Executa(() =>
                {
                    Tela.Campo<DateTimePicker>(tela, "dateTimePicker1").Value = DateTime.Today;
                    Tela.Campo<DateTimePicker>(tela, "dateTimePicker2").Value = DateTime.Today.AddDays(30);
                    Tela.Chama(tela, "btnFiltrar_Click", tela, EventArgs.Empty);
                    titulos = Tela.Campo<System.Data.DataTable>(tela, "dtTitulos").Rows.Count;
                    nomes = Tela.Campo<DataGridView>(tela, "grid31").Rows.Cast<DataGridViewRow>().Select(r => Convert.ToString(r.Cells["nome"].Value)).ToArray();
                    Tela.Campo<ComboBox>(tela, "cbBanco").SelectedItem = "341 - ITAÚ";
                    Tela.Campo<CheckBox>(tela, "checkBox_selecionarTodos").Checked = true;
                    Tela.Chama(tela, "checkBox_selecionarTodos_Click", tela, EventArgs.Empty);
                    Tela.Chama(tela, "btnImprimir_Click", tela, EventArgs.Empty);
                });
                // Receivables 5001 (1.500,00) and 5002 (850,00) fall due in the period; the spool holds the last slip,
                // the printer both.
                Assert.Equal(2, titulos);
                Assert.Equal(new[] { "CLIENTE ALFA LTDA", "CLIENTE BETA" }, nomes.Select(n => n.Trim()).OrderBy(n => n));
                string boleto = File.ReadAllText(spool, Encoding.GetEncoding(850));
                Assert.StartsWith("\u001b0", boleto);
                Assert.Contains(DateTime.Today.AddDays(20).ToString("dd/MM/yy"), boleto);
                Assert.Contains("850,00", boleto);
                Assert.Contains("CLIENTE BETA", boleto);
                Assert.EndsWith("\f", boleto);
                Assert.Empty(Tela.Mensagens);
                string impressos = File.ReadAllText(impressora, Encoding.GetEncoding(850));
                Assert.Equal(2, impressos.Count(c => c == '\f'));
                Assert.Contains("1.500,00", impressos);
                Assert.EndsWith(boleto, impressos);
            }
            finally
            {
                Tela.Executa(() => tela.Close());
                File.Delete(spool);
                File.Delete(impressora);
            }
        }
    }
}
