// Meus_Controles.ImprimeMatricial: spools text for a dot-matrix printer into a file (Incio), placing text
// by column (ImpCol) and line (Pula), then hands the file to the printer's port or share (Fim). The spool
// holds one slip; the printer keeps every slip it is sent, each after the one before, as it prints each job
// (here a file stands in for the printer: empresa_parametro item 54).
using System;
using System.IO;
using System.Text;

namespace Meus_Controles
{
    public class ImprimeMatricial
    {
        private StreamWriter arquivo;
        private int coluna;

        public void Incio(string caminho)
        {
            if (arquivo != null) arquivo.Dispose();
            arquivo = new StreamWriter(caminho, false, Encoding.GetEncoding(850));
            coluna = 1;
        }

        public void Imp(string texto)
        {
            arquivo.Write(texto);
            coluna += texto.Length;
        }

        public void ImpCol(int col, string texto)
        {
            if (col > coluna)
            {
                arquivo.Write(new string(' ', col - coluna));
                coluna = col;
            }
            Imp(texto ?? "");
        }

        public void Pula(int linhas)
        {
            for (int i = 0; i < linhas; i++) arquivo.Write("\r\n");
            coluna = 1;
        }

        public void Fim(string caminho, string impressora)
        {
            arquivo.Write('\f');
            arquivo.Dispose();
            arquivo = null;
            if (!string.IsNullOrEmpty(impressora))
                using (var destino = new FileStream(impressora, FileMode.Append, FileAccess.Write))
                {
                    byte[] slip = File.ReadAllBytes(caminho);
                    destino.Write(slip, 0, slip.Length);
                }
        }
    }
}
