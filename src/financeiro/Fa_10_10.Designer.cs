// Fa_10_10's layout: the controls its handlers (Fa_10_10.cs) use. Left: the day and the registers of that
// day (one button each); top: the order and its client; the payment types grid (click the value to enter
// a payment of that type, the last column removes it); the totals; Finalizar writes the payments.
using System.Drawing;
using System.Windows.Forms;

namespace financeiro
{
    public partial class Fa_10_10
    {
        private System.ComponentModel.IContainer components = null;
        public GroupBox group_caixas;
        public DateTimePicker date_caixa;
        public Meus_Controles.BotaoGrad2 btn_trocar_caixa;
        public Label label_controles2;
        public Label label1;
        public TextBox txt_pedido;
        public Label label2;
        public TextBox txtCgcCic;
        public Label label3;
        public TextBox txtClienteNome;
        public Label lbl_dados;
        public Label label4;
        public Label lbl_itens;
        public Meus_Controles.BotaoGrad2 btn_vizualizar;
        public Meus_Controles.BotaoGrad2 btn_situacao;
        public Meus_Controles.BotaoGrad2 btn_impostos;
        public Meus_Controles.BotaoGrad2 btn_finalizar;
        public DataGridView grid_pagamentos;
        public DataGridViewTextBoxColumn tipo;
        public DataGridViewTextBoxColumn descricao;
        public DataGridViewButtonColumn valor;
        public DataGridViewTextBoxColumn nome_conta;
        public DataGridViewTextBoxColumn auxiliar;
        public DataGridViewTextBoxColumn cartao_;
        public DataGridViewCheckBoxColumn lanca;
        public DataGridViewButtonColumn remover_pagto;
        public BindingSource movimentoBindingSource;
        public Label label5, label6, label7, label8, label9;
        public Label lblValorTotal;
        public Label lblFrete;
        public Label lblDesconto;
        public Label lblTotal;
        public Label lblValorDiferenca;
        public CheckBox ck_imprimir;
        public PictureBox pic_info;
        public ToolTip toolTip1;

        private void InitializeComponent()
        {
            components = new System.ComponentModel.Container();
            toolTip1 = new ToolTip(components);
            movimentoBindingSource = new BindingSource(components);

            date_caixa = new DateTimePicker { Name = "date_caixa", Format = DateTimePickerFormat.Short, Location = new Point(12, 48), Size = new Size(160, 22) };
            group_caixas = new GroupBox { Name = "group_caixas", Text = "Caixas", Location = new Point(12, 76), Size = new Size(160, 300) };
            btn_trocar_caixa = Botao("btn_trocar_caixa", "Trocar caixa", 12, 382, 160);
            btn_trocar_caixa.Enabled = false;
            btn_trocar_caixa.Click += btn_trocar_caixa_Click;
            label_controles2 = new Label { Name = "label_controles2", Text = "Sem caixa selecionado!", Location = new Point(190, 48), Size = new Size(560, 18), ForeColor = Color.RoyalBlue };
            pic_info = new PictureBox { Name = "pic_info", Location = new Point(760, 48), Size = new Size(16, 16) };

            label1 = Rotulo("Pedido", 190, 74);
            txt_pedido = new TextBox { Name = "txt_pedido", Location = new Point(190, 90), Size = new Size(100, 22) };
            txt_pedido.Validating += txt_pedido_Validating;
            label2 = Rotulo("CNPJ/CPF", 300, 74);
            txtCgcCic = new TextBox { Name = "txtCgcCic", Location = new Point(300, 90), Size = new Size(140, 22), ReadOnly = true };
            label3 = Rotulo("Cliente", 450, 74);
            txtClienteNome = new TextBox { Name = "txtClienteNome", Location = new Point(450, 90), Size = new Size(230, 22), ReadOnly = true };
            lbl_dados = new Label { Name = "lbl_dados", Text = "Dados", Location = new Point(690, 92), Size = new Size(60, 18), ForeColor = Color.RoyalBlue, BackColor = Color.White, TextAlign = ContentAlignment.MiddleCenter };
            lbl_dados.Click += lbl_dados_Click;
            lbl_dados.MouseEnter += label11_MouseEnter;
            lbl_dados.MouseLeave += lbl_dados_MouseLeave;
            label4 = Rotulo("Itens", 190, 122);
            lbl_itens = new Label { Name = "lbl_itens", Text = "0", Location = new Point(230, 122), Size = new Size(40, 18) };
            lbl_itens.Click += lbl_itens_Click;
            btn_vizualizar = Botao("btn_vizualizar", "Ver itens", 280, 118, 100);
            btn_vizualizar.Click += btn_vizualizar_Click;
            btn_situacao = Botao("btn_situacao", "", 390, 118, 200);
            btn_situacao.Click += btn_situacao_Click;
            btn_impostos = Botao("btn_impostos", "Impostos", 600, 118, 100);
            btn_impostos.Click += btn_impostos_Click;

            grid_pagamentos = new DataGridView { Name = "grid_pagamentos", Location = new Point(190, 152), Size = new Size(580, 224), AutoGenerateColumns = false,
                AllowUserToAddRows = false, AllowUserToDeleteRows = false, RowHeadersVisible = false, SelectionMode = DataGridViewSelectionMode.FullRowSelect, DataSource = movimentoBindingSource };
            tipo = new DataGridViewTextBoxColumn { Name = "tipo", DataPropertyName = "tipo", HeaderText = "Tipo", Width = 40, ReadOnly = true };
            descricao = new DataGridViewTextBoxColumn { Name = "descricao", DataPropertyName = "descricao", HeaderText = "Forma de pagamento", Width = 190, ReadOnly = true };
            valor = new DataGridViewButtonColumn { Name = "valor", DataPropertyName = "valor", HeaderText = "Valor", Width = 100 };
            valor.DefaultCellStyle.Format = "n2";
            nome_conta = new DataGridViewTextBoxColumn { Name = "nome_conta", DataPropertyName = "nome_conta", HeaderText = "Conta", Width = 150, ReadOnly = true };
            auxiliar = new DataGridViewTextBoxColumn { Name = "auxiliar", DataPropertyName = "auxiliar", Visible = false };
            cartao_ = new DataGridViewTextBoxColumn { Name = "cartao_", DataPropertyName = "cartao_", Visible = false };
            lanca = new DataGridViewCheckBoxColumn { Name = "lanca", DataPropertyName = "lanca", Visible = false };
            remover_pagto = new DataGridViewButtonColumn { Name = "remover_pagto", HeaderText = "", Text = "X", UseColumnTextForButtonValue = true, Width = 40 };
            grid_pagamentos.Columns.AddRange(new DataGridViewColumn[] { tipo, descricao, valor, nome_conta, auxiliar, cartao_, lanca, remover_pagto });
            grid_pagamentos.CellContentClick += grid_pagamentos_CellContentClick;

            label5 = Rotulo("Pedido + impostos", 190, 390);
            lblValorTotal = Valor("lblValorTotal", 190, 406);
            label6 = Rotulo("Frete", 310, 390);
            lblFrete = Valor("lblFrete", 310, 406);
            label7 = Rotulo("Desconto", 430, 390);
            lblDesconto = Valor("lblDesconto", 430, 406);
            label8 = Rotulo("Total", 550, 390);
            lblTotal = Valor("lblTotal", 550, 406);
            label9 = Rotulo("Falta lançar", 670, 390);
            lblValorDiferenca = Valor("lblValorDiferenca", 670, 406);
            ck_imprimir = new CheckBox { Name = "ck_imprimir", Text = "Imprimir", Location = new Point(190, 440), Size = new Size(100, 22) };
            btn_finalizar = Botao("btn_finalizar", "Finalizar", 630, 436, 140);
            btn_finalizar.Click += btn_finalizar_Click;

            SuspendLayout();
            Name = "Fa_10_10";
            Text = "Caixa - recebimento de pedidos";
            label_Controles.Text = "CAIXA";
            ClientSize = new Size(790, 476);
            KeyPreview = true;
            Controls.AddRange(new Control[] { date_caixa, group_caixas, btn_trocar_caixa, label_controles2, pic_info, label1, txt_pedido, label2, txtCgcCic,
                label3, txtClienteNome, lbl_dados, label4, lbl_itens, btn_vizualizar, btn_situacao, btn_impostos, grid_pagamentos,
                label5, lblValorTotal, label6, lblFrete, label7, lblDesconto, label8, lblTotal, label9, lblValorDiferenca, ck_imprimir, btn_finalizar });
            date_caixa.ValueChanged += date_caixa_ValueChanged;
            Load += Fa_10_10_Load;
            FormClosing += Fa_10_10_FormClosing;
            ResumeLayout(false);
        }

        private static Label Rotulo(string texto, int x, int y)
        {
            return new Label { Text = texto, AutoSize = true, Location = new Point(x, y), BackColor = Color.Transparent };
        }

        private static Label Valor(string nome, int x, int y)
        {
            return new Label { Name = nome, Text = "0,00", Location = new Point(x, y), Size = new Size(110, 22), BorderStyle = BorderStyle.FixedSingle,
                TextAlign = ContentAlignment.MiddleRight, BackColor = Color.White, Font = new Font(FontFamily.GenericSansSerif, 10F, FontStyle.Bold) };
        }

        private static Meus_Controles.BotaoGrad2 Botao(string nome, string texto, int x, int y, int largura)
        {
            return new Meus_Controles.BotaoGrad2 { Name = nome, Text = texto, Location = new Point(x, y), Size = new Size(largura, 26) };
        }
    }
}
