// Mestre.Program: starts the main window Ge_00_00; a program name given on the command line is opened at once.
// An error a screen leaves unhandled is shown and the program goes on.
using System;
using System.Windows.Forms;

namespace Mestre
{
    public static class Program
    {
        [STAThread]
        public static void Main(string[] args)
        {
            Application.EnableVisualStyles();
            Application.SetCompatibleTextRenderingDefault(false);
            var principal = Inicia();
            if (args.Length > 0)
                principal.Shown += (s, e) => principal.AbrirPrograma(args[0]);
            Application.Run(principal);
        }

        /// <summary>The main window, on a thread whose unhandled errors are shown.</summary>
        public static Ge_00_00 Inicia()
        {
            Application.ThreadException += (s, e) => MessageBox.Show(e.Exception.Message, "Erro", MessageBoxButtons.OK, MessageBoxIcon.Error);
            return new Ge_00_00();
        }
    }
}
