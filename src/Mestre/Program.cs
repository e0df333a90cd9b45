// Mestre.Program: starts the main window Ge_00_00; a program name given on the command line is opened at once.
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
            var principal = new Ge_00_00();
            if (args.Length > 0)
                principal.Shown += (s, e) => principal.AbrirPrograma(args[0]);
            Application.Run(principal);
        }
    }
}
