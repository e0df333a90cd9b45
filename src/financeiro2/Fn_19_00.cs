// financeiro2.Fn_19_00 (receipts of the second finance module) and Fn_06_30: forms whose open instances
// (static fields) the payment screens Fa_10_11 and Fi_26_00 read and fill when these call them; each holds
// just the members they read and fill.
using System.Data;
using System.Windows.Forms;

namespace financeiro2
{
    public class Fn_19_00 : Form
    {
        public static Fn_19_00 fn_19_00;
        public DataTable dtPagamentos = new DataTable();
        public DataTable dtFinanceiro = new DataTable();
        public int conta_cliente;
        public string nome_conta_cliente = "";
        public int aux_conta_caixa;
        public string nome_conta_caixa = "";
        public int operadora_codigo_cartao;
        public string operadora_nome_cartao = "";
        public TextBox txt_CNPJ_cliente = new TextBox();
        public ComboBox CB_nome_cliente = new ComboBox();
        public TextBox txt_loc_pedido = new TextBox();

        public Fn_19_00() { fn_19_00 = this; }

        /// <summary>Totals the payment lines handed back.</summary>
        public void SomaParcelas() { }
    }

    public class Fn_06_30 : Form
    {
        public static Fn_06_30 fn_06_30;
        public DataSet ds = new DataSet();
        public DataTable dtFinanceiro = new DataTable();
        public int aux_conta_dinheiro;
        public string desc_conta_dinheiro = "";

        public Fn_06_30() { fn_06_30 = this; }
    }
}
