// nota.Ge_79_00: the invoice screen. The payment screens (Fa_10_11, Fi_26_00) only read its open instance
// (frmGe_79_00) when an invoice calls them, so this class holds just those members.
using System.Data;
using System.Windows.Forms;

namespace nota
{
    public class Ge_79_00 : Form
    {
        public static Ge_79_00 frmGe_79_00;

        public Calculos_Nota calc_nota = new Calculos_Nota();
        public bool configuracoes_automaticas;
        public bool financeiro_impostos;
        public DataTable dtParametrosFinanceirosEspecificos = new DataTable();
        public dataset.dts3 dts3 = new dataset.dts3();
        public TextBox txtValorFrete = new TextBox();
        public double valor_icms_s_manual;

        public Ge_79_00()
        {
            frmGe_79_00 = this;
        }
    }
}
