// Fi_23_10 (change a title's value over its cost centres) and Fi_01_10 (settlements of a title), filled
// the way the screens that open them (Fi_23_00, Fi_01_00) fill them.
using System;
using System.Data;
using System.Linq;
using System.Windows.Forms;
using Mestre.classes;
using Xunit;

namespace Screens.Tests
{
    /// <summary>
    /// Shares the "Telas" collection, so xUnit runs these tests one after another with the other
    /// tests that use Tela's UI thread and the seeded rows.
    /// </summary>
    [Collection("Telas")]
    public class TitulosTests
    {
        private readonly comandos_sql sql = new comandos_sql();

        [Fact]
        public void Fi_23_10_altera_o_valor_do_titulo_e_reparte_nos_centros_de_custo()
        {
            // Payable 7001 (record 4, posting 7): 2.300,00 split 1.500,00 / 800,00 over cost centres 1 and 2.
            using (new Retrato(new string[0], "titulos WHERE record_id = 4", "corrente WHERE nrocomum = 7",
                "caixa_movimento WHERE nrocomum = 7", "centro_custo_m WHERE nrocomum = 7"))
            {
                Tela.LimpaMensagens();
                var tela = Tela.Executa(() =>
                {
                    var f = new financeiro.Fi_23_10();
                    f.txtValorAntigo.Text = "2300,00";
                    f.txtNovoValor.Text = "2300,00";
                    // Empties the table so it holds only posting 7's cost centres after the merge.
                    f.dtCentrosCusto.Rows.Clear();
                    // Ordered by auxiliar, Rows[0] is centre 1 (1500,00) and Rows[1] is centre 2
                    // (800,00). The second argument of Merge keeps the table's pending changes.
                    f.dtCentrosCusto.Merge(sql.RetornaDataSet("SELECT ccm.*, cc.descricao FROM centro_custo_m ccm, centro_custo cc " +
                        "WHERE ccm.auxiliar = cc.auxiliar AND ccm.empresa_id = cc.empresa_id AND ccm.empresa_id = 1 AND ccm.nrocomum = 7 ORDER BY ccm.auxiliar").Tables[0], true);
                    // Record 4, posting 7 and title 7001 must match the rows saved by the Retrato
                    // above, because the save writes to them.
                    f.valor_corrente = 2300;
                    f.ID_titulo = 4;
                    f.numero_comum = 7;
                    f.numero_titulo = 7001;
                    f.Show();
                    return f;
                });
                Tela.Processa();
                try
                {
                    Tela.Executa(() =>
                    {
                        // The centres still add up to 1500 + 800 = 2300, not the new 2500, so the
                        // change must be refused.
                        tela.txtNovoValor.Text = "2500,00";
                        Tela.Chama(tela, "btnAlterarTitulo_Click", tela, EventArgs.Empty);
                    });
                    Tela.Processa();
                    Assert.Equal("Somatório do Centros inválido! O total dos centros devem ser 2.500,00.", Tela.UltimaMensagem());
                    // The refusal leaves the title's stored value at 2300.
                    Assert.Equal(2300m, Convert.ToDecimal(sql.RetornaDataSet("SELECT valor FROM titulos WHERE record_id = 4").Tables[0].Rows[0][0]));

                    Tela.Executa(() =>
                    {
                        // 1600 + 900 = 2500 matches the new value, so this time the save goes
                        // through.
                        tela.dtCentrosCusto.Rows[0]["valor"] = 1600m;
                        tela.dtCentrosCusto.Rows[1]["valor"] = 900m;
                        Tela.Chama(tela, "btnAlterarTitulo_Click", tela, EventArgs.Empty);
                    });
                    Tela.Processa();
                    Assert.Equal("Título atualizado com sucesso!", Tela.UltimaMensagem());
                    DataRow titulo = sql.RetornaDataSet("SELECT valor, saldo FROM titulos WHERE record_id = 4").Tables[0].Rows[0];
                    Assert.Equal(new[] { 2500m, 2500m }, new[] { Convert.ToDecimal(titulo["valor"]), Convert.ToDecimal(titulo["saldo"]) });
                    // Posting 7 has two current-account entries, and both are rewritten to the new
                    // value with their own signs.
                    Assert.Equal(new[] { -2500m, 2500m }, sql.RetornaDataSet("SELECT valor FROM corrente WHERE nrocomum = 7 ORDER BY valor").Tables[0]
                        .Rows.Cast<DataRow>().Select(r => Convert.ToDecimal(r[0])));
                    Assert.Equal(2500m, Convert.ToDecimal(sql.RetornaDataSet("SELECT valor FROM caixa_movimento WHERE nrocomum = 7 AND titulo = 7001").Tables[0].Rows[0][0]));
                    // The centres are written as they were edited, in auxiliar order.
                    Assert.Equal(new[] { 1600m, 900m }, sql.RetornaDataSet("SELECT valor FROM centro_custo_m WHERE nrocomum = 7 ORDER BY auxiliar").Tables[0]
                        .Rows.Cast<DataRow>().Select(r => Convert.ToDecimal(r[0])));
                }
                finally
                {
                    Tela.Executa(() => { if (!tela.IsDisposed) tela.Close(); });
                }
            }
        }

        [Fact]
        public void Fi_01_10_mostra_as_baixas_do_titulo()
        {
            Tela.LimpaMensagens();
            var tela = (financeiro.Fi_01_00)Tela.Executa(() => Principal.Abre().AbrirPrograma("Fi_01_00"));
            Tela.Processa();
            DataRow[] baixas = null;
            // The double click below opens the settlements window with ShowDialog. Tela's timer
            // hands it here before closing it, so the grid's rows must be copied inside this
            // handler.
            Tela.AoAbrir = f => baixas = ((DataTable)((DataGridView)Tela.Campo(f, "grid31")).DataSource).Select();
            try
            {
                Tela.Executa(() =>
                {
                    // Searches by title number 5000 and double-clicks the first result row, as a
                    // user would.
                    tela.rb_titulo.Checked = true;
                    tela.txt_titulo.Text = "5000";
                    tela.btn_pesquisar_Click(tela, EventArgs.Empty);
                    Tela.Chama(tela, "grid_titulos_CellDoubleClick", tela.grid_titulos, new DataGridViewCellEventArgs(0, 0));
                });
                // Title 5000 (400,00) was received into the bank account.
                var baixa = Assert.Single(baixas);
                Assert.Equal("RECEBIMENTO", baixa["tipo_historico"]);
                Assert.Equal("BANCO DO BRASIL C/C", baixa["conta_origem"]);
                // One settlement of 400 with no interest and no discount, so its total is also
                // 400.
                Assert.Equal(new[] { 400m, 0m, 0m, 400m }, new[] { "valor", "juro", "desconto", "total" }.Select(c => Convert.ToDecimal(baixa[c])));
            }
            finally
            {
                // Clears the handler so dialogs opened by later tests are not read into this
                // test's variable.
                Tela.AoAbrir = null;
                Tela.Executa(() => tela.Close());
            }
        }
    }
}
