// Ge_39_00 (analytic chart of accounts), opened from Ge_00_00: creates an account and edits it, and refuses
// a new account without a name with its own message; its grid shows the names of the looked-up codes.
using System;
using System.Linq;
using System.Data;
using System.Windows.Forms;
using Mestre.classes;
using Xunit;

namespace Screens.Tests
{
    /// <summary>
    /// Works Ge_39_00 through its add, insert and update handlers and its grid, opening the screen
    /// from the menu through AbreContas in each test. Creation and editing are checked in the
    /// contas table, with leftover test accounts deleted before and after. The refusal test
    /// compares row counts taken before and after. The grid test reads the names shown for
    /// looked-up codes, and the code written back when another name is chosen.
    /// </summary>
    [Collection("Telas")]
    public class ContasTests
    {
        private readonly comandos_sql sql = new comandos_sql();

        private Form AbreContas()
        {
            // Clearing the messages before opening lets each test read only its own.
            Tela.LimpaMensagens();
            var tela = Tela.Executa(() => Principal.Abre().AbrirPrograma("Ge_39_00"));
            Tela.Processa();
            return tela;
        }

        [Fact]
        public void Cria_e_altera_uma_conta_analitica()
        {
            // Removes TESTE CONTA accounts left by earlier runs, sparing records up to 12.
            sql.RetornaUpdate("DELETE FROM contas WHERE empresa_id = 1 AND descricao LIKE 'TESTE CONTA%' AND record_id > 12");
            var tela = AbreContas();
            try
            {
                string codigo = null;
                Tela.Executa(() =>
                {
                    Tela.Chama(tela, "btnAdd_Click", tela, EventArgs.Empty);
                    // btnAdd_Click fills txtNovoCodigo with the new code. The code is read before
                    // inserting and must equal the stored auxiliar.
                    codigo = Tela.Campo<TextBoxBase>(tela, "txtNovoCodigo").Text;
                    Tela.Campo<TextBoxBase>(tela, "txtDescricao").Text = "TESTE CONTA NOVA";
                    Tela.Chama(tela, "btnInserir_Click", tela, EventArgs.Empty);
                });
                Tela.Processa();
                DataTable dt = sql.RetornaDataSet("SELECT * FROM contas WHERE empresa_id = 1 AND descricao = 'TESTE CONTA NOVA'").Tables[0];
                Assert.Equal(1, dt.Rows.Count);
                Assert.Equal(int.Parse(codigo), (int)dt.Rows[0]["auxiliar"]);
                // The new account is stored with tipo 11.
                Assert.Equal(11, (int)dt.Rows[0]["tipo"]);

                Tela.Executa(() =>
                {
                    var contas = ((dataset.dts1)Tela.Campo(tela, "dts1")).contas;
                    // The edit is made on the screen's bound dataset row. btnAtualizar_Click then
                    // writes it to the database.
                    DataRow linha = contas.Select("auxiliar = " + codigo)[0];
                    linha["descricao"] = "TESTE CONTA ALTERADA";
                    Tela.Chama(tela, "btnAtualizar_Click", tela, EventArgs.Empty);
                });
                Tela.Processa();
                Assert.Equal("TESTE CONTA ALTERADA", sql.RetornaDataSet("SELECT descricao FROM contas WHERE empresa_id = 1 AND auxiliar = " + codigo).Tables[0].Rows[0][0]);
                // Looked for among all messages, not as the last one.
                Assert.Contains("Banco de dados atualizado com sucesso!", Tela.Mensagens);
            }
            finally
            {
                Tela.Executa(() => tela.Close());
                sql.RetornaUpdate("DELETE FROM contas WHERE empresa_id = 1 AND descricao LIKE 'TESTE CONTA%' AND record_id > 12");
            }
        }

        [Fact]
        public void Recusa_conta_sem_nome()
        {
            var tela = AbreContas();
            try
            {
                long antes = sql.RetornaScalar("SELECT count(*) FROM contas");
                Tela.Executa(() =>
                {
                    Tela.Chama(tela, "btnAdd_Click", tela, EventArgs.Empty);
                    // Blanks only, so the name is refused even though the text is not empty.
                    Tela.Campo<TextBoxBase>(tela, "txtDescricao").Text = "  ";
                    Tela.Chama(tela, "btnInserir_Click", tela, EventArgs.Empty);
                });
                Tela.Processa();
                Assert.StartsWith("Digite o nome da conta no campo 'Nome da Conta:'!", Tela.UltimaMensagem());
                Assert.Equal(antes, sql.RetornaScalar("SELECT count(*) FROM contas"));
            }
            finally
            {
                Tela.Executa(() => tela.Close());
            }
        }

        [Fact]
        public void Mostra_os_nomes_da_situacao_e_do_grupo_da_conta()
        {
            var tela = AbreContas();
            try
            {
                // CAIXA GERAL: situação 3 (BANCOS E CAIXAS), grupo 7 (BANCOS).
                var grade = Tela.Campo<DataGridView>(tela, "grid1");
                var nomes = Tela.Executa(() =>
                {
                    // Account 1001 is found through the bound row, because its cells show names
                    // rather than codes.
                    var linha = grade.Rows.Cast<DataGridViewRow>().Single(r => Convert.ToInt32(((DataRowView)r.DataBoundItem)["auxiliar"]) == 1001);
                    var mostrados = new[] { linha.Cells["situacao"].FormattedValue, linha.Cells["grupo"].FormattedValue }.Select(Convert.ToString).ToList();
                    grade.CurrentCell = linha.Cells["grupo"];
                    // Editing opens a combo box whose text also shows the name. Choosing DESPESAS
                    // and ending the edit puts its code in the bound row, which is not saved here.
                    grade.BeginEdit(false);
                    var escolha = (ComboBox)grade.EditingControl;
                    mostrados.Add(escolha.Text);
                    escolha.SelectedIndex = escolha.FindStringExact("DESPESAS");
                    grade.EndEdit();
                    mostrados.Add(((DataRowView)linha.DataBoundItem)["grupo"].ToString());
                    return mostrados;
                });
                // The edited group goes back to the data as its code (DESPESAS = 4).
                Assert.Equal(new[] { "BANCOS E CAIXAS", "BANCOS", "BANCOS", "4" }, nomes);
            }
            finally
            {
                Tela.Executa(() => tela.Close());
            }
        }
    }
}
