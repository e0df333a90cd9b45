// The grouping of orders Ge_22_00, opened by Ge_00_00 beside the order screen Ge_23_23: two orders are listed with
// their total (the same order twice is refused), the CFOP list starts with the four it leaves out and refuses a
// wrong one, and a repeat count above 100 is refused and set back to 1; grouped once, the new order in Ge_23_23
// holds the items of both, the product they share as one item; repeated twice, two such orders are closed and saved.
using System;
using System.Data;
using System.Linq;
using System.Windows.Forms;
using Xunit;

namespace Screens.Tests
{
    [Collection("Telas")]
    public class AgrupamentoTests
    {
        private static void Insere(financeiro.Ge_22_00 agrupamento, string numero)
        {
            agrupamento.txtPedido.Text = numero;
            agrupamento.btnInserir_Click(agrupamento, EventArgs.Empty);
        }

        [Fact]
        public void Ge_22_00_lista_os_pedidos_a_agrupar_e_recusa_repeticao_cfop_e_vezes()
        {
            using (new Retrato(new[] { "pedido", "pedido_item", "caixa_movimento" }, "empresa_parametro WHERE item = 5 AND empresa_id = 1"))
            {
                var principal = Principal.Abre();
                Tela.LimpaMensagens();
                var pedido = (financeiro.Ge_23_23)Tela.Executa(() => principal.AbrirPrograma("Ge_23_23"));
                var agrupamento = (financeiro.Ge_22_00)Tela.Executa(() => principal.AbrirPrograma("Ge_22_00"));
                Tela.Processa();
                try
                {
                    Tela.Executa(() => { Insere(agrupamento, "1001"); Insere(agrupamento, "1004"); Insere(agrupamento, "1004"); });
                    Assert.Equal(new[] { "1001", "1004" }, Tela.Campo<DataTable>(agrupamento, "dsPedido").Rows.Cast<DataRow>().Select(r => r["pedido"].ToString()));
                    Assert.Equal("1.680,00", Tela.Campo<Label>(agrupamento, "lblTotalPedidos").Text);

                    Tela.Executa(() =>
                    {
                        Tela.Campo<TextBox>(agrupamento, "txtAddCFOP").Text = "59";
                        Tela.Chama(agrupamento, "btnAddCFOP_Click", agrupamento, EventArgs.Empty);
                    });
                    Assert.Equal(new[] { "5910", "5911", "6910", "6911" }, Tela.Campo<DataTable>(agrupamento, "dtCFOPs").Rows.Cast<DataRow>().Select(r => r["cfop"].ToString()));

                    Tela.Executa(() =>
                    {
                        agrupamento.txtRepetir.Text = "101";
                        agrupamento.btnAgrupar_Click(agrupamento, EventArgs.Empty);
                    });
                    Assert.Equal("1", agrupamento.txtRepetir.Text);
                    Assert.Equal(new[] { "Pedido já inserido !", "CFOP inválida", "Não é possível repetir o pedido mais de 100 vezes." }, Tela.Mensagens.ToArray());

                    // Grouped once into a new order in Ge_23_23 (answering "Deseja criar o pedido?"): the repeated
                    // product 0002 of both orders becomes one item, none of their CFOP 5102 being in the list left out.
                    Tela.Executa(() =>
                    {
                        Tela.Campo<CheckBox>(agrupamento, "ckAgrupa").Checked = true;
                        agrupamento.btnAgrupar_Click(agrupamento, EventArgs.Empty);
                    });
                    Assert.Equal("Deseja criar o pedido?", Tela.UltimaMensagem());
                    Assert.Equal(new[] { "0001 1000", "0002 800" }, pedido.dts4.pedido_item.Rows.Cast<DataRow>().Select(r => r["codigo"] + " " + r["quantidade"]));
                    Assert.Equal(new[] { "0001", "0002" }, pedido.grid1.Rows.Cast<DataGridViewRow>().Select(r => r.Cells["codigo"].Value.ToString()));

                    // Repeated twice, each new order is closed and saved (pedido/pedido_item) without the question.
                    Tela.Executa(() =>
                    {
                        agrupamento.txtRepetir.Text = "2";
                        agrupamento.btnAgrupar_Click(agrupamento, EventArgs.Empty);
                    });
                    Tela.Processa();
                    DataTable itens = new Mestre.classes.comandos_sql().RetornaDataSet("SELECT i.pedido, i.codigo, i.quantidade, p.situacao FROM pedido_item i JOIN pedido p ON p.empresa_id = i.empresa_id AND p.pedido = i.pedido AND p.uso = i.uso WHERE i.empresa_id = 1 AND i.pedido > 1005 ORDER BY i.pedido, i.item").Tables[0];
                    Assert.Equal(new[] { "1006 0001 1000 True", "1006 0002 800 True", "1007 0001 1000 True", "1007 0002 800 True" }, itens.Rows.Cast<DataRow>().Select(r => r["pedido"] + " " + r["codigo"] + " " + r["quantidade"] + " " + r["situacao"]));
                }
                finally
                {
                    Tela.Executa(() => { if (!agrupamento.IsDisposed) agrupamento.Close(); if (!pedido.IsDisposed) pedido.Close(); });
                    Tela.Processa();
                }
            }
        }
    }
}
