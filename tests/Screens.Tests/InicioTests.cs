// The start: Ge_00_00 lists the menus_itens programs and opens each screen of the build by its name.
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
        [InlineData("Fi_23_10")]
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
    }
}
