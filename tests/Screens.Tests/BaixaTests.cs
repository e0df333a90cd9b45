// Fi_02_00 (settle titles), opened from Ge_00_00: it lists a holder's open titles, sends the ticked ones to the
// cashier form Fi_02_20, which settles them; Fi_04_00 then reverses one of those settlements.
using System;
using System.Data;
using System.Linq;
using System.Windows.Forms;
using Mestre.classes;
using Xunit;

namespace Screens.Tests
{
    /// <summary>
    /// Drives the settlement of receivables through the screens. Fi_02_00 lists CLIENTE BETA's open
    /// titles and hands the ticked ones to the cashier dialog Fi_02_20, then Fi_04_00 reverses one
    /// settlement, with each step checked against titulos and corrente. A hook on Tela.AoAbrir
    /// fills the dialog when it opens, so order matters: it must be set before btn_para_caixa_Click
    /// and cleared in the finally block. The second test builds Fi_02_20 by hand. It checks that
    /// the dialog refuses a settlement without an account or above the title's balance, leaving
    /// that balance untouched.
    /// </summary>
    [Collection("Telas")]
    public class BaixaTests
    {
        /// <summary>
        /// One query helper for the whole class, used to read titulos and corrente after the
        /// screens have written them.
        /// </summary>
        private readonly comandos_sql sql = new comandos_sql();

        /// <summary>
        /// Table names handed to Retrato by both tests, besides the titulos rows and the
        /// empresa_parametro item 19 that each test names.
        /// </summary>
        private static readonly string[] Novas = { "corrente", "contrapartida", "caixa_movimento", "logs" };

        [Fact]
        public void Fi_02_00_baixa_dois_titulos_do_titular_pelo_caixa_Fi_02_20()
        {
            // CLIENTE BETA's open receivables: 5002 (record 3, 850,00), 5101 (record 101, saldo 200,00), 5102 (record 102, 450,00).
            using (new Retrato(Novas, "titulos WHERE record_id IN (3, 101, 102)", "empresa_parametro WHERE item = 19"))
            {
                Tela.LimpaMensagens();
                var tela = (financeiro.Fi_02_00)Tela.Executa(() => Principal.Abre().AbrirPrograma("Fi_02_00"));
                Tela.Processa();
                bool baixou = false;
                // Called with each form the screens open. The flag lets only the first Fi_02_20 be
                // filled, so a later dialog is left alone, and it proves at the end that the
                // dialog did open.
                Tela.AoAbrir = f =>
                {
                    var caixa = f as financeiro.Fi_02_20;
                    if (caixa == null || baixou) return;
                    baixou = true;
                    caixa.combo_conta.SelectedValue = 1002;
                    caixa.combo_forma_pagto.SelectedValue = 1;
                    // 5002 with 5,00 of interest, 5102 with 10,00 of discount.
                    foreach (DataRow r in caixa.dt_titulos.Rows)
                    {
                        // Worked numbers: 5002 gives 850,00 + 5,00 = 855,00 and 5102 gives 450,00
                        // - 10,00 = 440,00, so the bank entry checked below is 1295,00.
                        bool juros = (int)r["titulo"] == 5002;
                        r[juros ? "juros" : "desconto"] = juros ? 5.0 : 10.0;
                        r["total"] = Convert.ToDouble(r["valor"]) + (juros ? 5.0 : -10.0);
                    }
                    // The helper closes the dialog when this returns: the first close is held back and
                    // Baixar is clicked once the dialog's own loop runs again, as a user would click it.
                    FormClosingEventHandler adia = null;
                    // The handler removes itself first, so the close that follows Baixar is not
                    // cancelled again. BeginInvoke posts the click to the dialog's queue instead
                    // of running it inside FormClosing.
                    adia = (s, e) =>
                    {
                        caixa.FormClosing -= adia;
                        e.Cancel = true;
                        caixa.BeginInvoke((MethodInvoker)(() => caixa.btn_baixar_Click(caixa, EventArgs.Empty)));
                    };
                    caixa.FormClosing += adia;
                };
                try
                {
                    // No search has run yet, so nothing is ticked, and the screen answers in its
                    // tooltip title rather than with a message.
                    Tela.Executa(() => Tela.Chama(tela, "btn_para_caixa_Click", tela, EventArgs.Empty));
                    Assert.Equal("NENHUM TÍTULO SELECIONADO!", tela.toolTip1.ToolTipTitle);

                    Tela.Executa(() =>
                    {
                        tela.rb_titular.Checked = true;
                        tela.txtCnpjCpf.Text = "123.456.789-09";
                        // Setting Text raises no validation, so the handler is called directly to
                        // resolve the holder before the search.
                        Tela.Chama(tela, "txtCnpjCpf_Validating", tela.txtCnpjCpf, new System.ComponentModel.CancelEventArgs());
                        tela.dataInicial.Value = DateTime.Today.AddDays(-30);
                        tela.dataFinal.Value = DateTime.Today.AddDays(60);
                        tela.btnPesquisa_Click(tela, EventArgs.Empty);
                    });
                    Assert.Equal(new[] { 5101, 5002, 5102 }, tela.dt_titulos.Rows.Cast<DataRow>().Select(r => (int)r["titulo"]));

                    Tela.Executa(() =>
                    {
                        // Ticks every title but 5101, leaving 5002 and 5102 for the cashier.
                        foreach (DataRow r in tela.dt_titulos.Rows) r["opcao"] = (int)r["titulo"] != 5101;
                        Tela.Chama(tela, "btn_para_caixa_Click", tela, EventArgs.Empty);
                    });
                    Tela.Processa();
                    Assert.True(baixou);
                    Assert.Contains("Baixa realizada com sucesso!", Tela.Mensagens);
                    // The settled titles drop out of the list; only 5101 is still open.
                    Assert.Equal(new[] { 5101 }, tela.dt_titulos.Rows.Cast<DataRow>().Select(r => (int)r["titulo"]));

                    DataTable titulos = sql.RetornaDataSet("SELECT saldo, baixas FROM titulos WHERE record_id IN (3, 102)").Tables[0];
                    Assert.All(titulos.Rows.Cast<DataRow>(), t => { Assert.Equal(0m, Convert.ToDecimal(t["saldo"])); Assert.Equal(1, Convert.ToInt32(t["baixas"])); });
                    // The newest active receipt on account 1002. Its nrocomum is kept so that all
                    // entries of this settlement can be summed after the reversal.
                    DataRow banco = sql.RetornaDataSet("SELECT valor, nrocomum FROM corrente WHERE auxiliar_conta = 1002 AND contra = true AND titulo = 0 AND historico = 'RECEBIMENTO' AND situacao = true ORDER BY record_id DESC LIMIT 1").Tables[0].Rows[0];
                    Assert.Equal(1295m, Convert.ToDecimal(banco["valor"]));

                    // Fi_04_00 finds the settlement of 5002 and reverses it: the title gets its 850,00 back, the bank
                    // entry gives back 855,00 (with the interest) and the settlement's active entries still sum to zero.
                    var estorno = (financeiro.Fi_04_00)Tela.Executa(() => Principal.Abre().AbrirPrograma("Fi_04_00"));
                    Tela.Processa();
                    try
                    {
                        Tela.Executa(() =>
                        {
                            estorno.rb_filtros.Checked = true;
                            estorno.rb_periodo_Click(estorno.rb_filtros, EventArgs.Empty);
                            estorno.txt_numero_titulo.textbox_help.Text = "5002";
                            estorno.btn_pesquisar_Click(estorno, EventArgs.Empty);
                            // ck_selecionar is ticked and its handler run by hand before Estornar
                            // acts on what the search for 5002 found.
                            estorno.ck_selecionar.Checked = true;
                            estorno.ck_selecionar_Click(estorno, EventArgs.Empty);
                            estorno.Estornar();
                        });
                        Tela.Processa();
                    }
                    finally
                    {
                        Tela.Executa(() => estorno.Close());
                    }
                    // After the reversal, record 3 (5002) is back to 850,00 while record 102
                    // (5102) stays settled at 0.
                    Assert.Equal(new[] { 850m, 0m }, sql.RetornaDataSet("SELECT saldo FROM titulos WHERE record_id IN (3, 102) ORDER BY record_id").Tables[0]
                        .Rows.Cast<DataRow>().Select(r => Convert.ToDecimal(r[0])));
                    Assert.Equal(440m, Convert.ToDecimal(sql.RetornaDataSet("SELECT valor FROM corrente WHERE auxiliar_conta = 1002 AND contra = true AND titulo = 0 AND historico = 'RECEBIMENTO' AND situacao = true ORDER BY record_id DESC LIMIT 1").Tables[0].Rows[0][0]));
                    // Every active entry sharing the settlement's nrocomum must cancel out, so the
                    // sum is zero.
                    Assert.Equal(0m, Convert.ToDecimal(sql.RetornaDataSet("SELECT SUM(valor) FROM corrente WHERE situacao = true AND nrocomum = " + banco["nrocomum"]).Tables[0].Rows[0][0]));
                }
                finally
                {
                    // Cleared before closing, so the hook cannot act on forms opened by later
                    // tests.
                    Tela.AoAbrir = null;
                    Tela.Executa(() => { if (!tela.IsDisposed) tela.Close(); });
                }
            }
        }
            [Fact]
        public void Fi_02_20_recusa_baixa_sem_conta_ou_acima_do_saldo()
        {
            using (new Retrato(Novas, "titulos WHERE record_id = 3", "empresa_parametro WHERE item = 19"))
            {
                Tela.LimpaMensagens();
                var tela = (financeiro.Fi_02_00)Tela.Executa(() => Principal.Abre().AbrirPrograma("Fi_02_00"));
                Tela.Processa();
                financeiro.Fi_02_20 caixa = null;
                try
                {
                    caixa = Tela.Executa(() =>
                    {
                        tela.rbNumeroTitulo.Checked = true;
                        tela.txtNumeroTitulo.Text = "5002";
                        tela.btnPesquisa_Click(tela, EventArgs.Empty);
                        // The titles as btn_para_caixa_Click hands them over.
                        DataTable ticados = tela.dt_titulos.Copy();
                        var f = new financeiro.Fi_02_20(ticados, false);
                        f.Show();
                        return f;
                    });
                    Tela.Processa();
                    // No account has been chosen yet, so the first Baixar must stop at the account
                    // check.
                    Tela.Executa(() => caixa.btn_baixar_Click(caixa, EventArgs.Empty));
                    Tela.Processa();
                    Assert.Equal("Escolha a conta da baixa!", Tela.UltimaMensagem());

                    Tela.Executa(() =>
                    {
                        caixa.combo_conta.SelectedValue = 1001;
                        caixa.combo_forma_pagto.SelectedValue = 1;
                        // 900,00 exceeds the 850,00 balance of 5002, so Baixar must refuse it.
                        caixa.dt_titulos.Rows[0]["valor"] = 900.0;
                        caixa.btn_baixar_Click(caixa, EventArgs.Empty);
                    });
                    Tela.Processa();
                    Assert.Equal("O valor a baixar do título 5002 é maior que o seu saldo de 850,00!", Tela.UltimaMensagem());
                    // The balance in the database is unchanged, and the dialog's baixado flag
                    // stays false.
                    Assert.Equal(850m, Convert.ToDecimal(sql.RetornaDataSet("SELECT saldo FROM titulos WHERE record_id = 3").Tables[0].Rows[0][0]));
                    Assert.False(caixa.baixado);
                }
                finally
                {
                    // caixa stays null if the search or the construction threw, hence the null
                    // check.
                    Tela.Executa(() => { if (caixa != null && !caixa.IsDisposed) caixa.Close(); if (!tela.IsDisposed) tela.Close(); });
                }
            }
        }
    }
}
