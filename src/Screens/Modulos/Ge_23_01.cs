// financeiro.Ge_23_01: the quote of the order open in Ge_23_23. It shows the order's number, quantity, discount and
// freight, takes the observation and whether taxes and freight are printed, and prints the quote in the layout
// chosen (the report window Ge_23_10 reads these members of the open instance). Its parameters (empresa_parametro)
// are the company's.
using System;
using System.Collections.Generic;
using System.Data;
using System.Drawing;
using System.Windows.Forms;
using Mestre.classes;

namespace financeiro
{
    public class Ge_23_01 : Meus_Controles.Form_pai2
    {
        public static Ge_23_01 ge_23_01;
        public DataTable Parametros = new DataTable();
        public int Pedido;
        public Label lblPedido, lblQtdeTotal, lblFrete;
        public Button btnDesconto;
        public CheckBox ckImpostos, ckFrete;
        public TextBox txtObservacao;
        public ComboBox cbModelo;
        public Meus_Controles.BotaoGrad2 btnImprimir;

        public Ge_23_01()
        {
            ge_23_01 = this;
            lblPedido = Rotulo("lblPedido", "Pedido", 48);
            lblQtdeTotal = Rotulo("lblQtdeTotal", "Quantidade", 76);
            btnDesconto = new Button { Name = "btnDesconto", Location = new Point(110, 102), Size = new Size(120, 24) };
            Controls.Add(new Label { Text = "Desconto", AutoSize = true, Location = new Point(12, 106), BackColor = Color.Transparent });
            lblFrete = Rotulo("lblFrete", "Frete", 134);
            ckFrete = new CheckBox { Name = "ckFrete", Text = "Imprime o frete", Checked = true, AutoSize = true, Location = new Point(240, 132) };
            ckImpostos = new CheckBox { Name = "ckImpostos", Text = "Imprime os impostos", AutoSize = true, Location = new Point(110, 160) };
            txtObservacao = new TextBox { Name = "txtObservacao", Multiline = true, Location = new Point(110, 188), Size = new Size(300, 60) };
            Controls.Add(new Label { Text = "Observação", AutoSize = true, Location = new Point(12, 190), BackColor = Color.Transparent });
            cbModelo = new ComboBox { Name = "cbModelo", DropDownStyle = ComboBoxStyle.DropDownList, Location = new Point(110, 258), Size = new Size(300, 22) };
            cbModelo.Items.AddRange(new object[] { "Orçamento", "Orçamento sem valores", "Orçamento em inglês", "Orçamento com ingredientes",
                "Orçamento com impostos por item", "Orçamento com telefones" });
            cbModelo.SelectedIndex = 0;
            Controls.Add(new Label { Text = "Modelo", AutoSize = true, Location = new Point(12, 261), BackColor = Color.Transparent });
            btnImprimir = new Meus_Controles.BotaoGrad2 { Name = "btnImprimir", Text = "Imprimir", Location = new Point(110, 290), Size = new Size(120, 28) };
            btnImprimir.Click += btnImprimir_Click;
            Controls.AddRange(new Control[] { btnDesconto, ckFrete, ckImpostos, txtObservacao, cbModelo, btnImprimir });
            Name = "Ge_23_01";
            Text = "Orçamento";
            label_Controles.Text = "ORÇAMENTO";
            ClientSize = new Size(430, 330);
            Load += Ge_23_01_Load;
        }

        private Label Rotulo(string nome, string titulo, int y)
        {
            Controls.Add(new Label { Text = titulo, AutoSize = true, Location = new Point(12, y), BackColor = Color.Transparent });
            var valor = new Label { Name = nome, AutoSize = true, Location = new Point(110, y), BackColor = Color.Transparent };
            Controls.Add(valor);
            return valor;
        }

        /// <summary>Reads the company's parameters and the order of the open Ge_23_23; without one nothing is printed.</summary>
        private void Ge_23_01_Load(object sender, EventArgs e)
        {
            Parametros = new comandos_sql().RetornaDataSet("SELECT * FROM empresa_parametro WHERE empresa_id = @empresa",
                new Dictionary<string, object> { { "empresa", Mestre.Properties.Settings.Default.SettingEmpresa } }).Tables[0];
            Ge_23_23 pedido = Ge_23_23.ge_23_00;
            if (pedido == null || pedido.IsDisposed || pedido.dts4.pedido.Rows.Count == 0)
            {
                MessageBox.Show("Nenhum pedido aberto na tela de pedidos!", "Atenção!", MessageBoxButtons.OK, MessageBoxIcon.Information);
                btnImprimir.Enabled = false;
                return;
            }
            Pedido = Convert.ToInt32(pedido.dts4.pedido.Rows[0]["pedido"]);
            lblPedido.Text = Pedido.ToString();
            lblQtdeTotal.Text = pedido.lblTotalQtde.Text;
            btnDesconto.Text = pedido.txtDesconto.Text;
            lblFrete.Text = pedido.txtFrete.Text;
            ckImpostos.Checked = pedido.ckImpostos.Checked;
        }

        /// <summary>Opens the report window in the layout chosen, with the taxes of the order as it is now (the report
        /// window reads them, item by item in layout 4, from Ge_23_23's Calcular_Impostos).</summary>
        private void btnImprimir_Click(object sender, EventArgs e)
        {
            Ge_23_23.ge_23_00.Calcular_Impostos.CalculaPedido(Ge_23_23.ge_23_00.dts4.pedido_item);
            var relatorio = new Ge_23_10(cbModelo.SelectedIndex);
            if (Mestre.Ge_00_00.mestre != null) relatorio.MdiParent = Mestre.Ge_00_00.mestre;
            relatorio.Show();
        }
    }
}
