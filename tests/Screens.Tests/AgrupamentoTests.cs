// The grouping of orders Ge_22_00, opened by Ge_00_00 beside the order screen Ge_23_23: two orders are listed with
// their total (the same order twice is refused), the CFOP list starts with the four it leaves out and refuses a
// wrong one, and a repeat count above 100 is refused and set back to 1; grouped once, the new order in Ge_23_23
// holds the items of both, the product they share as one item; repeated twice, two such orders are closed and saved.
// The other groupings: a purchase order's items into the purchase order window Oc_02_00 (items and totals), a purchase
// note's items and the orders of one original order into a new order in Ge_23_23.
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

        /// <summary>Opens the order screen Ge_23_23 and the grouping Ge_22_00 from the main window, runs the test on them
        /// and closes them, with any purchase order window it left open.</summary>
        private static void ComAsTelas(Action<Mestre.Ge_00_00, financeiro.Ge_23_23, financeiro.Ge_22_00> teste)
        {
            var principal = Principal.Abre();
            Tela.LimpaMensagens();
            var pedido = (financeiro.Ge_23_23)Tela.Executa(() => principal.AbrirPrograma("Ge_23_23"));
            var agrupamento = (financeiro.Ge_22_00)Tela.Executa(() => principal.AbrirPrograma("Ge_22_00"));
            Tela.Processa();
            try
            {
                teste(principal, pedido, agrupamento);
            }
            finally
            {
                Tela.Executa(() => { foreach (Form f in principal.MdiChildren.OfType<compras.Oc_02_00>()) f.Close(); if (!agrupamento.IsDisposed) agrupamento.Close(); if (!pedido.IsDisposed) pedido.Close(); });
                Tela.Processa();
            }
        }

        [Fact]
        public void Ge_22_00_lista_os_pedidos_a_agrupar_e_recusa_repeticao_cfop_e_vezes()
        {
            using (new Retrato(new[] { "pedido", "pedido_item", "caixa_movimento" }, "empresa_parametro WHERE item = 5 AND empresa_id = 1"))
            {
                ComAsTelas((principal, pedido, agrupamento) =>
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
                });
            }
        }

        [Fact]
        public void Ge_22_00_agrupa_pedido_de_compra_nota_e_pedido_original()
        {
            var sql = new Mestre.classes.comandos_sql();
            using (new Retrato(new[] { "pedido", "pedido_item", "nota", "nota_item", "caixa_movimento" }, "pedido WHERE pedido IN (1001, 1004)"))
            {
                // Purchase order 2001 (uso 7) from FORNECEDOR GAMA, bought by VENDEDOR PADRAO; its note 45990 (uso 7).
                sql.RetornaUpdate("INSERT INTO pedido (empresa_id, pedido, uso, emissao, cliente_id, vendedor, itens) VALUES (1, 2001, 7, CURRENT_DATE, 4, 5, 2)");
                sql.RetornaUpdate("INSERT INTO pedido_item (empresa_id, pedido, uso, item, codigo, produto, produto_id, estoque_id, unidade, quantidade, unitario, ipi) VALUES " +
                    "(1, 2001, 7, 1, '0001', 'PARAFUSO SEXTAVADO 10MM', 1, 1, 'UN', 1000, 0.80, 0), (1, 2001, 7, 2, '0002', 'PORCA SEXTAVADA 10MM', 2, 2, 'UN', 500, 0.40, 10)");
                sql.RetornaUpdate("INSERT INTO nota (empresa_id, nota, modelo_nota, uso, pedido, cliente_id, data_emissao, itens, total) VALUES (1, 45990, 1, 7, 2001, 4, CURRENT_DATE, 1, 200)");
                sql.RetornaUpdate("INSERT INTO nota_item (empresa_id, nota, uso, item, cliente_id, codigo, produto, estoque_id, unidade, quantidade, unitario, cfo) VALUES (1, 45990, 7, 1, 4, '0002', 'PORCA SEXTAVADA 10MM', 2, 'UN', 500, 0.40, '1102')");
                sql.RetornaUpdate("INSERT INTO caixa_movimento (empresa_id, caixa_id, tipo, historico, data, vencimento, valor, pedido, uso, cupom, modelo_nota, parcela, parcelas, diversos_id) VALUES (1, -1, 8, 6, CURRENT_DATE, CURRENT_DATE, 200, 2001, 7, 45990, 1, 1, 1, 4)");
                sql.RetornaUpdate("UPDATE pedido SET pedido_original = '900' WHERE empresa_id = 1 AND pedido IN (1001, 1004)");
                ComAsTelas((principal, pedido, agrupamento) =>
                {
                    // "Pedido" of purchase: the first Agrupar opens the purchase order Oc_02_00, the second fills it.
                    Tela.Executa(() =>
                    {
                        Tela.Campo<RadioButton>(agrupamento, "rbPedido").Checked = true;
                        Tela.Campo<RadioButton>(agrupamento, "rbCompra").Checked = true;
                        Insere(agrupamento, "2001");
                        agrupamento.btnAgrupar_Click(agrupamento, EventArgs.Empty);
                        agrupamento.btnAgrupar_Click(agrupamento, EventArgs.Empty);
                    });
                    Tela.Processa();
                    var compra = Tela.Executa(() => principal.MdiChildren.OfType<compras.Oc_02_00>().Single());
                    Assert.Equal(new[] { "0001 1000", "0002 500" }, Tela.Executa(() => compras.Oc_01_00.oc_01_00.grid1.Rows.Cast<DataGridViewRow>().Select(r => r.Cells["codigo"].Value + " " + r.Cells["quantidade"].Value).ToArray()));
                    Assert.Equal("1.000,00", compras.Oc_01_00.oc_01_00.lblTotal.Text);
                    Assert.Contains("Total do pedido: 1.020,00", Tela.Executa(() => string.Join("\n", compra.tabCusto.Controls.Cast<Control>().Select(c => c.Text))));
                    Tela.Executa(() => compra.Close());

                    // "Nota": the purchase note's items become a new order in Ge_23_23.
                    Tela.Executa(() =>
                    {
                        Tela.Campo<RadioButton>(agrupamento, "rbNota").Checked = true;
                        Insere(agrupamento, "45990");
                        agrupamento.btnAgrupar_Click(agrupamento, EventArgs.Empty);
                    });
                    Assert.Equal(new[] { "0002 500" }, pedido.dts4.pedido_item.Rows.Cast<DataRow>().Select(r => r["codigo"] + " " + r["quantidade"]));

                    // "Ped. Orig.": the orders whose original order is 900 (1001 and 1004) grouped into a new order.
                    Tela.Executa(() =>
                    {
                        Tela.Campo<RadioButton>(agrupamento, "rbPedidoOriginal").Checked = true;
                        Insere(agrupamento, "900");
                        agrupamento.btnAgrupar_Click(agrupamento, EventArgs.Empty);
                    });
                    Assert.Equal(new[] { "0001 1000", "0002 500", "0002 300" }, pedido.dts4.pedido_item.Rows.Cast<DataRow>().Select(r => r["codigo"] + " " + r["quantidade"]));
                });
            }
        }
    }
}
