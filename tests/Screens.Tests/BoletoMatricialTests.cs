// Fa_27_00 (bank slips on the dot-matrix printer), opened from Ge_00_00: prints the open receivables of a
// period on the chosen bank's form; each slip is spooled to the file Boletos beside the program.
using System;
using System.IO;
using System.Text;
using System.Windows.Forms;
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
            File.Delete(spool);
            Tela.LimpaMensagens();
            var tela = Tela.Executa(() => Principal.Abre().AbrirPrograma("Fa_27_00"));
            Tela.Processa();
            try
            {
                int titulos = 0;
                Tela.Executa(() =>
                {
                    Tela.Campo<DateTimePicker>(tela, "dateTimePicker1").Value = DateTime.Today;
                    Tela.Campo<DateTimePicker>(tela, "dateTimePicker2").Value = DateTime.Today.AddDays(30);
                    Tela.Chama(tela, "btnFiltrar_Click", tela, EventArgs.Empty);
                    titulos = Tela.Campo<System.Data.DataTable>(tela, "dtTitulos").Rows.Count;
                    Tela.Campo<ComboBox>(tela, "cbBanco").SelectedItem = "341 - ITAÚ";
                    Tela.Campo<CheckBox>(tela, "checkBox_selecionarTodos").Checked = true;
                    Tela.Chama(tela, "checkBox_selecionarTodos_Click", tela, EventArgs.Empty);
                    Tela.Chama(tela, "btnImprimir_Click", tela, EventArgs.Empty);
                });
                // Receivables 5001 (1.500,00) and 5002 (850,00) fall due in the period; the spool holds the last slip.
                Assert.Equal(2, titulos);
                string boleto = File.ReadAllText(spool, Encoding.GetEncoding(850));
                Assert.StartsWith("\u001b0", boleto);
                Assert.Contains(DateTime.Today.AddDays(20).ToString("dd/MM/yy"), boleto);
                Assert.Contains("850,00", boleto);
                Assert.Contains("CLIENTE BETA", boleto);
                Assert.EndsWith("\f", boleto);
                Assert.Empty(Tela.Mensagens);
            }
            finally
            {
                Tela.Executa(() => tela.Close());
                File.Delete(spool);
            }
        }
    }
}
