// financeiro.Fa_16_00: the cash-register screen that opens Fa_16_10 (move orders to another register).
// Fa_16_10 only reaches it through the static instance, to refresh it after the move, so this class holds
// just those members.
using System;
using System.Windows.Forms;

namespace financeiro
{
    public class Fa_16_00 : Meus_Controles.Form_pai2
    {
        /// <summary>The open instance, set when the screen is created.</summary>
        public static Fa_16_00 fa_16_00;

        public Fa_16_00()
        {
            fa_16_00 = this;
            Name = "Fa_16_00";
            Text = "Caixa";
        }

        /// <summary>Refreshes the screen after Fa_16_10 has moved the orders.</summary>
        public void btn_trocar_caixa_Click(object sender, EventArgs e)
        {
            Refresh();
        }
    }
}
