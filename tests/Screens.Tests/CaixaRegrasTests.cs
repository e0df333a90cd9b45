// The rules the cash desk's payments rest on: the split of a value in instalments and the refusal of a
// payment beyond the order (Fa_10_11), the change of a cash payment (Fa_10_11_1), the order's taxes
// (nota.Calculos_Nota); and Fi_26_00 programming a payable in instalments as a purchase hands it over.
using System;
using System.Data;
using System.Linq;
using System.Windows.Forms;
using Xunit;

namespace Screens.Tests
{
    /// <summary>
    /// Builds each cash-desk form directly and fills its controls inside Tela.Executa. It calls the
    /// handlers by name and then reads the messages Tela captured and the rows the form produced.
    /// The Calculos_Nota test needs no form: it feeds a plain DataTable with a status column and
    /// reads the header totals. Fi_26_00 is checked first for refusals, then for the dated
    /// instalments it writes into the caixa_movimento table it was given.
    /// </summary>
    [Collection("Telas")]
    public class CaixaRegrasTests
    {
        [Fact]
        public void Fa_10_11_reparte_o_valor_nas_parcelas_e_recusa_valor_acima_do_pedido()
        {
            Tela.LimpaMensagens();
            var tela = Tela.Executa(() =>
            {
                var f = new financeiro.Fa_10_11(100m, 100m, "CARTÃO CRÉDITO", 3, new dataset.dts1.caixa_movimentoDataTable(), "Fa_10_10");
                f.Show();
                return f;
            });
            Tela.Processa();
            try
            {
                DataTable parcelas = Tela.Executa(() =>
                {
                    Tela.Campo<RadioButton>(tela, "radioParcelas").Checked = true;
                    Tela.Campo<MaskedTextBox>(tela, "txtCondicao").Text = "3";
                    Tela.Campo<MaskedTextBox>(tela, "txtIntervalo").Text = "10";
                    // 100,00 in three parts gives two of 33,33, and the last is 33,34, taking the
                    // 0,01 left over so the parts sum to the whole. Due dates step by the 10-day
                    // interval from today.
                    Tela.Chama(tela, "btn_gerar_Click", tela, EventArgs.Empty);
                    return Tela.Campo<dataset.dts1>(tela, "dts1").caixa_movimento.Copy();
                });
                Assert.Equal(new[] { 33.33, 33.33, 33.34 }, parcelas.Rows.Cast<DataRow>().Select(r => Math.Round(Convert.ToDouble(r["valor"]), 2)));
                Assert.Equal(new[] { 10, 20, 30 }.Select(d => DateTime.Today.AddDays(d)), parcelas.Rows.Cast<DataRow>().Select(r => (DateTime)r["vencimento"]));

                Tela.Executa(() =>
                {
                    // A count of 101 instalments is refused.
                    Tela.Campo<MaskedTextBox>(tela, "txtCondicao").Text = "101";
                    Tela.Chama(tela, "btn_gerar_Click", tela, EventArgs.Empty);
                });
                Assert.Equal("Número de parcelas não permitido !", Tela.UltimaMensagem());

                string valor = Tela.Executa(() =>
                {
                    var txtValor = Tela.Campo<TextBox>(tela, "txtValor");
                    txtValor.Text = "150,00";
                    // Validating is raised by hand, and 150,00, above the order's 100,00, is
                    // brought back to 100,00.
                    Tela.Chama(tela, "txtValor_Validating", txtValor, new System.ComponentModel.CancelEventArgs());
                    return txtValor.Text;
                });
                Assert.Equal("100,00", valor);
            }
            finally
            {
                Tela.Executa(() => tela.Close());
            }
        }

        [Fact]
        public void Fa_10_11_1_mostra_o_troco_e_recusa_valor_recebido_zerado()
        {
            Tela.LimpaMensagens();
            var tela = Tela.Executa(() =>
            {
                var f = new financeiro.Fa_10_11_1(120m, 220m, "DINHEIRO", 1, new dataset.dts1.caixa_movimentoDataTable());
                f.Show();
                return f;
            });
            try
            {
                // The change follows the text as it is set, with no button. 150,00 against 120,00
                // leaves 30,00, and 100,00, which falls short, shows 0,00 rather than a negative
                // value.
                string[] trocos = Tela.Executa(() => new[] { "150,00", "100,00" }.Select(v => { tela.txtValorRecebido.Text = v; return tela.lblTroco.Text; }).ToArray());
                Assert.Equal(new[] { "30,00", "0,00" }, trocos);

                Tela.Executa(() =>
                {
                    tela.txtValorRecebido.Text = "0";
                    Tela.Chama(tela, "btn_salvar_Click", tela, EventArgs.Empty);
                });
                Assert.Equal("Informe o valor recebido!", Tela.UltimaMensagem());
                // After the refusal the form stays open for another entry.
                Assert.True(Tela.Executa(() => tela.Visible));
            }
            finally
            {
                Tela.Executa(() => tela.Close());
            }
        }

        [Fact]
        public void Calculos_Nota_soma_ipi_icms_e_st_dos_itens_ativos()
        {
            var itens = new DataTable();
            foreach (string c in new[] { "quantidade", "unitario", "desconto", "ipi", "aliquota", "icms_st" })
                itens.Columns.Add(c, typeof(double));
            itens.Columns.Add("status", typeof(bool));
            itens.Rows.Add(10, 15, 0, 10, 18, 0, true);      // IPI 10% of 150,00; ICMS 27,00
            itens.Rows.Add(2, 25, 10, 10, 12, 5, true);      // IPI 10% of 40,00; ICMS 12% of 40,00; ST 5,00 on 44,00
            itens.Rows.Add(100, 100, 0, 10, 18, 50, false);  // cancelled item: left out
            var calculo = new nota.Calculos_Nota();
            // Only rows with status true count, so the cancelled third row, which would add
            // 1.000,00 of IPI, is left out. IPI is 15,00 + 4,00 = 19,00 and ICMS is 27,00 + 4,80 =
            // 31,80.
            calculo.CalculaPedido(itens);
            Assert.Equal(new[] { 19.00, 31.80, 5.00, 44.00 },
                new[] { calculo.total_ipi_cabeca, calculo.V_Icms_cabeca, calculo.V_Icms_s_cabeca, calculo.B_Icms_s_cabeca });
        }

        [Fact]
        public void Fi_26_00_programa_o_pagamento_em_parcelas_e_recusa_valor_acima_do_total()
        {
            Tela.LimpaMensagens();
            var movimento = new dataset.dts1.caixa_movimentoDataTable();
            var tela = Tela.Executa(() =>
            {
                var f = new financeiro.Fi_26_00(0, 4, "FORNECEDOR GAMA S/A", 640.00, movimento, -1, "Oc_02_00", 6, true, 2);
                f.Show();
                return f;
            });
            // Waits, at most 100 passes of the message loop, for the form to become enabled before
            // any handler is called.
            for (int i = 0; i < 100 && !Tela.Executa(() => tela.Enabled); i++) Tela.Processa(1);
            try
            {
                Tela.Executa(() =>
                {
                    tela.txtValor.Text = "700,00";
                    Tela.Chama(tela, "btnSalvar_Click", tela, EventArgs.Empty);
                });
                Assert.Equal("O valor não pode ser maior que a venda ou que a soma das formas de pagamento!", Tela.UltimaMensagem());
                Tela.LimpaMensagens();
                Tela.Executa(() =>
                {
                    // Text that is not a number gives the same message once more and puts the box
                    // back to the total, 640,00.
                    tela.txtValor.Text = "abc";
                    Tela.Chama(tela, "btnSalvar_Click", tela, EventArgs.Empty);
                });
                Assert.Equal(new[] { "O valor não pode ser maior que a venda ou que a soma das formas de pagamento!" }, Tela.Mensagens);
                Assert.Equal("640,00", tela.txtValor.Text);

                Tela.Executa(() =>
                {
                    tela.txtValor.Text = "640,00";
                    Tela.Campo<RadioButton>(tela, "radioParcelas").Checked = true;
                    Tela.Chama(tela, "radioDiaFixo_Click", tela, EventArgs.Empty);
                    Tela.Campo<TextBox>(tela, "txtCondicao").Text = "2";
                    Tela.Campo<TextBox>(tela, "txtIntervalo").Text = "30";
                    tela.btnGerar_Click(tela, EventArgs.Empty);
                    Tela.Chama(tela, "btnSalvar_Click", tela, EventArgs.Empty);
                });
                // Only rows of tipo 6 are the instalments. 640,00 over 2 gives 320 each, due 30
                // and 60 days from today.
                DataRow[] parcelas = tela.dtCaixaMovimento.Select("tipo = 6", "parcela");
                Assert.Equal(new[] { "1/2 320 4 2101", "2/2 320 4 2101" },
                    parcelas.Select(r => $"{r["parcela"]}/{r["parcelas"]} {r["valor"]} {r["diversos_id"]} {r["auxiliar"]}"));
                Assert.Equal(new[] { DateTime.Today.AddDays(30), DateTime.Today.AddDays(60) }, parcelas.Select(r => ((DateTime)r["vencimento"]).Date));
            }
            finally
            {
                Tela.Executa(() => { if (!tela.IsDisposed) tela.Close(); });
            }
        }
    }
}
