// Fi_26_00's layout: the controls and data its files (Fi_26_00.cs, .2 - .4) use, joined to their
// handlers. Top: the value (pnValores), the account (pnConta), the card account (panelCartao), the bank
// account for slips (pnBoleto); the ways to split the value (pnParcelas); cheque data (pnCheque); the
// instalment grid with the box for a slip's digitable line (mascara_verifica); the PIX panel.
using System.ComponentModel;
using System.Data;
using System.Drawing;
using System.Windows.Forms;

namespace financeiro
{
    public partial class Fi_26_00
    {
        private IContainer components = null;
        dataset.dts1 dts1;
        dataset.dts3 dts3;
        dataset.dts4 dts4;
        DataTable dsPlanos;
        DataTable dtChavesPix;
        BindingSource caixamovimentoBindingSource, bsContas, CartoesBindingSource, bsPlanos, bsBancos, bsPix;
        BackgroundWorker bg1, bg2;
        System.Windows.Forms.Timer timerPagtoPix;
        Panel pnValores, pnConta, panelCartao, pnBoleto, pnParcelas, pnCheque, pnPix, pnChavesPIX, pnAguardandoPagto;
        Label label1, label2, label3, label4, label5, label6, label7, label8, label9, label10, label11, label12, label13, label14, label15, label16, lblTipoBanco;
        public TextBox txtValor;
        TextBox txtValorRecebido;
        ComboBox cbConta, comboCartoes, comboBancos, comboPlano, cbTipoChave;
        RadioButton radioPlano, radioParcelas, radioDiaFixo;
        TextBox txtCondicao, txtIntervalo, txtParcelas_dia, txtDiaFixo;
        CheckBox ckInicio;
        DateTimePicker dateInicio;
        TextBox txtBanco, txtAgencia, txtConta, txtCheque;
        Meus_Controles.BotaoGrad2 btn_dados_cheque, btnLimpaCheque, btnAddParcela, btnGerar, btnSalvar, btnLimpar;
        Meus_Controles.Button_2 btnImpostos;
        Meus_Controles.Grid3 grid31, grid32;
        DataGridViewTextBoxColumn colParcela, colCNPJ, colBanco, colAgencia, colConta, colCheque, colVencimento, colValor;
        DataGridViewButtonColumn colLinha;
        DataGridViewTextBoxColumn tipo_chave, chavepixDataGridViewTextBoxColumn, bancoDataGridViewTextBoxColumn;
        MaskedTextBox mascara_verifica;
        PictureBox picQrcode, picFecharPIX;
        TextBox txtQrCodePix, txtChavePix;
        Meus_Controles.BotaoGrad2 btnChavesPIX, btnConsultarPagamento, btnCopyQrcode, btnParar;
        Label lblErro, lblAguardandoPagto;
        ProgressBar pbTempoPagto;

        private void InitializeComponent()
        {
            components = new Container();
            dts1 = new dataset.dts1();
            dts3 = new dataset.dts3();
            dts4 = new dataset.dts4();
            dsPlanos = new DataTable("dsPlanos");
            dsPlanos.Columns.Add("plano", typeof(int));
            dsPlanos.Columns.Add("parcelas", typeof(string));
            dsPlanos.Columns.Add("record_id", typeof(int));
            dtChavesPix = new DataTable("dtChavesPix");
            foreach (string c in new[] { "codigo", "banco", "agencia", "conta", "chave_pix", "tipo_chave" }) dtChavesPix.Columns.Add(c, typeof(string));
            caixamovimentoBindingSource = new BindingSource(components) { DataSource = dts1, DataMember = "caixa_movimento" };
            bsContas = new BindingSource(components) { DataSource = dts1, DataMember = "contas" };
            CartoesBindingSource = new BindingSource(components);
            bsPlanos = new BindingSource(components) { DataSource = dsPlanos };
            bsBancos = new BindingSource(components) { DataSource = dts1, DataMember = "banco" };
            bsPix = new BindingSource(components) { DataSource = dtChavesPix };
            bg1 = new BackgroundWorker();
            bg1.DoWork += bg1_DoWork;
            bg1.RunWorkerCompleted += bg1_RunWorkerCompleted;
            bg2 = new BackgroundWorker();
            bg2.DoWork += bg2_DoWork;
            bg2.RunWorkerCompleted += bg2_RunWorkerCompleted;
            timerPagtoPix = new System.Windows.Forms.Timer(components) { Interval = 1000 };
            timerPagtoPix.Tick += timerPagtoPix_Tick;

            // Value and value received.
            pnValores = Painel("pnValores", 12, 44, 269, 48);
            label1 = Rotulo("Valor", 4, 2);
            txtValor = new TextBox { Name = "txtValor", Location = new Point(4, 18), Size = new Size(120, 22), TextAlign = HorizontalAlignment.Right };
            txtValor.TextChanged += txtValor_TextChanged;
            txtValor.KeyDown += txtValor_KeyDown;
            txtValor.PreviewKeyDown += txtValor_PreviewKeyDown;
            label2 = Rotulo("Valor recebido", 134, 2);
            txtValorRecebido = new TextBox { Name = "txtValorRecebido", Location = new Point(134, 18), Size = new Size(120, 22), TextAlign = HorizontalAlignment.Right };
            pnValores.Controls.AddRange(new Control[] { label1, txtValor, label2, txtValorRecebido });

            pnConta = Painel("pnConta", 290, 44, 300, 48);
            pnConta.Visible = false;
            label3 = Rotulo("Conta", 4, 2);
            cbConta = new ComboBox { Name = "cbConta", Location = new Point(4, 18), Size = new Size(290, 21), DropDownStyle = ComboBoxStyle.DropDownList, DataSource = bsContas, DisplayMember = "descricao", ValueMember = "auxiliar" };
            cbConta.SelectedIndexChanged += cbConta_SelectedIndexChanged;
            pnConta.Controls.AddRange(new Control[] { label3, cbConta });

            panelCartao = Painel("panelCartao", 290, 96, 300, 48);
            panelCartao.Visible = false;
            label4 = Rotulo("Conta do cartão", 4, 2);
            comboCartoes = new ComboBox { Name = "comboCartoes", Location = new Point(4, 18), Size = new Size(290, 21), DropDownStyle = ComboBoxStyle.DropDownList, DisplayMember = "descricao", ValueMember = "auxiliar" };
            panelCartao.Controls.AddRange(new Control[] { label4, comboCartoes });

            pnBoleto = Painel("pnBoleto", 290, 96, 300, 48);
            pnBoleto.Visible = false;
            lblTipoBanco = Rotulo("Banco", 4, 2);
            comboBancos = new ComboBox { Name = "comboBancos", Location = new Point(4, 18), Size = new Size(290, 21), DropDownStyle = ComboBoxStyle.DropDownList, DataSource = bsBancos, DisplayMember = "nome", ValueMember = "record_id" };
            comboBancos.SelectedIndexChanged += comboBancos_SelectedIndexChanged;
            pnBoleto.Controls.AddRange(new Control[] { lblTipoBanco, comboBancos });

            // The ways to split the value.
            label15 = Rotulo("Parcelamento", 12, 100);
            pnParcelas = Painel("pnParcelas", 12, 116, 578, 84);
            radioPlano = new RadioButton { Name = "radioPlano", Text = "Plano", Location = new Point(4, 4), Size = new Size(90, 20) };
            radioParcelas = new RadioButton { Name = "radioParcelas", Text = "Parcelas", Location = new Point(184, 4), Size = new Size(90, 20) };
            radioDiaFixo = new RadioButton { Name = "radioDiaFixo", Text = "Dia fixo", Location = new Point(384, 4), Size = new Size(90, 20) };
            radioPlano.Click += radioDiaFixo_Click;
            radioParcelas.Click += radioDiaFixo_Click;
            radioDiaFixo.Click += radioDiaFixo_Click;
            comboPlano = new ComboBox { Name = "comboPlano", Location = new Point(4, 28), Size = new Size(170, 21), DropDownStyle = ComboBoxStyle.DropDownList, DataSource = bsPlanos, DisplayMember = "parcelas", ValueMember = "plano" };
            label5 = Rotulo("Parcelas", 184, 30);
            txtCondicao = Campo("txtCondicao", 240, 28, 40);
            txtCondicao.Text = "1";
            label6 = Rotulo("Intervalo", 290, 30);
            txtIntervalo = Campo("txtIntervalo", 346, 28, 30);
            label7 = Rotulo("Parcelas", 384, 30);
            txtParcelas_dia = Campo("txtParcelas_dia", 440, 28, 40);
            txtParcelas_dia.Text = "1";
            label8 = Rotulo("Dia", 486, 30);
            txtDiaFixo = Campo("txtDiaFixo", 516, 28, 40);
            ckInicio = new CheckBox { Name = "ckInicio", Text = "Primeiro vencimento", Location = new Point(4, 56), Size = new Size(150, 20) };
            dateInicio = new DateTimePicker { Name = "dateInicio", Format = DateTimePickerFormat.Short, Location = new Point(160, 54), Size = new Size(120, 22) };
            pnParcelas.Controls.AddRange(new Control[] { radioPlano, radioParcelas, radioDiaFixo, comboPlano, label5, txtCondicao, label6, txtIntervalo, label7, txtParcelas_dia, label8, txtDiaFixo, ckInicio, dateInicio });

            // Cheques.
            pnCheque = Painel("pnCheque", 12, 204, 578, 48);
            pnCheque.Visible = false;
            label9 = Rotulo("Banco", 4, 2);
            txtBanco = Campo("txtBanco", 4, 18, 50);
            txtBanco.Enter += txtBanco_Enter;
            txtBanco.KeyPress += txtBanco_KeyPress;
            label10 = Rotulo("Agência", 60, 2);
            txtAgencia = Campo("txtAgencia", 60, 18, 60);
            label11 = Rotulo("Conta", 126, 2);
            txtConta = Campo("txtConta", 126, 18, 90);
            label12 = Rotulo("Cheque", 222, 2);
            txtCheque = Campo("txtCheque", 222, 18, 70);
            btn_dados_cheque = Botao("btn_dados_cheque", "Aplicar", 300, 16, 80);
            btn_dados_cheque.Click += btn_dados_cheque_Click;
            btnLimpaCheque = Botao("btnLimpaCheque", "Limpar", 386, 16, 80);
            btnLimpaCheque.Click += btnLimpaCheque_Click;
            btnAddParcela = Botao("btnAddParcela", "+ Cheque", 472, 16, 90);
            btnAddParcela.Click += btnAddParcela_Click;
            pnCheque.Controls.AddRange(new Control[] { label9, txtBanco, label10, txtAgencia, label11, txtConta, label12, txtCheque, btn_dados_cheque, btnLimpaCheque, btnAddParcela });

            // Instalments.
            grid31 = new Meus_Controles.Grid3 { Name = "grid31", Location = new Point(12, 258), Size = new Size(578, 180), AutoGenerateColumns = false, AllowUserToAddRows = false, DataSource = caixamovimentoBindingSource };
            colParcela = Coluna("colParcela", "parcela", "Parcela", true);
            colCNPJ = Coluna("colCNPJ", "cnpj_cic", "CNPJ/CPF", false);
            colBanco = Coluna("colBanco", "banco", "Banco", false);
            colAgencia = Coluna("colAgencia", "agencia", "Agência", false);
            colConta = Coluna("colConta", "conta", "Conta", false);
            colCheque = Coluna("colCheque", "cheque", "Cheque", false);
            colVencimento = Coluna("colVencimento", "vencimento", "Vencimento", true);
            colLinha = new DataGridViewButtonColumn { Name = "colLinha", DataPropertyName = "linha_digitavel", HeaderText = "Linha digitável", Visible = false };
            colValor = Coluna("colValor", "valor", "Valor", true);
            colValor.DefaultCellStyle.Format = "n2";
            grid31.Columns.AddRange(new DataGridViewColumn[] { colParcela, colCNPJ, colBanco, colAgencia, colConta, colCheque, colVencimento, colLinha, colValor });
            grid31.CellContentClick += grid31_CellContentClick;
            mascara_verifica = new MaskedTextBox { Name = "mascara_verifica", Location = new Point(12, 440), Size = new Size(423, 22), Visible = false, CausesValidation = false };
            mascara_verifica.Validating += mascara_verifica_Validating;
            // Only a shown box is validated: Mono's Close validates every child, hidden or not.
            mascara_verifica.VisibleChanged += (s, e) => mascara_verifica.CausesValidation = mascara_verifica.Visible;
            mascara_verifica.KeyDown += mascara_verifica_KeyDown;

            btnGerar = Botao("btnGerar", "Gerar (F5)", 12, 470, 110);
            btnGerar.Click += btnGerar_Click;
            btnLimpar = Botao("btnLimpar", "Limpar", 130, 470, 110);
            btnLimpar.Click += btnLimpar_Click;
            btnImpostos = new Meus_Controles.Button_2 { Name = "btnImpostos", Text = "Impostos", Location = new Point(248, 470), Size = new Size(110, 26), Visible = false };
            btnImpostos.Click += btnImpostos_Click;
            btnSalvar = Botao("btnSalvar", "Salvar (F12)", 480, 470, 110);
            btnSalvar.Click += btnSalvar_Click;

            // PIX.
            pnPix = new Panel { Name = "pnPix", Location = new Point(12, 204), Size = new Size(578, 260), Visible = false };
            picQrcode = new PictureBox { Name = "picQrcode", Location = new Point(0, 0), Size = new Size(200, 200), SizeMode = PictureBoxSizeMode.Zoom };
            label13 = Rotulo("Chave PIX", 210, 0);
            txtChavePix = new TextBox { Name = "txtChavePix", Location = new Point(210, 16), Size = new Size(220, 22) };
            txtChavePix.TextChanged += txtChavePix_TextChanged;
            btnChavesPIX = Botao("btnChavesPIX", "Chaves", 436, 14, 90);
            btnChavesPIX.Click += btnChavesPIX_Click;
            label14 = Rotulo("Tipo da chave", 210, 44);
            cbTipoChave = new ComboBox { Name = "cbTipoChave", Location = new Point(210, 60), Size = new Size(220, 21), DropDownStyle = ComboBoxStyle.DropDownList };
            cbTipoChave.Items.AddRange(new object[] { "CPF", "CNPJ", "Telefone", "Email", "Chave Aleatória" });
            cbTipoChave.SelectedIndexChanged += cbTipoChave_SelectedIndexChanged;
            btnConsultarPagamento = Botao("btnConsultarPagamento", "Aguardar pagamento", 210, 92, 150);
            btnConsultarPagamento.Click += btnConsultarPagamento_Click;
            btnCopyQrcode = Botao("btnCopyQrcode", "Copiar código", 370, 92, 120);
            btnCopyQrcode.Click += btnCopyQrcode_Click;
            lblErro = new Label { Name = "lblErro", Location = new Point(210, 124), Size = new Size(360, 36), ForeColor = Color.Red };
            txtQrCodePix = new TextBox { Name = "txtQrCodePix", Location = new Point(0, 206), Size = new Size(570, 48), Multiline = true, ReadOnly = true };
            pnPix.Controls.AddRange(new Control[] { picQrcode, label13, txtChavePix, btnChavesPIX, label14, cbTipoChave, btnConsultarPagamento, btnCopyQrcode, lblErro, txtQrCodePix });

            pnChavesPIX = new Panel { Name = "pnChavesPIX", Location = new Point(60, 240), Size = new Size(480, 150), BorderStyle = BorderStyle.FixedSingle, Visible = false };
            label16 = Rotulo("Chaves PIX da conta", 4, 2);
            picFecharPIX = new PictureBox { Name = "picFecharPIX", Location = new Point(456, 2), Size = new Size(18, 18), BackColor = Color.IndianRed };
            picFecharPIX.Click += picFecharPIX_Click;
            grid32 = new Meus_Controles.Grid3 { Name = "grid32", Location = new Point(4, 22), Size = new Size(470, 122), AutoGenerateColumns = false, AllowUserToAddRows = false, ReadOnly = true, DataSource = bsPix };
            tipo_chave = Coluna("tipo_chave", "tipo_chave", "Tipo", true);
            chavepixDataGridViewTextBoxColumn = Coluna("chavepixDataGridViewTextBoxColumn", "chave_pix", "Chave", true);
            bancoDataGridViewTextBoxColumn = Coluna("bancoDataGridViewTextBoxColumn", "banco", "Banco", true);
            grid32.Columns.AddRange(new DataGridViewColumn[] { tipo_chave, chavepixDataGridViewTextBoxColumn, bancoDataGridViewTextBoxColumn });
            grid32.CellClick += grid32_CellClick;
            pnChavesPIX.Controls.AddRange(new Control[] { label16, picFecharPIX, grid32 });

            pnAguardandoPagto = new Panel { Name = "pnAguardandoPagto", Location = new Point(12, 400), Size = new Size(578, 60), BorderStyle = BorderStyle.FixedSingle, Visible = false };
            lblAguardandoPagto = new Label { Name = "lblAguardandoPagto", Location = new Point(6, 4), Size = new Size(360, 18), Text = "Aguardando Pagamento..." };
            pbTempoPagto = new ProgressBar { Name = "pbTempoPagto", Location = new Point(6, 26), Size = new Size(440, 20) };
            btnParar = Botao("btnParar", "Parar", 456, 22, 110);
            btnParar.Click += btnParar_Click;
            pnAguardandoPagto.Controls.AddRange(new Control[] { lblAguardandoPagto, pbTempoPagto, btnParar });

            SuspendLayout();
            Name = "Fi_26_00";
            Text = "Programação de pagamentos";
            StartPosition = FormStartPosition.CenterScreen;
            KeyPreview = true;
            ClientSize = new Size(604, 506);
            Controls.AddRange(new Control[] { pnChavesPIX, pnAguardandoPagto, pnValores, pnConta, panelCartao, pnBoleto, label15, pnParcelas, pnCheque, pnPix,
                grid31, mascara_verifica, btnGerar, btnLimpar, btnImpostos, btnSalvar });
            pnChavesPIX.BringToFront();
            mascara_verifica.BringToFront();
            Load += Fi_26_00_Load;
            Shown += Fi_26_00_Shown;
            ResumeLayout(false);
        }

        private static Label Rotulo(string texto, int x, int y)
        {
            return new Label { Text = texto, AutoSize = true, Location = new Point(x, y), BackColor = Color.Transparent };
        }

        private static Panel Painel(string nome, int x, int y, int largura, int altura)
        {
            return new Panel { Name = nome, Location = new Point(x, y), Size = new Size(largura, altura) };
        }

        private static TextBox Campo(string nome, int x, int y, int largura)
        {
            return new TextBox { Name = nome, Location = new Point(x, y), Size = new Size(largura, 22) };
        }

        private static Meus_Controles.BotaoGrad2 Botao(string nome, string texto, int x, int y, int largura)
        {
            return new Meus_Controles.BotaoGrad2 { Name = nome, Text = texto, Location = new Point(x, y), Size = new Size(largura, 26) };
        }

        private static DataGridViewTextBoxColumn Coluna(string nome, string campo, string titulo, bool visivel)
        {
            return new DataGridViewTextBoxColumn { Name = nome, DataPropertyName = campo, HeaderText = titulo, Visible = visivel };
        }
    }
}
