// Fa_10_11's layout: the controls that Fa_10_11.cs declares, laid out and joined to their handlers
// (Fa_10_11.Abertura.cs, .Parcelas.cs, .Salvar.cs). Top: the value and the account; then the three ways to
// split it (predefined plan, n instalments every x days, n instalments on a fixed day), the card operator,
// the cheque data, the instalment grid, and the PIX panel (QR code, key, bank registration and the wait for
// payment).
using System;
using System.Data;
using System.Drawing;
using System.Windows.Forms;

namespace financeiro
{
    public partial class Fa_10_11
    {
        private void InitializeComponent()
        {
            components = new System.ComponentModel.Container();
            dts1 = new dataset.dts1();
            dts4 = new dataset.dts4();
            ds = new DataSet("ds");
            dsPlanos = new DataTable("dsPlanos");
            dataColumn1 = new DataColumn("plano", typeof(int));
            dataColumn2 = new DataColumn("parcelas", typeof(string));
            record_id = new DataColumn("record_id", typeof(int));
            dataTable1 = new DataTable("dsTipo");
            dataColumn3 = new DataColumn("tipo", typeof(int));
            dataColumn4 = new DataColumn("descricao", typeof(string));
            dataColumn5 = new DataColumn("valor", typeof(double));
            dataColumn6 = new DataColumn("auxiliar", typeof(int));
            dataColumn7 = new DataColumn("nome_conta", typeof(string));
            dataColumn8 = new DataColumn("parcelas", typeof(int));
            dtChavesPix = new DataTable("dtChavesPix");
            dataColumn9 = new DataColumn("codigo", typeof(string));
            dataColumn10 = new DataColumn("banco", typeof(string));
            dataColumn11 = new DataColumn("agencia", typeof(string));
            dataColumn12 = new DataColumn("conta", typeof(string));
            dataColumn13 = new DataColumn("chave_pix", typeof(string));
            dsPlanos.Columns.AddRange(new[] { dataColumn1, dataColumn2, record_id });
            dataTable1.Columns.AddRange(new[] { dataColumn3, dataColumn4, dataColumn5, dataColumn6, dataColumn7, dataColumn8 });
            dtChavesPix.Columns.AddRange(new[] { dataColumn9, dataColumn10, dataColumn11, dataColumn12, dataColumn13, new DataColumn("tipo_chave", typeof(string)) });
            ds.Tables.AddRange(new[] { dsPlanos, dataTable1, dtChavesPix });

            caixamovimentoBindingSource = new BindingSource(components) { DataSource = dts1, DataMember = "caixa_movimento" };
            bsContas = new BindingSource(components) { DataSource = dts1, DataMember = "contas" };
            bsPix = new BindingSource(components) { DataSource = ds, DataMember = "dtChavesPix" };
            toolTip1 = new ToolTip(components);
            timerPagtoPix = new System.Windows.Forms.Timer(components) { Interval = 1000 };
            timerPagtoPix.Tick += timerPagtoPix_Tick;

            // Value and account.
            label6 = Rotulo("Valor", 12, 48);
            txtValor = new Meus_Controles.TextBox_Monetario { Name = "txtValor", Location = new Point(12, 66), Size = new Size(120, 22), TextAlign = HorizontalAlignment.Right };
            txtValor.Validating += txtValor_Validating;
            txtValor.TextChanged += txtValor_TextChanged;
            txtValor.PreviewKeyDown += txtValor_PreviewKeyDown;
            painel_com_bordas1 = Painel("painel_com_bordas1", 12, 92, 370, 48);
            label13 = Rotulo("Conta", 6, 4);
            cbConta = new ComboBox { Name = "cbConta", Location = new Point(6, 20), Size = new Size(355, 21), DropDownStyle = ComboBoxStyle.DropDownList, DataSource = bsContas, DisplayMember = "descricao", ValueMember = "auxiliar" };
            cbConta.SelectedIndexChanged += cbConta_SelectedIndexChanged;
            painel_com_bordas1.Controls.AddRange(new Control[] { label13, cbConta });

            // The three ways to build the instalments.
            radioPlano = Opcao("radioPlano", 12, 148);
            label2 = Rotulo("Plano pré-definido", 32, 150);
            pictureBox2 = new PictureBox { Name = "pictureBox2", Location = new Point(150, 148), Size = new Size(16, 16) };
            radioParcelas = Opcao("radioParcelas", 190, 148);
            label3 = Rotulo("Parcelas / intervalo", 210, 150);
            pictureBox3 = new PictureBox { Name = "pictureBox3", Location = new Point(330, 148), Size = new Size(16, 16) };
            radioDiaFixo = Opcao("radioDiaFixo", 370, 148);
            label4 = Rotulo("Dia fixo", 390, 150);
            pictureBox1 = new PictureBox { Name = "pictureBox1", Location = new Point(460, 148), Size = new Size(16, 16) };
            radioPlano.CheckedChanged += radioPlano_CheckedChanged;
            radioParcelas.CheckedChanged += radioParcelas_CheckedChanged;
            radioDiaFixo.CheckedChanged += radioDiaFixo_CheckedChanged;

            panel_pre_definido = Painel("panel_pre_definido", 12, 172, 170, 48);
            label1 = Rotulo("Plano", 6, 4);
            comboPlano = new ComboBox { Name = "comboPlano", Location = new Point(6, 20), Size = new Size(155, 21), DropDownStyle = ComboBoxStyle.DropDownList, DataSource = dsPlanos, DisplayMember = "parcelas", ValueMember = "plano" };
            panel_pre_definido.Controls.AddRange(new Control[] { label1, comboPlano });

            panel_intervalo = Painel("panel_intervalo", 190, 172, 170, 48);
            label15 = Rotulo("Parcelas", 6, 4);
            txtCondicao = Mascara("txtCondicao", "99", 6, 20, 50);
            txtCondicao.Text = "1";
            label16 = Rotulo("Intervalo", 80, 4);
            txtIntervalo = Mascara("txtIntervalo", "999", 80, 20, 50);
            panel_intervalo.Controls.AddRange(new Control[] { label15, txtCondicao, label16, txtIntervalo });

            panel_dia_fixo = Painel("panel_dia_fixo", 370, 172, 150, 48);
            label7 = Rotulo("Parcelas", 6, 4);
            txtParcelas_dia = Mascara("txtParcelas_dia", "99", 6, 20, 50);
            txtParcelas_dia.Text = "1";
            label12 = Rotulo("Dia", 80, 4);
            txtDiaFixo = Mascara("txtDiaFixo", "99", 80, 20, 50);
            panel_dia_fixo.Controls.AddRange(new Control[] { label7, txtParcelas_dia, label12, txtDiaFixo });

            ckInicio = new CheckBox { Name = "ckInicio", Location = new Point(12, 230), Size = new Size(16, 16) };
            ckInicio.CheckedChanged += ckInicio_CheckedChanged;
            label11 = Rotulo("Primeiro vencimento em", 30, 230);
            dateInicio = new DateTimePicker { Name = "dateInicio", Location = new Point(180, 226), Size = new Size(120, 22), Format = DateTimePickerFormat.Short, Enabled = false };
            btn_gerar = Botao("btn_gerar", "Gerar (F5)", 320, 224, 95);
            btn_gerar.Click += btn_gerar_Click;
            btn_salvar = Botao("btn_salvar", "Salvar (F12)", 425, 224, 95);
            btn_salvar.Click += btn_salvar_Click;

            // Card operator and its authorisation code.
            panel_cartao = Painel("panel_cartao", 12, 254, 400, 48);
            panel_cartao.Visible = false;
            label17 = Rotulo("Operadora do cartão", 6, 4);
            cb_cartao = new ComboBox { Name = "cb_cartao", Location = new Point(6, 20), Size = new Size(280, 21), DropDownStyle = ComboBoxStyle.DropDownList };
            btnCodAutCard = Botao("btnCodAutCard", "Cód. autorização", 292, 18, 100);
            btnCodAutCard.Click += btnCodAutCard_Click;
            panel_cartao.Controls.AddRange(new Control[] { label17, cb_cartao, btnCodAutCard });
            pnCodAutCart = Painel("pnCodAutCart", 100, 304, 324, 48);
            pnCodAutCart.Visible = false;
            label20 = Rotulo("Código de autorização", 6, 4);
            txtCodigoAutorizacao = new Meus_Controles.mascara_validar_campos { Name = "txtCodigoAutorizacao", Location = new Point(6, 20), Size = new Size(200, 22) };
            botaoGrad21 = Botao("botaoGrad21", "OK", 214, 18, 100);
            botaoGrad21.Click += botaoGrad21_Click;
            pnCodAutCart.Controls.AddRange(new Control[] { label20, txtCodigoAutorizacao, botaoGrad21 });

            // Cheque data (shown for cheques).
            panel_cheque = Painel("panel_cheque", 12, 254, 508, 48);
            panel_cheque.Visible = false;
            label5 = Rotulo("Banco", 6, 4);
            txtBanco = Campo("txtBanco", "999", 6, 20, 45);
            txtBanco.Enter += txtBanco_Enter;
            txtBanco.KeyPress += txtBanco_KeyPress;
            label8 = Rotulo("Agência", 56, 4);
            txtAgencia = Campo("txtAgencia", "9999", 56, 20, 50);
            label9 = Rotulo("Conta", 112, 4);
            txtConta = Campo("txtConta", "9999999999", 112, 20, 90);
            label10 = Rotulo("Cheque", 208, 4);
            txtCheque = Campo("txtCheque", "999999", 208, 20, 60);
            btn_dados_cheque = Botao("btn_dados_cheque", "Aplicar", 274, 18, 70);
            btn_dados_cheque.Click += btn_dados_cheque_Click;
            btnLimpaCheque = Botao("btnLimpaCheque", "Limpar", 350, 18, 70);
            btnLimpaCheque.Click += btnLimpaCheque_Click;
            btnAddParcela = Botao("btnAddParcela", "+ Parcela", 426, 18, 75);
            btnAddParcela.Click += btnAddParcela_Click;
            panel_cheque.Controls.AddRange(new Control[] { label5, txtBanco, label8, txtAgencia, label9, txtConta, label10, txtCheque, btn_dados_cheque, btnLimpaCheque, btnAddParcela });

            // Instalments.
            grid31 = new Meus_Controles.Grid3 { Name = "grid31", Location = new Point(12, 308), Size = new Size(508, 190), AutoGenerateColumns = false, AllowUserToAddRows = false, DataSource = caixamovimentoBindingSource };
            colParcela = Coluna("colParcela", "parcela", "Parcela", true);
            colCNPJ = Coluna("colCNPJ", "cnpj_cic", "CNPJ/CPF", false);
            colBanco = Coluna("colBanco", "banco", "Banco", false);
            colAgencia = Coluna("colAgencia", "agencia", "Agência", false);
            colConta = Coluna("colConta", "conta", "Conta", false);
            colCheque = Coluna("colCheque", "cheque", "Cheque", false);
            colVencimento = Coluna("colVencimento", "vencimento", "Vencimento", true);
            colLinha = new DataGridViewButtonColumn { Name = "colLinha", DataPropertyName = "linha_digitavel", HeaderText = "Linha", Visible = false };
            colValor = Coluna("colValor", "valor", "Valor", true);
            colValor.DefaultCellStyle.Format = "n2";
            grid31.Columns.AddRange(new DataGridViewColumn[] { colParcela, colCNPJ, colBanco, colAgencia, colConta, colCheque, colVencimento, colLinha, colValor });

            btnImpostos = new Meus_Controles.Button_2 { Name = "btnImpostos", Text = "Impostos", Location = new Point(12, 504), Size = new Size(90, 26), Visible = false };
            btnImpostos.Click += btnImpostos_Click;
            pic_info = new PictureBox { Name = "pic_info", Location = new Point(500, 48), Size = new Size(16, 16) };

            // PIX: QR code, key and the wait for the payment.
            pnPix = new Panel { Name = "pnPix", Location = new Point(12, 460), Size = new Size(350, 310), Visible = false };
            picQrcode = new PictureBox { Name = "picQrcode", Location = new Point(0, 0), Size = new Size(200, 200), SizeMode = PictureBoxSizeMode.Zoom };
            label18 = Rotulo("Chave PIX", 206, 0);
            txtChavePix = new TextBox { Name = "txtChavePix", Location = new Point(206, 16), Size = new Size(144, 22) };
            txtChavePix.TextChanged += txtChavePix_TextChanged;
            btnChavesPIX = Botao("btnChavesPIX", "Chaves", 206, 42, 85);
            btnChavesPIX.Click += btnChavesPIX_Click;
            label14 = Rotulo("Tipo da chave", 206, 74);
            cbTipoChave = new ComboBox { Name = "cbTipoChave", Location = new Point(206, 90), Size = new Size(144, 21), DropDownStyle = ComboBoxStyle.DropDownList };
            cbTipoChave.Items.AddRange(new object[] { "CPF", "CNPJ", "Telefone", "Email", "Aleatória" });
            cbTipoChave.SelectedIndexChanged += cbTipoChave_SelectedIndexChanged;
            btnRegistrarBanco = Botao("btnRegistrarBanco", "Enviar PIX", 206, 118, 144);
            btnRegistrarBanco.Click += botaoGrad22_Click;
            btnCopyQrcode = Botao("btnCopyQrcode", "Copiar código", 206, 148, 144);
            btnCopyQrcode.Click += btnCopyQrcode_Click;
            txtQrCodePix = new TextBox { Name = "txtQrCodePix", Location = new Point(0, 206), Size = new Size(350, 56), Multiline = true, ReadOnly = true };
            lblErro = new Label { Name = "lblErro", Location = new Point(0, 266), Size = new Size(350, 40), ForeColor = Color.Red };
            pnAguardandoPagto = new Panel { Name = "pnAguardandoPagto", Location = new Point(0, 264), Size = new Size(500, 60), BorderStyle = BorderStyle.FixedSingle };
            lblAguardandoPagto = new Label { Name = "lblAguardandoPagto", Location = new Point(6, 4), Size = new Size(300, 18), Text = "Aguardando Pagamento..." };
            pbTempoPagto = new ProgressBar { Name = "pbTempoPagto", Location = new Point(6, 26), Size = new Size(380, 20) };
            btnParar = Botao("btnParar", "Parar", 396, 22, 95);
            btnParar.Click += btnParar_Click;
            pnAguardandoPagto.Controls.AddRange(new Control[] { lblAguardandoPagto, pbTempoPagto, btnParar });
            pnPix.Controls.AddRange(new Control[] { picQrcode, label18, txtChavePix, btnChavesPIX, label14, cbTipoChave, btnRegistrarBanco, btnCopyQrcode, txtQrCodePix, lblErro });

            // The company's PIX keys of the chosen account.
            pnChavesPIX = new Panel { Name = "pnChavesPIX", Size = new Size(480, 160), BorderStyle = BorderStyle.FixedSingle, Visible = false };
            label19 = Rotulo("Chaves PIX da conta", 6, 4);
            picFecharPIX = new PictureBox { Name = "picFecharPIX", Location = new Point(456, 2), Size = new Size(18, 18), BackColor = Color.IndianRed };
            picFecharPIX.Click += picFecharPIX_Click;
            grid32 = new Meus_Controles.Grid3 { Name = "grid32", Location = new Point(4, 24), Size = new Size(470, 130), AutoGenerateColumns = false, AllowUserToAddRows = false, ReadOnly = true, DataSource = bsPix };
            tipo_chave = Coluna("tipo_chave", "tipo_chave", "Tipo", true);
            chavepixDataGridViewTextBoxColumn = Coluna("chavepixDataGridViewTextBoxColumn", "chave_pix", "Chave", true);
            bancoDataGridViewTextBoxColumn = Coluna("bancoDataGridViewTextBoxColumn", "banco", "Banco", true);
            agenciaDataGridViewTextBoxColumn = Coluna("agenciaDataGridViewTextBoxColumn", "agencia", "Agência", true);
            contaDataGridViewTextBoxColumn = Coluna("contaDataGridViewTextBoxColumn", "conta", "Conta", true);
            grid32.Columns.AddRange(new DataGridViewColumn[] { tipo_chave, chavepixDataGridViewTextBoxColumn, bancoDataGridViewTextBoxColumn, agenciaDataGridViewTextBoxColumn, contaDataGridViewTextBoxColumn });
            grid32.CellClick += grid32_CellClick;
            pnChavesPIX.Controls.AddRange(new Control[] { label19, picFecharPIX, grid32 });

            SuspendLayout();
            Name = "Fa_10_11";
            Text = "Formas de pagamento";
            StartPosition = FormStartPosition.CenterScreen;
            KeyPreview = true;
            ClientSize = new Size(536, 538);
            Controls.AddRange(new Control[] { pnChavesPIX, pnAguardandoPagto, label6, txtValor, painel_com_bordas1, radioPlano, label2, pictureBox2,
                radioParcelas, label3, pictureBox3, radioDiaFixo, label4, pictureBox1, panel_pre_definido, panel_intervalo, panel_dia_fixo,
                ckInicio, label11, dateInicio, btn_gerar, btn_salvar, pnCodAutCart, panel_cartao, panel_cheque, grid31, btnImpostos, pic_info, pnPix });
            pnChavesPIX.BringToFront();
            Shown += Fa_10_11_Shown;
            Load += Fa_10_11_Load;
            ResumeLayout(false);
        }

        private static Label Rotulo(string texto, int x, int y)
        {
            return new Label { Text = texto, AutoSize = true, Location = new Point(x, y), BackColor = Color.Transparent };
        }

        private static RadioButton Opcao(string nome, int x, int y)
        {
            // Out of the tab order: a radio button that gets the focus checks itself.
            return new RadioButton { Name = nome, Location = new Point(x, y), Size = new Size(18, 18), TabStop = false };
        }

        private static Meus_Controles.painel_com_bordas Painel(string nome, int x, int y, int largura, int altura)
        {
            return new Meus_Controles.painel_com_bordas { Name = nome, Location = new Point(x, y), Size = new Size(largura, altura) };
        }

        private static MaskedTextBox Mascara(string nome, string mascara, int x, int y, int largura)
        {
            return new MaskedTextBox { Name = nome, Location = new Point(x, y), Size = new Size(largura, 22) };
        }

        private static Meus_Controles.mascara_validar_campos Campo(string nome, string mascara, int x, int y, int largura)
        {
            return new Meus_Controles.mascara_validar_campos { Name = nome, Location = new Point(x, y), Size = new Size(largura, 22) };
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
