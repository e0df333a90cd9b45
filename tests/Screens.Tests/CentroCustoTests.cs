// Ge_40_10 (cost-centre listing) through Ge_40_00, Fa_16_10 (move orders to another register) given its
// orders as the cash screen gives them, and Fa_16_00, the screen that opens it, from the menu.
using System;
using System.Data;
using System.Linq;
using System.Windows.Forms;
using Mestre.classes;
using Xunit;

namespace Screens.Tests
{
    /// <summary>
    /// Checks two financial screens by reading their data tables and the database. The cost-centre
    /// test captures the dtCC table of the report form that Ge_40_00 opens, by way of Tela.AoAbrir.
    /// The register-move tests tick orders in grid33 of Fa_16_10, run btnAcertarPedidos_Click, then
    /// read caixa_movimento and corrente. Fa_16_10 is built once directly, with a table shaped like
    /// the cash screen's. It is also reached through Fa_16_00 as a modal dialog that the test keeps
    /// open until its button has run.
    /// </summary>
    [Collection("Telas")]
    public class CentroCustoTests
    {
        private readonly comandos_sql sql = new comandos_sql();

        [Fact]
        public void Ge_40_10_lista_os_centros_de_custo_com_debitos_creditos_e_previsto()
        {
            Tela.LimpaMensagens();
            var tela = (financeiro.Ge_40_00)Tela.Executa(() => Principal.Abre().AbrirPrograma("Ge_40_00"));
            Tela.Processa();
            DataTable lista = null;
            // The report form itself is not kept; only its dtCC table is captured as it opens, so
            // lista stays null if no form opens.
            Tela.AoAbrir = f => lista = Tela.Campo<DataTable>(f, "dtCC");
            try
            {
                Tela.Executa(() =>
                {
                    tela.dtInicio.Value = DateTime.Today.AddDays(-30);
                    tela.dtFim.Value = DateTime.Today;
                    // The assertions follow with no Tela.Processa, so the report form must open
                    // within this click.
                    tela.btnRelatorio.PerformClick();
                });
                // EMPRESA over ADMINISTRATIVO (credits 1.500,00 + 640,00, fee 35,90) and COMERCIAL (800,00 + 120,00).
                Assert.Equal(new[] { "EMPRESA", "ADMINISTRATIVO", "COMERCIAL" }, lista.Rows.Cast<DataRow>().Select(r => r["produtos"].ToString().Trim()));
                // The fee column: ADMINISTRATIVO's 35,90 plus COMERCIAL's 0 gives EMPRESA's 35,90.
                Assert.Equal(new[] { 35.90, 35.90, 0 }, lista.Rows.Cast<DataRow>().Select(r => Math.Round(Convert.ToDouble(r["valor"]), 2)));
                // 1.500,00 + 640,00 = 2.140,00 and 800,00 + 120,00 = 920,00, and EMPRESA carries
                // their sum, 3.060,00.
                Assert.Equal(new[] { 3060.0, 2140.0, 920.0 }, lista.Rows.Cast<DataRow>().Select(r => Math.Round(Convert.ToDouble(r["total"]), 2)));
                // previsto may be DBNull, which is read as 0. EMPRESA has none, while its children
                // have 3.500,00 and 500,00.
                Assert.Equal(new[] { 0, 3500.0, 500.0 }, lista.Rows.Cast<DataRow>().Select(r => r["previsto"] == DBNull.Value ? 0 : Convert.ToDouble(r["previsto"])));
            }
            finally
            {
                Tela.AoAbrir = null;
                Tela.Executa(() => tela.Close());
            }
        }

        [Fact]
        public void Fa_16_10_passa_os_pedidos_marcados_para_outro_caixa()
        {
            // Today's register 2 holds orders 1003 (cash, posting 19) and 1004 (card); 1003 moves to register 1.
            using (new Retrato(new string[0], "caixa_movimento WHERE pedido IN (1003, 1004)", "corrente WHERE pedido IN (1003, 1004)"))
            {
                Tela.LimpaMensagens();
                var caixa = Tela.Executa(() => { var f = new financeiro.Fa_16_00(); f.Show(); return f; });
                // Aliased as the cash screen hands orders over: id_cx_mov, the posting as bigint
                // and an unticked selecionado. It takes every movement of register 2 of company 1.
                DataTable pedidos = sql.RetornaDataSet("SELECT record_id AS id_cx_mov, pedido, nrocomum::bigint AS nrocomum, valor, false AS selecionado FROM caixa_movimento " +
                    "WHERE empresa_id = 1 AND caixa_id = 2 ORDER BY pedido").Tables[0];
                // The constructor takes the target register, 1, and the orders table.
                var tela = Tela.Executa(() => { var f = new financeiro.Fa_16_10(1, pedidos); f.Show(); return f; });
                Tela.Processa();
                try
                {
                    Tela.Executa(() => Tela.Chama(tela, "btnAcertarPedidos_Click", tela, EventArgs.Empty));
                    // With nothing ticked, the button reports it, and the message is matched
                    // exactly as spelled.
                    Assert.Equal("Nenhum pedido selecinado!", Tela.UltimaMensagem());

                    Tela.Executa(() =>
                    {
                        // One tick in the grid, as the user clicks it.
                        var grade = Tela.Campo<DataGridView>(tela, "grid33");
                        var linha = grade.Rows.Cast<DataGridViewRow>().Single(r => Convert.ToString(r.Cells["pedidoDataGridViewTextBoxColumn"].Value) == "1003");
                        // The current cell is moved onto the tick box before its value is set, as
                        // a user's click would.
                        grade.CurrentCell = linha.Cells["selecionadoDataGridViewCheckBoxColumn"];
                        linha.Cells["selecionadoDataGridViewCheckBoxColumn"].Value = true;
                        Tela.Chama(tela, "btnAcertarPedidos_Click", tela, EventArgs.Empty);
                    });
                    // Three records: the caixa_movimento row of 1003 and the two corrente rows of
                    // posting 19 checked below. 1004 stays on register 2.
                    Assert.Equal("3 registros alterados com sucesso!", Tela.UltimaMensagem());
                    Assert.Equal(new[] { 1, 2 }, sql.RetornaDataSet("SELECT caixa_id FROM caixa_movimento WHERE pedido IN (1003, 1004) ORDER BY pedido").Tables[0]
                        .Rows.Cast<DataRow>().Select(r => Convert.ToInt32(r[0])));
                    Assert.Equal(2L, sql.RetornaScalar("SELECT count(*) FROM corrente WHERE pedido = 1003 AND nrocomum = 19 AND caixa_id = 1"));
                    // After a successful move the form closes itself.
                    Assert.True(Tela.Executa(() => tela.IsDisposed));
                }
                finally
                {
                    Tela.Executa(() => { if (!tela.IsDisposed) tela.Close(); caixa.Close(); });
                }
            }
        }

        [Fact]
        public void Fa_16_00_passa_dois_pedidos_marcados_para_outro_caixa_do_dia()
        {
            // Today's register 2 holds orders 1003 and 1004; both go to today's register 3.
            using (new Retrato(new string[0], "caixa_movimento WHERE pedido IN (1003, 1004)", "corrente WHERE pedido IN (1003, 1004)"))
            {
                Tela.LimpaMensagens();
                var tela = (financeiro.Fa_16_00)Tela.Executa(() => Principal.Abre().AbrirPrograma("Fa_16_00"));
                Tela.Processa();
                string[] mostrados = null;
                bool clicado = false;
                // Fa_16_10 (modal) shows the ticked orders and stays open until its button is clicked.
                Tela.AoAbrir = f =>
                {
                    // Only the first form opened is handled, with mostrados doubling as the flag.
                    if (mostrados != null) return;
                    mostrados = Tela.Campo<DataGridView>(f, "grid33").Rows.Cast<DataGridViewRow>()
                        .Select(r => Convert.ToString(r.Cells["pedidoDataGridViewTextBoxColumn"].Value)).ToArray();
                    // Cancels every close until the button has run, so the modal dialog stays up
                    // while it is handled.
                    f.FormClosing += (s, e) => e.Cancel = !clicado;
                    // BeginInvoke queues the click to run after this handler returns, inside the
                    // dialog's message loop. clicado is set first so that the close the click
                    // causes is allowed.
                    f.BeginInvoke((MethodInvoker)(() => { clicado = true; Tela.Chama(f, "btnAcertarPedidos_Click", f, EventArgs.Empty); }));
                };
                try
                {
                    Tela.Executa(() =>
                    {
                        tela.cbCaixa.SelectedValue = 2;
                        foreach (DataGridViewRow r in tela.grid_pedidos.Rows) r.Cells["selecionado"].Value = true;
                        tela.cbNovoCaixa.SelectedValue = 3;
                        // Called directly; the modal Fa_16_10 it opens is handled by the AoAbrir
                        // handler above.
                        tela.btn_trocar_caixa_Click(tela.btn_trocar_caixa, EventArgs.Empty);
                    });
                    Tela.Processa();
                    Assert.Equal(new[] { "1003", "1004" }, mostrados);
                    Assert.EndsWith("registros alterados com sucesso!", Tela.UltimaMensagem());
                    Assert.Equal(new[] { 3, 3 }, sql.RetornaDataSet("SELECT caixa_id FROM caixa_movimento WHERE pedido IN (1003, 1004) ORDER BY pedido").Tables[0]
                        .Rows.Cast<DataRow>().Select(r => Convert.ToInt32(r[0])));
                    // Register 2, still selected, lists nothing after the move.
                    Assert.Equal(0, Tela.Executa(() => tela.dtPedidos.Rows.Count));
                    // Choosing register 3 reloads the list with both orders.
                    Tela.Executa(() => tela.cbCaixa.SelectedValue = 3);
                    Assert.Equal(new[] { 1003, 1004 }, Tela.Executa(() => tela.dtPedidos.Rows.Cast<DataRow>().Select(r => Convert.ToInt32(r["pedido"])).ToArray()));
                }
                finally
                {
                    Tela.AoAbrir = null;
                    Tela.Executa(() => tela.Close());
                }
            }
        }
    }
}
