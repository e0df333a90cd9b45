// financeiro.Ge_23_23 (the sales order screen) is left out of the build (README, "Parts left out"). The
// payment screens Fa_10_11 and Fi_26_00 read its open instance (ge_23_00) when the invoice of an order
// calls them: this holds just the members they read. It gives way to Ge_23_23.cs once that file builds.
using System.Windows.Forms;

namespace financeiro
{
    public class Ge_23_23 : Meus_Controles.Form_pai2
    {
        public static Ge_23_23 ge_23_00;
        public dataset.dts4 dts4 = new dataset.dts4();
        public TextBox txtCgc = new TextBox();
        public ComboBox cb_clientes = new ComboBox();
        public TextBox txtPedido = new TextBox();

        public Ge_23_23()
        {
            ge_23_00 = this;
        }
    }
}
