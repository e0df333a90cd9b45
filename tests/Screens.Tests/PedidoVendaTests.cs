// The sales order Ge_23_23, opened by Ge_00_00: a new order for a client with two items, freight and a discount
// above the company's ceiling that the manager authorises (Pa_20_00), saved as a quote, read back by its number,
// changed and closed, then taken by the cash desk Fa_10_10; and the rules it rests on.
using System;
using System.ComponentModel;
using System.Data;
using System.Linq;
using System.Windows.Forms;
using Mestre.classes;
using Xunit;

namespace Screens.Tests
{
    [Collection("Telas")]
    public class PedidoVendaTests
    {
        private readonly comandos_sql sql = new comandos_sql();

        /// <summary>Adds a product through the product search Ge_23_24, as the seller does after btnAddItem.</summary>
        private static void AdicionaProduto(string codigo, string quantidade)
        {
            var busca = financeiro.Ge_23_24.ge_23_24;
            busca.txtFiltro.Text = codigo;
            busca.btnFiltrar_Click(busca, EventArgs.Empty);
            Assert.Equal(1, busca.dtProdutos.Rows.Count);
            busca.grid1.CurrentCell = busca.grid1.Rows[0].Cells[0];
            busca.txtQuantidade.Text = quantidade;
            busca.btnAdicionar.PerformClick();
        }

        /// <summary>The manager's authorisation dialog (Pa_20_00) answered with the user and password given.</summary>
        private static void Autoriza(string usuario, string senha)
        {
            Tela.AoAbrir = f =>
            {
                var pa = (financeiro.padrao.Pa_20_00)f;
                pa.txtUsuario.Text = usuario;
                pa.txtSenha.Text = senha;
                // A wrong password leaves the dialog refusing (libera false) when it is closed.
                if (pa.Autoriza(usuario, senha)) pa.btnLiberar.PerformClick();
            };
        }

        [Fact]
        public void Ge_23_23_grava_o_pedido_com_desconto_autorizado_e_frete_e_o_fecha_para_o_caixa()
        {
            using (new Retrato(new[] { "pedido", "pedido_item", "caixa_movimento" }, "empresa_parametro WHERE item = 5 AND empresa_id = 1"))
            {
                var principal = Principal.Abre();
                int tipo_usuario = principal.TipoUsuario;
                principal.TipoUsuario = 5;
                Tela.LimpaMensagens();
                var tela = (financeiro.Ge_23_23)Tela.Executa(() => principal.AbrirPrograma("Ge_23_23"));
                Tela.Processa();
                try
                {
Tela.Executa(() => tela.btnNovoPedido.PerformClick());
                    Tela.Processa();
Tela.Executa(() => tela.btnFechaPedido_Click(tela, EventArgs.Empty));
                    Assert.Equal("Sem produtos!", Tela.UltimaMensagem());

Tela.Executa(() =>
                    {
                        tela.txtCgc.Text = "22.333.444/0001-05";
                        tela.txtCgc_Validating(tela.txtCgc, new CancelEventArgs());
                        AdicionaProduto("0001", "100");
                        AdicionaProduto("0002", "50");
                        tela.txtFrete.Text = "10,00";
                        tela.txtFrete_Validating(tela.txtFrete, new CancelEventArgs());
                    });
                    Assert.Equal(2, tela.Cliente_id);
                    Assert.Equal(new[] { "150,00", "10,00", "160,00" }, new[] { tela.lblProdutos.Text, tela.txtFrete.Text, tela.label7.Text });

                    // 24,00 is 15% of products and freight, above the ceiling of 10%: a wrong password is refused.
                    Autoriza("ADMIN", "errada");
Tela.Executa(() =>
                    {
                        tela.txtDesconto.Text = "24,00";
                        tela.txtDesconto_Validating(tela.txtDesconto, new CancelEventArgs());
                    });
                    Assert.Contains("Desconto maior do que o permitido na empresa!", Tela.Mensagens);
                    Assert.Equal(new[] { "0,00", "160,00" }, new[] { tela.txtDesconto.Text, tela.label7.Text });

                    Autoriza("ADMIN", "admin");
Tela.Executa(() =>
                    {
                        tela.txtDesconto.Text = "24,00";
                        tela.txtDesconto_Validating(tela.txtDesconto, new CancelEventArgs());
                    });
                    Tela.AoAbrir = null;
                    Assert.Equal(new[] { "24,00", "15,00", "136,00" }, new[] { tela.txtDesconto.Text, tela.txtDescPerc.Text, tela.label7.Text });

                    // Saved as a quote, still open: the order takes the next number of item 5.
Tela.Executa(() => tela.btnOrcamento.PerformClick());
                    Assert.Equal("Orçamento 1006 gravado!", Tela.UltimaMensagem());
                    DataRow p = sql.RetornaDataSet("SELECT * FROM pedido WHERE empresa_id = 1 AND pedido = 1006").Tables[0].Rows[0];
                    Assert.Equal(new object[] { 2, 2, false, 1 }, new object[] { p["cliente_id"], p["tipo"], p["situacao"], p["vendedor"] });
                    DataTable itens = sql.RetornaDataSet("SELECT codigo, quantidade, unitario, frete, desconto FROM pedido_item WHERE empresa_id = 1 AND pedido = 1006 ORDER BY item").Tables[0];
                    Assert.Equal(new[] { "0001", "0002" }, itens.Rows.Cast<DataRow>().Select(r => r["codigo"].ToString()));
                    Assert.Equal(new[] { 8.0, 2.0 }, itens.Rows.Cast<DataRow>().Select(r => (double)r["frete"]));
                    Assert.Equal(new[] { 19.2, 4.8 }, itens.Rows.Cast<DataRow>().Select(r => (double)r["desconto"]));

                    // Read back by its number, an item changed and the order closed.
Tela.Executa(() =>
                    {
                        tela.btnNovoPedido.PerformClick();
                        tela.txtPedido.Text = "1006";
                        tela.txtPedido_Validating(tela.txtPedido, new CancelEventArgs());
                    });
                    Tela.Processa();
                    Assert.Equal(new[] { "1006", "150,00", "10,00", "24,00", "136,00" },
                        new[] { tela.txtPedido.Text, tela.lblProdutos.Text, tela.txtFrete.Text, tela.txtDesconto.Text, tela.label7.Text });
Tela.Executa(() =>
                    {
                        tela.grid1.Rows[1].Cells["quantidade"].Value = 100.0;
                        tela.totalpedido();
                        tela.btnFechaPedido.PerformClick();
                    });
                    Assert.Equal("Pedido 1006 gravado!", Tela.UltimaMensagem());
                    p = sql.RetornaDataSet("SELECT tipo, situacao FROM pedido WHERE empresa_id = 1 AND pedido = 1006").Tables[0].Rows[0];
                    Assert.Equal(new object[] { 1, true }, new object[] { p["tipo"], p["situacao"] });
                    Assert.Equal(new[] { 100.0, 100.0 }, sql.RetornaDataSet("SELECT quantidade FROM pedido_item WHERE empresa_id = 1 AND pedido = 1006 ORDER BY item")
                        .Tables[0].Rows.Cast<DataRow>().Select(r => (double)r["quantidade"]));

                    // The cash desk takes it: 180,00 + 10,00 - 24,00 + IPI 10% of the nut's 60,00 less its 8,00 of discount.
Tela.Executa(() => tela.Close());
                    var caixa = (financeiro.Fa_10_10)Tela.Executa(() => principal.AbrirPrograma("Fa_10_10"));
                    Tela.Processa();
Tela.Executa(() =>
                    {
                        caixa.txt_pedido.Text = "1006";
                        caixa.pesquisa_pedido();
                    });
                    Assert.Equal(new[] { "ABERTO", "171,20" }, new[] { caixa.btn_situacao.Text, caixa.lblTotal.Text });
Tela.Executa(() => caixa.Close());
                }
                finally
                {
                    Tela.AoAbrir = null;
                    principal.TipoUsuario = tipo_usuario;
Tela.Executa(() => { if (!tela.IsDisposed) tela.Close(); });
                    Tela.Processa();
                }
            }
        }
    }
}
