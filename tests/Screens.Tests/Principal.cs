// Test helper: the main window Ge_00_00, opened once on the UI thread as the program opens it (Program.Inicia).
using Mestre;

namespace Screens.Tests
{
    public static class Principal
    {
        private static Ge_00_00 principal;

        public static Ge_00_00 Abre()
        {
            if (principal == null)
            {
                principal = Tela.Executa(() =>
                {
                    var f = Program.Inicia();
                    f.WindowState = System.Windows.Forms.FormWindowState.Normal;
                    f.Show();
                    return f;
                });
                Tela.Processa();
            }
            return principal;
        }
    }
}
