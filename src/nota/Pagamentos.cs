// The nota module's forms that hand a payment over to Fa_10_11 / Fi_26_00 and get its instalments back.
// The payment screens only reach their open instances (static fields), reading and filling the members
// below, so each class holds just those.
using System.Data;
using System.Windows.Forms;

namespace nota
{
    /// <summary>The account settings of an invoice (Nt_02_00, Nt_08_00): the cash account and its name.</summary>
    public class ConfiguracoesNota
    {
        public int Conta_caixa;
        public string Nome_conta_caixa = "";
    }

    /// <summary>Sale invoice payments (dtFinanceiro: the instalments; dsPagamentos: the payment lines).</summary>
    public class Fa_10_12 : Form
    {
        public static Fa_10_12 fa_10_12;
        public DataTable dtFinanceiro = new DataTable();
        public DataTable dsPagamentos = new DataTable();
        public Fa_10_12() { fa_10_12 = this; }
        /// <summary>Totals the payment lines handed back.</summary>
        public void calcula_grid() { }
    }

    public class Nt_02_00 : Form
    {
        public static Nt_02_00 nt_02_00;
        public ConfiguracoesNota Configuracoes = new ConfiguracoesNota();
        public int conta_cliente;
        public string nome_conta_cliente = "";
        public int operadora_codigo_cartao;
        public string operadora_nome_cartao = "";
        public TextBox txtCNPJDestinatario = new TextBox();
        public TextBox txtRazaoDestinatario = new TextBox();
        public TextBox txtPedido = new TextBox();
        public Nt_02_00() { nt_02_00 = this; }
    }

    public class Nt_02_20 : Form
    {
        public static Nt_02_20 nt_02_20;
        public DataTable dtFinanceiro = new DataTable();
        public DataTable dsPagamentos = new DataTable();
        public Nt_02_20() { nt_02_20 = this; }
    }

    public class Nt_08_00 : Form
    {
        public static Nt_08_00 nt_08_00;
        public ConfiguracoesNota Configuracoes = new ConfiguracoesNota();
        public int conta_cliente;
        public string nome_conta_cliente = "";
        public int operadora_codigo_cartao;
        public string operadora_nome_cartao = "";
        public Nt_08_00() { nt_08_00 = this; }
    }

    public class Nt_08_20 : Form
    {
        public static Nt_08_20 nt_08_20;
        public DataTable dtFinanceiro = new DataTable();
        public DataTable dsPagamentos = new DataTable();
        public Nt_08_20() { nt_08_20 = this; }
    }

    public class Cp_01_00 : Form
    {
        public static Cp_01_00 cp_01_00;
        public int aux_conta_caixa;
        public string Nome_conta_caixa = "";
        public Cp_01_00() { cp_01_00 = this; }
    }

    public class Cp_01_20 : Form
    {
        public static Cp_01_20 cp_01_20;
        public DataTable dtFinanceiro = new DataTable();
        public DataTable dsPagamentos = new DataTable();
        public Cp_01_20() { cp_01_20 = this; }
    }

    public class Cp_06_20 : Form
    {
        public static Cp_06_20 cp_06_20;
        public DataTable dtFinanceiro = new DataTable();
        public DataTable dsPagamentos = new DataTable();
        public Cp_06_20() { cp_06_20 = this; }
    }

    /// <summary>Service invoice: its own tax parameters for the financial entries.</summary>
    public class Ns_01_00 : Form
    {
        public static Ns_01_00 ns_01_00;
        public bool financeiro_especifico;
        public DataTable ParametrosFinanceirosEspecificos = new DataTable();
        public Ns_01_00() { ns_01_00 = this; }
    }

    public class Ns_04_00 : Form
    {
        public static Ns_04_00 ns_04_00;
        public Label lblCNPJTomador = new Label();
        public Label lblNomeTomador = new Label();
        public TextBox txtRPS = new TextBox();
        public Ns_04_00() { ns_04_00 = this; }
    }
}
