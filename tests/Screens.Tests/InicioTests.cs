// The start: Ge_00_00 lists the menus_itens programs and opens each screen of the build by its name; a
// program it can't open is answered with a message and the program stays up.
using System.Data;
using System.Linq;
using System.Windows.Forms;
using Mestre;
using Xunit;

namespace Screens.Tests
{
    [Collection("Telas")]
    public class InicioTests
    {
        [Theory]
        [InlineData("Ge_46_00")]
        [InlineData("Ge_39_00")]
        [InlineData("Fi_20_00")]
        [InlineData("Ge_37_00")]
        [InlineData("Fa_27_00")]
        [InlineData("Fi_22_00")]
        [InlineData("Fa_16_00")]
        [InlineData("Fi_01_00")]
        [InlineData("Ge_40_00")]
        public void Ge_00_00_abre_a_tela_pelo_nome_do_programa(string programa)
        {
            Tela.LimpaMensagens();
            var principal = Principal.Abre();
            Form tela = Tela.Executa(() => principal.AbrirPrograma(programa));
            Tela.Processa(10);
            Assert.NotNull(tela);
            Assert.Equal(programa, tela.GetType().Name);
            Assert.True(Tela.Executa(() => tela.Visible && !tela.IsDisposed), string.Join("\n", Tela.Mensagens));
            Assert.Same(principal, tela.MdiParent);
            Tela.Executa(() => tela.Close());
        }

        [Fact]
        public void Ge_00_00_abre_cada_linha_do_menu_ou_responde_com_mensagem()
        {
            var principal = Principal.Abre();
            var programas = Tela.Executa(() => principal.dt_menus_itens.Rows.Cast<DataRow>().Select(r => r["programa"].ToString()).ToList());
            // Screens that another screen opens with its data are not menu rows.
            Assert.Empty(programas.Intersect(new[] { "Fi_01_10", "Fa_16_10", "Fi_23_10" }));
            // A row for such a screen is answered with a message, not an exception.
            Tela.Executa(() =>
            {
                DataRow linha = principal.dt_menus_itens.NewRow();
                linha["programa"] = "Fi_01_10";
                principal.dt_menus_itens.Rows.Add(linha);
            });
            programas.Add("Fi_01_10");
            try
            {
                foreach (string programa in programas)
                {
                    Tela.LimpaMensagens();
                    Form tela = Tela.Executa(() => principal.AbrirPrograma(programa));
                    Tela.Processa();
                    // Not opened: one message, the screen's own or Ge_00_00's answer, never an error while opening.
                    Assert.True(tela != null ? Tela.Executa(() => tela.Visible) : Tela.Mensagens.Count == 1
                        && !Tela.Mensagens[0].StartsWith("Não foi possível abrir o programa"), programa + ": " + string.Join("\n", Tela.Mensagens));
                    if (tela == null) continue;
                    // Closed at once, as the user does with Ctrl+F4: silently.
                    Tela.LimpaMensagens();
                    Tela.Executa(() => tela.Close());
                    Tela.Processa();
                    Assert.True(Tela.Mensagens.Count == 0, programa + ": " + string.Join("\n", Tela.Mensagens));
                }
                Assert.Contains("Programa Fi_01_10 é aberto por outra tela, que lhe passa os dados.", Tela.Mensagens);
                Assert.True(Tela.Executa(() => principal.Visible && !principal.IsDisposed));
            }
            finally
            {
                Tela.Executa(() => principal.dt_menus_itens.Rows.Remove(principal.dt_menus_itens.Select("programa = 'Fi_01_10'")[0]));
            }
        }
    }
}
