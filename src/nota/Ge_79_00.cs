// nota.Ge_79_00: the invoice screen. The payment screens (Fa_10_11, Fi_26_00) only read its open instance
// (frmGe_79_00) when an invoice calls them, so this class holds just those members. The sales order Ge_23_23
// calls it (chamou_pedido) for the taxes of its items under a tax rule and CFOP (calc_nota).
using System.ComponentModel;
using System.Data;
using System.Linq;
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

        public bool chamou_pedido;
        public int id_regra_externo;
        public TextBox masked_cfo = new TextBox();

        public Ge_79_00()
        {
            frmGe_79_00 = this;
        }

        /// <summary>Names the tax rule it was called with (tabelasitens 40).</summary>
        public void Ge_79_00_Shown(object sender, System.EventArgs e)
        {
            DataTable regra = new Mestre.classes.comandos_sql().RetornaDataSet("SELECT descricao FROM tabelasitens WHERE tabela_id = 40 AND item = @regra",
                new System.Collections.Generic.Dictionary<string, object> { { "regra", id_regra_externo } }).Tables[0];
            Text = "Impostos - regra " + id_regra_externo + (regra.Rows.Count > 0 ? " " + regra.Rows[0]["descricao"] : "");
        }

        /// <summary>Called from the sales order: the taxes of the open order's items (its dts4.pedido_item).</summary>
        public void masked_cfo_Validating(object sender, CancelEventArgs e)
        {
            if (!chamou_pedido) return;
            Form pedido = Application.OpenForms.Cast<Form>().FirstOrDefault(f => f.Name == "Ge_23_23" && f != this);
            DataSet itens = pedido == null ? null : pedido.GetType().GetField("dts4").GetValue(pedido) as DataSet;
            if (itens != null)
                calc_nota.CalculaPedido(itens.Tables["pedido_item"]);
        }
    }
}
