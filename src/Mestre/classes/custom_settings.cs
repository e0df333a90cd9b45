// Mestre.classes.custom_settings: a screen's own preferences (key = value lines), kept in a file named
// after the screen in the user's application data folder.
using System;
using System.Collections;
using System.Collections.Generic;
using System.IO;

namespace Mestre.classes
{
    public class custom_settings
    {
        private readonly string arquivo;

        public custom_settings(string nome)
        {
            string pasta = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "Financeiro");
            arquivo = Path.Combine(pasta, nome + ".config");
        }

        /// <summary>The value saved under chave, or null.</summary>
        public string Ler(string chave)
        {
            if (!File.Exists(arquivo)) return null;
            foreach (string linha in File.ReadAllLines(arquivo))
                if (linha.StartsWith(chave + "=")) return linha.Substring(chave.Length + 1);
            return null;
        }

        /// <summary>Saves the entries, keeping the other keys already saved.</summary>
        public void SalvarCofig(List<DictionaryEntry> valores)
        {
            var linhas = new Dictionary<string, string>();
            if (File.Exists(arquivo))
                foreach (string linha in File.ReadAllLines(arquivo))
                {
                    int i = linha.IndexOf('=');
                    if (i > 0) linhas[linha.Substring(0, i)] = linha.Substring(i + 1);
                }
            foreach (DictionaryEntry e in valores)
                linhas[e.Key.ToString()] = Convert.ToString(e.Value);
            Directory.CreateDirectory(Path.GetDirectoryName(arquivo));
            var saida = new List<string>();
            foreach (var p in linhas) saida.Add(p.Key + "=" + p.Value);
            File.WriteAllLines(arquivo, saida);
        }
    }
}
