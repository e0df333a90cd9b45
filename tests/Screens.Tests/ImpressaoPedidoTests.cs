// The order print Fa_17_00, opened by the order screen Ge_23_23 (its Imprimir button): the order saved as a quote is
// shown in the two-copy layout in the viewer stand-in, with its items, client and totals.
using System;
using System.ComponentModel;
using System.Linq;
using System.Windows.Forms;
using Xunit;

namespace Screens.Tests
{
    [Collection("Telas")]
    public class ImpressaoPedidoTests
    {
        [Fact]
        public void Fa_17_00_mostra_o_pedido_aberto_no_Ge_23_23()
        {
            // Everything in the test, including the saved quote, runs inside the Retrato scope
            // over these tables and the item 5 parameter row of company 1.
            using (new Retrato(new[] { "pedido", "pedido_item" }, "empresa_parametro WHERE item = 5 AND empresa_id = 1"))
            {
                var principal = Principal.Abre();
                Tela.LimpaMensagens();
                var pedido = (financeiro.Ge_23_23)Tela.Executa(() => principal.AbrirPrograma("Ge_23_23"));
                Tela.Processa();
                try
                {
                    Tela.Executa(() =>
                    {
                        pedido.btnNovoPedido.PerformClick();
                        pedido.txtCgc.Text = "22.333.444/0001-05";
                        pedido.txtCgc_Validating(pedido.txtCgc, new CancelEventArgs());
                        foreach (var codigo in new[] { "0001", "0002" })
                        {
                            // The product search is reached through Ge_23_24's static ge_23_24
                            // member, not through a form this test opened.
                            var busca = financeiro.Ge_23_24.ge_23_24;
                            busca.txtFiltro.Text = codigo;
                            busca.btnFiltrar_Click(busca, EventArgs.Empty);
                            // The first row of the filtered grid is made current, so Adicionar
                            // takes the first match of each code with quantity 10.
                            busca.grid1.CurrentCell = busca.grid1.Rows[0].Cells[0];
                            busca.txtQuantidade.Text = "10";
                            busca.btnAdicionar.PerformClick();
                        }
                        pedido.btnOrcamento.PerformClick();
                    });
                    // Saving as a quote is expected to produce number 1006.
                    Assert.Equal("Orçamento 1006 gravado!", Tela.UltimaMensagem());

                    string texto = null;
                    // The callback is set only after saving, so it catches the print form, whose
                    // txtRelatorio is searched for among nested controls.
                    Tela.AoAbrir = f => texto = ((financeiro.Fa_17_00)f).Controls.Find("txtRelatorio", true).Single().Text;
                    Tela.Executa(() => pedido.btn_duas_vias.PerformClick());
                    Tela.Processa();
                    Assert.NotNull(texto);
                    // The two-copy button yields layout Fa_17_06 with sub-report Fa_17_03, both
                    // named in the viewer text.
                    Assert.StartsWith("Relatório: Fa_17_06", texto);
                    Assert.Contains("CLIENTE ALFA LTDA", texto);
                    Assert.Contains("PARAFUSO SEXTAVADO 10MM", texto);
                    Assert.Contains("PORCA SEXTAVADA 10MM", texto);
                    Assert.Contains("Sub-relatório: Fa_17_03", texto);
                }
                finally
                {
                    Tela.AoAbrir = null;
                    // The order screen may already be disposed, so it is closed only when it is
                    // still open.
                    Tela.Executa(() => { if (!pedido.IsDisposed) pedido.Close(); });
                    Tela.Processa();
                }
            }
        }
    }
}
