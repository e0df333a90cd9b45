// financeiro.Fa_16_00: the register screen that moves orders to another register. The user picks a day and
// one of that day's registers, ticks orders in its list, picks the register they go to and clicks Trocar
// caixa: Fa_16_10 opens with the ticked orders and moves them, calling btn_trocar_caixa_Click back through
// the static fa_16_00, which then lists the register's orders again.
using System;
using System.Collections.Generic;
using System.Data;
using System.Drawing;
using System.Linq;
using System.Windows.Forms;
using Mestre.classes;

namespace financeiro
{
    public class Fa_16_00 : Meus_Controles.Form_pai2
    {
        /// <summary>The open instance, set when the screen is created.</summary>
        public static Fa_16_00 fa_16_00;

        public int Empresa = Mestre.Properties.Settings.Default.SettingEmpresa;
        public DateTimePicker dtDia;
        public ComboBox cbCaixa;
        public ComboBox cbNovoCaixa;
        public Button btn_trocar_caixa;
        public DataGridView grid_pedidos;
        public DataTable dtPedidos = new DataTable();
        private readonly comandos_sql sql_ = new comandos_sql();

        public Fa_16_00()
        {
            InitializeComponent();
            fa_16_00 = this;
        }

        /// <summary>Lists the registers opened on the chosen day, in both combo boxes.</summary>
        public void CarregaCaixas()
        {
            DataTable caixas = sql_.RetornaDataSet("SELECT record_id, descricao || ' - ' || usuario AS nome FROM caixa " +
                "WHERE empresa_id = @empresa AND abertura_dia = @dia ORDER BY record_id",
                new Dictionary<string, object> { { "empresa", Empresa }, { "dia", dtDia.Value.Date } }).Tables[0];
            cbNovoCaixa.DisplayMember = cbCaixa.DisplayMember = "nome";
            cbNovoCaixa.ValueMember = cbCaixa.ValueMember = "record_id";
            cbNovoCaixa.DataSource = caixas.Copy();
            cbCaixa.DataSource = caixas;
            CarregaPedidos();
        }

        /// <summary>Lists the orders of the chosen register, none ticked.</summary>
        public void CarregaPedidos()
        {
            int caixa = cbCaixa.SelectedValue is int ? (int)cbCaixa.SelectedValue : 0;
            dtPedidos = sql_.RetornaDataSet("SELECT false AS selecionado, pedido, data::date AS emissao, parcela::smallint AS parcela, " +
                "vencimento, valor, nome_conta AS nome, record_id AS id_cx_mov, nrocomum::bigint AS nrocomum FROM caixa_movimento " +
                "WHERE empresa_id = @empresa AND caixa_id = @caixa AND pedido > 0 ORDER BY pedido, parcela",
                new Dictionary<string, object> { { "empresa", Empresa }, { "caixa", caixa } }).Tables[0];
            grid_pedidos.DataSource = dtPedidos;
            foreach (DataGridViewColumn coluna in grid_pedidos.Columns)
                coluna.ReadOnly = coluna.Name != "selecionado";
            grid_pedidos.AutoResizeColumns(DataGridViewAutoSizeColumnsMode.AllCells);
        }

        /// <summary>The button opens Fa_16_10 with the ticked orders for the chosen register; called back by
        /// Fa_16_10 once it has moved them, it lists the register's orders again.</summary>
        public void btn_trocar_caixa_Click(object sender, EventArgs e)
        {
            if (sender != btn_trocar_caixa)
            {
                CarregaPedidos();
                return;
            }
            grid_pedidos.EndEdit();
            DataRow[] marcados = dtPedidos.Rows.Cast<DataRow>().Where(r => Convert.ToBoolean(r["selecionado"])).ToArray();
            if (marcados.Length == 0)
            {
                MessageBox.Show("Nenhum pedido selecionado!", "Atenção!", MessageBoxButtons.OK, MessageBoxIcon.Warning);
                return;
            }
            if (!(cbNovoCaixa.SelectedValue is int) || cbNovoCaixa.SelectedValue.Equals(cbCaixa.SelectedValue))
            {
                MessageBox.Show("Escolha o caixa para onde vão os pedidos!", "Atenção!", MessageBoxButtons.OK, MessageBoxIcon.Warning);
                return;
            }
            using (var troca = new Fa_16_10((int)cbNovoCaixa.SelectedValue, marcados.CopyToDataTable()))
                troca.ShowDialog(this);
        }

        private void InitializeComponent()
        {
            label_Controles.Text = "Troca de caixa dos pedidos";
            var topo = new Panel { Dock = DockStyle.Top, Height = 40 };
            dtDia = new DateTimePicker { Name = "dtDia", Format = DateTimePickerFormat.Short, Location = new Point(10, 8), Width = 110 };
            cbCaixa = new ComboBox { Name = "cbCaixa", DropDownStyle = ComboBoxStyle.DropDownList, Location = new Point(130, 8), Width = 200 };
            var para = new Label { Text = "Para o caixa:", Location = new Point(345, 11), AutoSize = true };
            cbNovoCaixa = new ComboBox { Name = "cbNovoCaixa", DropDownStyle = ComboBoxStyle.DropDownList, Location = new Point(440, 8), Width = 200 };
            btn_trocar_caixa = new Button { Name = "btn_trocar_caixa", Text = "Trocar caixa", Location = new Point(650, 6), Width = 100 };
            dtDia.ValueChanged += (s, e) => CarregaCaixas();
            cbCaixa.SelectedIndexChanged += (s, e) => CarregaPedidos();
            btn_trocar_caixa.Click += btn_trocar_caixa_Click;
            topo.Controls.AddRange(new Control[] { dtDia, cbCaixa, para, cbNovoCaixa, btn_trocar_caixa });
            grid_pedidos = new DataGridView
            {
                Name = "grid_pedidos", Dock = DockStyle.Fill, AllowUserToAddRows = false, AllowUserToDeleteRows = false,
                AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells
            };
            Controls.Add(grid_pedidos);
            Controls.Add(topo);
            topo.BringToFront();
            painelGradiente_Controles.SendToBack();
            grid_pedidos.BringToFront();
            Load += (s, e) => CarregaCaixas();
            Name = "Fa_16_00";
            Text = "Caixa";
            ClientSize = new Size(780, 420);
        }
    }
}
