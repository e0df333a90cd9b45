// Meus_Controles.mascara_validar_campos: a masked box for documents: on leaving it checks that a required
// box is filled (Prench_obrigatorio) and that a CPF/CNPJ (Tipo) has the right check digits.
using System.ComponentModel;
using System.Linq;
using System.Windows.Forms;

namespace Meus_Controles
{
    public class mascara_validar_campos : MaskedTextBox
    {
        public enum TipoValida { Nenhum, CPF, CNPJ, CNPJ_CPF }

        public bool Prench_obrigatorio { get; set; }

        public TipoValida Tipo { get; set; }

        public string Valor { get; set; }

        protected override void OnValidating(CancelEventArgs e)
        {
            string numeros = new string(Text.Where(char.IsDigit).ToArray());
            if (numeros.Length == 0)
            {
                if (Prench_obrigatorio)
                {
                    MessageBox.Show("Preencha o campo obrigatório.", "Atenção", MessageBoxButtons.OK, MessageBoxIcon.Warning);
                    e.Cancel = true;
                }
            }
            else if (Tipo != TipoValida.Nenhum && !DocumentoValido(numeros, Tipo))
            {
                MessageBox.Show(Tipo == TipoValida.CPF ? "CPF inválido." : Tipo == TipoValida.CNPJ ? "CNPJ inválido." : "CPF/CNPJ inválido.",
                    "Atenção", MessageBoxButtons.OK, MessageBoxIcon.Warning);
                e.Cancel = true;
            }
            base.OnValidating(e);
        }

        /// <summary>True when the digits form a CPF (11) or CNPJ (14) whose two check digits are right.</summary>
        public static bool DocumentoValido(string numeros, TipoValida tipo)
        {
            if (numeros.Length == 11 && tipo != TipoValida.CNPJ)
                return Confere(numeros, new[] { 10, 9, 8, 7, 6, 5, 4, 3, 2 }, new[] { 11, 10, 9, 8, 7, 6, 5, 4, 3, 2 });
            if (numeros.Length == 14 && tipo != TipoValida.CPF)
                return Confere(numeros, new[] { 5, 4, 3, 2, 9, 8, 7, 6, 5, 4, 3, 2 }, new[] { 6, 5, 4, 3, 2, 9, 8, 7, 6, 5, 4, 3, 2 });
            return false;
        }

        private static bool Confere(string n, int[] pesos1, int[] pesos2)
        {
            if (n.Distinct().Count() == 1) return false;
            return Digito(n, pesos1) == n[pesos1.Length] - '0' && Digito(n, pesos2) == n[pesos2.Length] - '0';
        }

        private static int Digito(string n, int[] pesos)
        {
            int soma = 0;
            for (int i = 0; i < pesos.Length; i++) soma += (n[i] - '0') * pesos[i];
            int resto = soma % 11;
            return resto < 2 ? 0 : 11 - resto;
        }
    }
}
