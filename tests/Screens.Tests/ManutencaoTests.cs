// Fi_23_00 (maintenance of a holder's titles), opened from Ge_00_00: it changes the due dates of a holder's
// open titles, and moves a holder's records to another holder. The support-password panel in front of the
// move stays as it is; the test works from behind it.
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
    public class ManutencaoTests
    {
        /// <summary>
        /// xUnit creates a new instance of the class for each test, so each test gets its own
        /// comandos_sql for reading the database directly.
        /// </summary>
        private readonly comandos_sql sql = new comandos_sql();

        [Fact]
        public void Fi_23_00_altera_o_vencimento_de_dois_titulos_do_titular()
        {
            // CLIENTE BETA's open receivables: 5101 (due 5 days ago), 5002 (in 20 days), 5102 (in 45 days).
            using (new Retrato(new[] { "logs" }, "titulos WHERE record_id IN (3, 101, 102)", "caixa_movimento WHERE titulo IN (5002, 5101, 5102)",
                "corrente WHERE nrocomum IN (5, 101, 106)", "sispag WHERE titulo IN (5002, 5101, 5102)"))
            {
                Tela.LimpaMensagens();
                var tela = (financeiro.Fi_23_00)Tela.Executa(() => Principal.Abre().AbrirPrograma("Fi_23_00"));
                Tela.Processa();
                try
                {
                    Tela.Executa(() =>
                    {
                        // An unknown CPF must be answered with a message before the known holder
                        // is searched.
                        tela.txtCgcCic.Text = "000.000.000-00";
                        tela.txtCnpjCpf_Validating(tela.txtCgcCic, new CancelEventArgs());
                    });
                    Tela.Processa();
                    Assert.Equal("CNPJ ou CPF do titular não encontrado!", Tela.UltimaMensagem());

                    var grade = Tela.Campo<DataGridView>(tela, "grid31");
                    Tela.Executa(() =>
                    {
                        tela.txtCgcCic.Text = "123.456.789-09";
                        tela.txtCnpjCpf_Validating(tela.txtCgcCic, new CancelEventArgs());
                        tela.radioVencimento.Checked = true;
                        tela.dataInicio.Value = DateTime.Today.AddDays(-30);
                        // The window from 30 days back to 60 ahead covers all three due dates: −5,
                        // +20 and +45 days.
                        tela.dateFinal.Value = DateTime.Today.AddDays(60);
                        tela.btnPesquisar_Click(tela, EventArgs.Empty);
                    });
                    Tela.Processa();
                    // The list keeps grid order, because IndexOf below uses it to find each
                    // title's row; it is sorted only for the assertion.
                    var titulos = Tela.Executa(() => grade.Rows.Cast<DataGridViewRow>().Select(r => Convert.ToInt32(r.Cells["tituloGrid1"].Value)).ToList());
                    Assert.Equal(new[] { 5002, 5101, 5102 }, titulos.OrderBy(t => t));

                    DateTime novo = DateTime.Today.AddDays(90);
                    foreach (int titulo in new[] { 5002, 5102 })
                    {
                        Tela.Executa(() =>
                        {
                            int linha = titulos.IndexOf(titulo);
                            // Making the cell current does not raise CellContentClick, so the
                            // handler is called by hand with the same column 1 and row.
                            grade.CurrentCell = grade.Rows[linha].Cells[1];
                            Tela.Chama(tela, "grid31_CellContentClick", grade, new DataGridViewCellEventArgs(1, linha));
                            Tela.Campo<DateTimePicker>(tela, "dateVencimento").Value = novo;
                            // Each title is confirmed with Ok one at a time; Salvar then writes
                            // both changes together.
                            Tela.Chama(tela, "btnOk_Click", tela, EventArgs.Empty);
                        });
                    }
                    Tela.Executa(() => Tela.Chama(tela, "btnSalvar_Click_1", tela, EventArgs.Empty));
                    Tela.Processa();
                    Assert.Equal("Modificação realizada com sucesso!", Tela.UltimaMensagem());

                    DataTable salvos = sql.RetornaDataSet("SELECT t.titulo, t.vencimento, cx.vencimento AS vencimento_caixa FROM titulos t " +
                        "JOIN caixa_movimento cx ON cx.titulo = t.titulo WHERE t.record_id IN (3, 101, 102) ORDER BY t.titulo").Tables[0];
                    // The dictionary is keyed by title number, so a title listed twice by the join
                    // would make ToDictionary throw.
                    var vencimentos = salvos.Rows.Cast<DataRow>().ToDictionary(r => (int)r["titulo"], r => (DateTime)r["vencimento"]);
                    Assert.Equal(novo, vencimentos[5002]);
                    Assert.Equal(novo, vencimentos[5102]);
                    // 5101 was not chosen and must keep its due date of five days ago.
                    Assert.Equal(DateTime.Today.AddDays(-5), vencimentos[5101]);
                    // Every title's caixa_movimento row must carry the same due date as the title,
                    // changed or not.
                    Assert.All(salvos.Rows.Cast<DataRow>(), r => Assert.Equal(r["vencimento"], r["vencimento_caixa"]));
                }
                finally
                {
                    Tela.Executa(() => { if (!tela.IsDisposed) tela.Close(); });
                }
            }
        }

        [Fact]
        public void Fi_23_00_passa_os_registros_de_um_titular_para_outro()
        {
            // CLIENTE BETA (diversos 3) goes over to CLIENTE ALFA (diversos 2).
            using (new Retrato(new string[0], "corrente WHERE diversos_id = 3", "caixa_movimento WHERE diversos_id = 3", "pedido WHERE cliente_id = 3",
                "sispag WHERE cliente_id = 3", "nota WHERE cliente_id = 3", "nota_item WHERE cliente_id = 3", "atividade_economica WHERE cliente_id = 3"))
            {
                // BETA's posting count before the move is kept, so the same number can be found
                // under ALFA afterwards.
                long correnteBeta = sql.RetornaScalar("SELECT count(*) FROM corrente WHERE diversos_id = 3");
                Tela.LimpaMensagens();
                var tela = (financeiro.Fi_23_00)Tela.Executa(() => Principal.Abre().AbrirPrograma("Fi_23_00"));
                Tela.Processa();
                // The first holder search gets BETA's CPF and the second ALFA's CNPJ; any search
                // opened after that is left untouched.
                var escolhas = new System.Collections.Generic.Queue<string>(new[] { "123.456.789-09", "22.333.444/0001-05" });
                Tela.AoAbrir = f =>
                {
                    var busca = f as padrao.Ge_63_00;
                    if (busca == null || escolhas.Count == 0) return;
                    busca.txtPesquisa.Text = escolhas.Dequeue();
                    busca.btnPesquisar_Click(busca, EventArgs.Empty);
                    busca.Selecionar();
                };
                try
                {
                    Tela.Executa(() =>
                    {
                        Tela.Chama(tela, "btnModificarCliente_Click", tela, EventArgs.Empty);
                        // Behind the support password: the panel it hides once the password is right.
                        Tela.Campo<Panel>(tela, "pnSenha").Visible = false;
                    });
                    // Modificar clicked before both holders are chosen throws (Fi_23_00.cs:678): the error is shown and
                    // the program goes on.
                    Tela.Executa(() => Tela.Clica(Tela.Campo<Control>(tela, "btnModificarTitulos")));
                    Tela.Processa();
                    Assert.StartsWith("Object reference not set to an instance of an object", Tela.UltimaMensagem());

                    Tela.Executa(() =>
                    {
                        // The order of the two clicks decides who is who: the first search (BETA)
                        // fills the original holder and the second (ALFA) the new one, as the two
                        // name checks confirm.
                        Tela.Chama(tela, "botaoGrad22_Click", tela, EventArgs.Empty);
                        Tela.Chama(tela, "botaoGrad21_Click", tela, EventArgs.Empty);
                    });
                    Tela.Processa();
                    Assert.Equal("CLIENTE BETA", Tela.Campo<TextBox>(tela, "txtNomeOriginal").Text);
                    Assert.Equal("CLIENTE ALFA LTDA", Tela.Campo<TextBox>(tela, "txtRazaoNova").Text);

                    Tela.Executa(() => Tela.Chama(tela, "btnModificarTitulos_Click", tela, EventArgs.Empty));
                    Tela.Processa();
                    Assert.EndsWith(" alterados com sucesso!", Tela.UltimaMensagem());
                    // The four counts must add up to zero, so no row of these tables is left with
                    // BETA.
                    Assert.Equal(0L, sql.RetornaScalar("SELECT count(*) FROM corrente WHERE diversos_id = 3") +
                        sql.RetornaScalar("SELECT count(*) FROM caixa_movimento WHERE diversos_id = 3") +
                        sql.RetornaScalar("SELECT count(*) FROM pedido WHERE cliente_id = 3") +
                        sql.RetornaScalar("SELECT count(*) FROM sispag WHERE cliente_id = 3"));
                    // The same number of postings must now belong to ALFA, under ALFA's name,
                    // among postings 5, 101, 104, 105 and 106.
                    Assert.Equal(correnteBeta, sql.RetornaScalar("SELECT count(*) FROM corrente WHERE diversos_id = 2 AND nome_conta = 'CLIENTE ALFA LTDA' AND numero IN (5, 101, 104, 105, 106)"));
                }
                finally
                {
                    Tela.AoAbrir = null;
                    Tela.Executa(() => { if (!tela.IsDisposed) tela.Close(); });
                }
            }
        }
        // CLIENTE ALFA's 5103 (record 103, posting 108, 200,00 against sales) and CLIENTE BETA's 5101 (record 101,
        // posting 101, 300,00, of which 100,00 was settled by posting 103): reversed whole, with the settlement
        // first, then entered again.
        [Theory]
        [InlineData("22.333.444/0001-05", 5103, 103, 108, 200.0, 2)]
        [InlineData("123.456.789-09", 5101, 101, 101, 300.0, 3)]
        public void Fi_23_00_estorna_o_titulo_pelo_Fi_04_00_e_o_relanca_no_Fi_03_01(string titular, int numero, int record, int nrocomum, double valor, int diversos)
        {
            using (new Retrato(new[] { "corrente", "contrapartida", "titulos", "caixa_movimento", "logs" }, "titulos WHERE record_id = " + record,
                "corrente WHERE nrocomum IN (103, " + nrocomum + ")", "caixa_movimento WHERE titulo = " + numero + " OR numero = 103", "empresa_parametro WHERE item = 19"))
            {
                // The new title is expected to take the next number after the highest one before
                // the test.
                long ultimoTitulo = sql.RetornaScalar("SELECT MAX(titulo) FROM titulos");
                // The flag makes only the first Fi_03_01 get the delayed Salvar, so a second entry
                // dialog is not saved as well.
                bool lancado = false;
                Tela.LimpaMensagens();
                var tela = (financeiro.Fi_23_00)Tela.Executa(() => Principal.Abre().AbrirPrograma("Fi_23_00"));
                Tela.Processa();
                Tela.AoAbrir = f =>
                {
                    // Every holder search is answered with this case's holder.
                    var busca = f as padrao.Ge_63_00;
                    if (busca != null)
                    {
                        busca.txtPesquisa.Text = titular;
                        busca.btnPesquisar_Click(busca, EventArgs.Empty);
                        busca.Selecionar();
                    }
                    var lancamento = f as financeiro.Fi_03_01;
                    if (lancamento == null || lancado) return;
                    lancado = true;
                    // Salvar is clicked once the dialog's own loop runs again (the helper closes it when this returns).
                    FormClosingEventHandler adia = null;
                    // The handler removes itself, cancels this one close and posts the Salvar
                    // click through BeginInvoke, so the click runs after the callback has
                    // returned; the close that follows saving then goes through.
                    adia = (s, e) =>
                    {
                        lancamento.FormClosing -= adia;
                        e.Cancel = true;
                        lancamento.BeginInvoke((MethodInvoker)(() => Tela.Chama(lancamento, "btnSalvar_Click", lancamento, EventArgs.Empty)));
                    };
                    lancamento.FormClosing += adia;
                };
                try
                {
                    var grade = Tela.Campo<DataGridView>(tela, "grid31");
                    Tela.Executa(() =>
                    {
                        Tela.Chama(tela, "btnPesquisaCliente_Click", tela, EventArgs.Empty);
                        tela.dataInicio.Value = DateTime.Today.AddDays(-30);
                        tela.dateFinal.Value = DateTime.Today.AddDays(60);
                        tela.btnPesquisar_Click(tela, EventArgs.Empty);
                    });
                    Tela.Processa();
                    // The row is looked up by title number, because the grid also lists the
                    // holder's other titles.
                    int linha = Tela.Executa(() => grade.Rows.Cast<DataGridViewRow>().First(r => Convert.ToInt32(r.Cells["tituloGrid1"].Value) == numero).Index);
                    Tela.Executa(() =>
                    {
                        grade.CurrentCell = grade.Rows[linha].Cells[2];
                        Tela.Chama(tela, "grid31_CellContentClick", grade, new DataGridViewCellEventArgs(2, linha));
                    });
                    Tela.Processa(20);

                    // The reversed title must be open again with no settlements: situacao false
                    // and baixas 0.
                    Assert.Equal(new object[] { false, 0 }, sql.RetornaDataSet("SELECT situacao, baixas FROM titulos WHERE record_id = " + record).Tables[0].Rows[0].ItemArray);
                    // No line of the original posting may remain active or keep a non-zero amount.
                    Assert.Equal(0L, sql.RetornaScalar("SELECT count(*) FROM corrente WHERE nrocomum = " + nrocomum + " AND (situacao OR valor <> 0)"));
                    Assert.Contains("Título nº " + (ultimoTitulo + 1) + " lançado com sucesso!", Tela.Mensagens);
                    DataRow novo = sql.RetornaDataSet("SELECT t.valor, t.saldo, t.posicao, c.diversos_id, c.auxiliar_conta FROM titulos t " +
                        "JOIN corrente c ON c.numero = t.origem WHERE t.titulo = " + (ultimoTitulo + 1)).Tables[0].Rows[0];
                    // The new title is entered for the full amount with the same balance, positive
                    // position, the case's holder and account 1101; the expected values are boxed
                    // as double and int, so the columns must come back in those types.
                    Assert.Equal(new object[] { valor, valor, true, diversos, 1101 }, novo.ItemArray);
                    // The counterpart lines on account 3101 must add up to minus the amount:
                    // −200,00 for title 5103 and −300,00 for 5101.
                    Assert.Equal(-(decimal)valor, Convert.ToDecimal(sql.RetornaDataSet("SELECT SUM(c.valor) FROM corrente c JOIN titulos t ON t.nrocomum = c.nrocomum " +
                        "WHERE t.titulo = " + (ultimoTitulo + 1) + " AND c.contra AND c.auxiliar_conta = 3101").Tables[0].Rows[0][0]));
                }
                finally
                {
                    Tela.AoAbrir = null;
                    Tela.Executa(() => { if (!tela.IsDisposed) tela.Close(); });
                }
            }
        }
    }
}
