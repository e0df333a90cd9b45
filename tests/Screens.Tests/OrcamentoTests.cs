// The quote of the order open in Ge_23_23: Ge_23_01, opened by Ge_00_00, prints it through the report window
// Ge_23_10 in the layout chosen; the viewer stand-in shows the order's rows and totals.
using System;
using System.ComponentModel;
using System.Linq;
using System.Windows.Forms;
using Xunit;

namespace Screens.Tests
{
    [Collection("Telas")]
    public class OrcamentoTests
    {
        /// <summary>Prints the quote in the layout chosen and returns the text the viewer shows.</summary>
        private static string Imprime(financeiro.Ge_23_01 orcamento, int modelo)
        {
            // The layout is chosen and print is clicked in one Executa call, so btnImprimir reads
            // the index just set. The report window is looked for only after Tela.Processa has
            // run.
            Tela.Executa(() =>
            {
                orcamento.cbModelo.SelectedIndex = modelo;
                orcamento.btnImprimir.PerformClick();
            });
            Tela.Processa();
            return Tela.Executa(() =>
            {
                // Last() takes the last Ge_23_10 among the main window's MDI children. Single()
                // fails the test if txtRelatorio is missing or found twice. Closing the report
                // after its text is read keeps the next Imprime call from finding this window
                // again.
                var relatorio = Mestre.Ge_00_00.mestre.MdiChildren.OfType<financeiro.Ge_23_10>().Last();
                string texto = relatorio.Controls.Find("txtRelatorio", true).Single().Text;
                relatorio.Close();
                return texto;
            });
        }

        [Fact]
        public void Ge_23_10_mostra_o_orcamento_em_tres_modelos()
        {
            // The using disposes the Retrato after the finally block below has closed the screens,
            // also when an assertion fails.
            using (new Retrato(new[] { "pedido", "pedido_item", "caixa_movimento" }, "empresa_parametro WHERE item = 5 AND empresa_id = 1", "pedido WHERE pedido = 1005"))
            {
            var principal = Principal.Abre();
            Tela.LimpaMensagens();
            var pedido = (financeiro.Ge_23_23)Tela.Executa(() => principal.AbrirPrograma("Ge_23_23"));
            Tela.Processa();
            financeiro.Ge_23_01 orcamento = null;
            try
            {
                Tela.Executa(() =>
                {
                    pedido.btnNovoPedido.PerformClick();
                    pedido.txtCgc.Text = "22.333.444/0001-05";
                    pedido.txtCgc_Validating(pedido.txtCgc, new CancelEventArgs());
                    // Each code is typed as the filter of the product search Ge_23_24, the first
                    // grid row is made current and 10 units are added. Two items of 10 give the
                    // tt_qtde of 20,00 checked in the default layout.
                    foreach (var codigo in new[] { "0001", "0002" })
                    {
                        var busca = financeiro.Ge_23_24.ge_23_24;
                        busca.txtFiltro.Text = codigo;
                        busca.btnFiltrar_Click(busca, EventArgs.Empty);
                        busca.grid1.CurrentCell = busca.grid1.Rows[0].Cells[0];
                        busca.txtQuantidade.Text = "10";
                        busca.btnAdicionar.PerformClick();
                    }
                    // The quote is saved in the same call that adds the items. Ge_23_01 is opened
                    // only afterwards, and the test requires it to take order 1006.
                    pedido.btnOrcamento.PerformClick();
                });
                orcamento = (financeiro.Ge_23_01)Tela.Executa(() => principal.AbrirPrograma("Ge_23_01"));
                Tela.Processa();
                Assert.Equal(1006, orcamento.Pedido);

                // Indexes 0, 1 and 4 of cbModelo must give the reports Fa_17_02, Fa_17_10 and
                // Fa_17_17, checked by the header each text starts with. Layout 1 prints with
                // imprime_valores False.
                string padrao = Imprime(orcamento, 0);
                Assert.StartsWith("Relatório: Fa_17_02", padrao);
                Assert.Contains("PARAFUSO SEXTAVADO 10MM", padrao);
                Assert.Contains("PORCA SEXTAVADA 10MM", padrao);
                Assert.Contains("CLIENTE ALFA LTDA", padrao);
                Assert.Contains("tt_qtde = 20,00", padrao);

                string semValores = Imprime(orcamento, 1);
                Assert.StartsWith("Relatório: Fa_17_10", semValores);
                Assert.Contains("imprime_valores = False", semValores);
                Assert.Contains("PORCA SEXTAVADA 10MM", semValores);

                // Layout 4, for order 1005 read back into Ge_23_23 (which gives the closed order with no payment a
                // caixa_movimento row): each item with its CST, IPI and ICMS-ST (the nut's IPI is 10% of 2 x 25,00; its ST 5,00).
                Tela.Executa(() =>
                {
                    // txtPedido_Validating is called directly because setting Text does not raise
                    // Validating, and the order is loaded only on validation.
                    pedido.txtPedido.Text = "1005";
                    pedido.txtPedido_Validating(pedido.txtPedido, new CancelEventArgs());
                });
                string impostos = Imprime(orcamento, 4);
                Assert.StartsWith("Relatório: Fa_17_17", impostos);
                Assert.Contains(";cst;valor_ipi;valor_icms_st", impostos);
                // Splitting on '\n' and trimming '\r' lets the check hold with either line ending.
                // Single requires exactly one line naming the nut, and its cst, valor_ipi and
                // valor_icms_st fields must end as 010, 5 and 5 (10% of 2 × 25,00 is 5).
                Assert.EndsWith(";010;5;5", impostos.Split('\n').Single(l => l.Contains(";PORCA SEXTAVADA 10MM;")).TrimEnd('\r'));
                Assert.Contains("st = 5", impostos);
            }
            finally
            {
                // orcamento is still null when the test fails before Ge_23_01 opens. IsDisposed
                // keeps a form that was already closed from being closed again.
                Tela.Executa(() => { if (orcamento != null && !orcamento.IsDisposed) orcamento.Close(); if (!pedido.IsDisposed) pedido.Close(); });
                Tela.Processa();
            }
            }
        }
    }
}
