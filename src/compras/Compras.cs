// The purchasing module's forms whose open instances (static fields) the payment screens Fa_10_11 and
// Fi_26_00 read when a purchase calls them: just the members they read.
using System.Data;
using System.Windows.Forms;

namespace compras
{
    public class Co_07_00 : Form
    {
        public static Co_07_00 ComprasCompleto;
        public bool financeiro_impostos;
        public dataset.dts4 dts4 = new dataset.dts4();
        public int Fornecedor_id;
        public Co_07_00() { ComprasCompleto = this; }
    }

    public class Co_07_10 : Form
    {
        public static Co_07_10 PagamentoCompras;
        public DataTable ParametrosFinanceirosEspecificos = new DataTable();
        public Co_07_10() { PagamentoCompras = this; }
    }

    public class Oc_01_00 : Form
    {
        public static Oc_01_00 oc_01_00;
        public dataset.dts4 dts4 = new dataset.dts4();
        public Oc_01_00() { oc_01_00 = this; }
    }

    public class Oc_02_00 : Form
    {
        public static Oc_02_00 oc_02_00;
        public TextBox txtCgcCic = new TextBox();
        public Oc_02_00() { oc_02_00 = this; }
    }
}
