// Meus_Controles.TextBox_Monetario: a text box for money values: takes digits and one comma, and shows the
// value with two decimals (or numero_casas_decimais_manual when casas_decimais_manual is set) on leaving.
using System;
using System.Globalization;
using System.Windows.Forms;

namespace Meus_Controles
{
    public class TextBox_Monetario : TextBox
    {
        public TextBox_Monetario()
        {
            TextAlign = HorizontalAlignment.Right;
        }

        public bool casas_decimais_manual { get; set; }

        public int numero_casas_decimais_manual { get; set; }

        private int Casas { get { return casas_decimais_manual ? numero_casas_decimais_manual : 2; } }

        protected override void OnKeyPress(KeyPressEventArgs e)
        {
            string sep = CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator;
            if (!char.IsControl(e.KeyChar) && !char.IsDigit(e.KeyChar) && e.KeyChar != '-'
                && !(e.KeyChar.ToString() == sep && !Text.Contains(sep)))
                e.Handled = true;
            base.OnKeyPress(e);
        }

        protected override void OnLeave(EventArgs e)
        {
            decimal valor;
            if (decimal.TryParse(Text, NumberStyles.Number, CultureInfo.CurrentCulture, out valor))
                Text = valor.ToString("N" + Casas);
            base.OnLeave(e);
        }
    }
}
