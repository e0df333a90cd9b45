namespace financeiro
{
    partial class Fi_02_00
    {
        #region Código gerado pelo Windows Form Designer

        /// <summary>
        /// Método necessário para suporte ao Designer - não modifique
        /// o conteúdo deste método com o editor de código.
        /// </summary>
        private void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();
            this.groupBoxCustom2 = new Meus_Controles.GroupBoxCustom();
            this.radioReceber = new System.Windows.Forms.RadioButton();
            this.radioPagar = new System.Windows.Forms.RadioButton();
            this.groupBoxCustom3 = new Meus_Controles.GroupBoxCustom();
            this.panel4 = new System.Windows.Forms.Panel();
            this.label10 = new System.Windows.Forms.Label();
            this.dataInicial = new System.Windows.Forms.DateTimePicker();
            this.panel5 = new System.Windows.Forms.Panel();
            this.label9 = new System.Windows.Forms.Label();
            this.dataFinal = new System.Windows.Forms.DateTimePicker();
            this.radioVencimento = new System.Windows.Forms.RadioButton();
            this.radioEmissao = new System.Windows.Forms.RadioButton();
            this.groupBoxCustom1 = new Meus_Controles.GroupBoxCustom();
            this.rb_todos_titular = new System.Windows.Forms.RadioButton();
            this.rb_titular = new System.Windows.Forms.RadioButton();
            this.group_titular = new Meus_Controles.GroupBoxCustom();
            this.lblCnpj = new System.Windows.Forms.Label();
            this.txtCnpjCpf = new Meus_Controles.mascara_validar_campos();
            this.lblDescricao = new System.Windows.Forms.Label();
            this.cb_clientes = new Meus_Controles.combo_help();
            this.btnPesquisa = new Meus_Controles.BotaoGrad2(this.components);
            this.btn_filtros = new Meus_Controles.BotaoGrad2(this.components);
            this.btn_ordem = new Meus_Controles.BotaoGrad2(this.components);
            this.btn_baixar = new Meus_Controles.BotaoGrad2(this.components);
            this.btn_config = new Meus_Controles.BotaoGrad2(this.components);
            this.botaoGrad21 = new Meus_Controles.BotaoGrad2(this.components);
            this.pic_info = new System.Windows.Forms.PictureBox();
            this.ck_selecionar_todos = new System.Windows.Forms.CheckBox();
            this.label17 = new System.Windows.Forms.Label();
            this.cb_titulares = new Meus_Controles.combo_help();
            this.lbl_encontrados = new System.Windows.Forms.Label();
            this.lbl_filtro = new System.Windows.Forms.Label();
            this.group_filtros = new Meus_Controles.GroupBoxCustom();
            this.lbl_fecha_filtros = new System.Windows.Forms.Label();
            this.rb_sem_filtro = new System.Windows.Forms.RadioButton();
            this.pic_sem_filtros = new System.Windows.Forms.PictureBox();
            this.rb_valor = new System.Windows.Forms.RadioButton();
            this.txt_valor = new Meus_Controles.TextBox_global();
            this.label5 = new System.Windows.Forms.Label();
            this.rb_cheque = new System.Windows.Forms.RadioButton();
            this.txt_cheque = new Meus_Controles.TextBox_global();
            this.label6 = new System.Windows.Forms.Label();
            this.rb_nota = new System.Windows.Forms.RadioButton();
            this.txt_nota = new Meus_Controles.TextBox_global();
            this.label7 = new System.Windows.Forms.Label();
            this.rb_pedido = new System.Windows.Forms.RadioButton();
            this.txt_pedido = new Meus_Controles.TextBox_global();
            this.label8 = new System.Windows.Forms.Label();
            this.rb_complemento = new System.Windows.Forms.RadioButton();
            this.txt_complemento = new Meus_Controles.TextBox_global();
            this.label11 = new System.Windows.Forms.Label();
            this.rbNumeroTitulo = new System.Windows.Forms.RadioButton();
            this.txtNumeroTitulo = new Meus_Controles.TextBox_global();
            this.label22 = new System.Windows.Forms.Label();
            this.label12 = new System.Windows.Forms.Label();
            this.panel_ordem = new Meus_Controles.painel_com_bordas(this.components);
            this.lbl_fecha_ordem = new System.Windows.Forms.Label();
            this.label20 = new System.Windows.Forms.Label();
            this.cb_ordem = new System.Windows.Forms.ComboBox();
            this.label19 = new System.Windows.Forms.Label();
            this.cb_tipo_ordem = new System.Windows.Forms.ComboBox();
            this.pictureBox1 = new System.Windows.Forms.PictureBox();
            this.btnFiltrar = new Meus_Controles.BotaoGrad2(this.components);
            this.panel1 = new System.Windows.Forms.Panel();
            this.label14 = new System.Windows.Forms.Label();
            this.lbl_count_selecionados = new System.Windows.Forms.Label();
            this.label15 = new System.Windows.Forms.Label();
            this.lblTotSel = new System.Windows.Forms.Label();
            this.label13 = new System.Windows.Forms.Label();
            this.lbl_editado = new System.Windows.Forms.Label();
            this.label16 = new System.Windows.Forms.Label();
            this.lblTotal = new System.Windows.Forms.Label();
            this.painel_com_bordas1 = new Meus_Controles.painel_com_bordas(this.components);
            this.pictureBox2 = new System.Windows.Forms.PictureBox();
            this.label21 = new System.Windows.Forms.Label();
            this.painel_com_bordas2 = new Meus_Controles.painel_com_bordas(this.components);
            this.pictureBox3 = new System.Windows.Forms.PictureBox();
            this.label18 = new System.Windows.Forms.Label();
            this.panel_vencidos = new System.Windows.Forms.Panel();
            this.groupBoxCustom4 = new Meus_Controles.GroupBoxCustom();
            this.label2 = new System.Windows.Forms.Label();
            this.lbl_receber = new System.Windows.Forms.Label();
            this.label3 = new System.Windows.Forms.Label();
            this.lbl_pagar = new System.Windows.Forms.Label();
            this.label4 = new System.Windows.Forms.Label();
            this.lbl_vencidos = new System.Windows.Forms.Label();
            this.lbl_titulos_vencidos = new System.Windows.Forms.Label();
            this.label1 = new System.Windows.Forms.Label();
            this.grid_tipo_pagto = new Meus_Controles.Grid3();
            this.grid_titulos = new Meus_Controles.Grid3();
            this.selecionado = new System.Windows.Forms.DataGridViewCheckBoxColumn();
            this.titulo = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.titular = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.cnpj_cpf = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.emissao = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.vencimento = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.valor = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.juros = new System.Windows.Forms.DataGridViewButtonColumn();
            this.Desconto = new System.Windows.Forms.DataGridViewButtonColumn();
            this.valor_multa = new System.Windows.Forms.DataGridViewButtonColumn();
            this.total = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.editar = new System.Windows.Forms.DataGridViewImageColumn();
            this.editado = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.tipo = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.cheque = new System.Windows.Forms.DataGridViewButtonColumn();
            this.p_cheque = new System.Windows.Forms.DataGridViewCheckBoxColumn();
            this.pedido = new System.Windows.Forms.DataGridViewButtonColumn();
            this.nota = new System.Windows.Forms.DataGridViewButtonColumn();
            this.numero = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.complemento = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.descricao = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.st = new System.Windows.Forms.DataGridViewCheckBoxColumn();
            this.item = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.dts1 = new dataset.dts1();
            this.dts2 = new dataset.dts2();
            this.dts3 = new dataset.dts3();
            this.toolTip1 = new System.Windows.Forms.ToolTip(this.components);
            this.imageList1 = new System.Windows.Forms.ImageList(this.components);
            this.backgroundWorker = new System.ComponentModel.BackgroundWorker();
            this.vencidos_receberBindingSource = new System.Windows.Forms.BindingSource(this.components);
            this.vencidos_pagarBindingSource = new System.Windows.Forms.BindingSource(this.components);
            this.titulos_gridBindingSource = new System.Windows.Forms.BindingSource(this.components);
            this.tipo_pagtoBindingSource = new System.Windows.Forms.BindingSource(this.components);
            this.cb_clientesBindingSource = new System.Windows.Forms.BindingSource(this.components);
            this.ds = new System.Data.DataSet();
            this.dtEmpresaSenhas = new System.Data.DataTable("empresa_senhas");
            this.dtOperadora = new System.Data.DataTable("operadora");
            this.dtContaContabilJuros = new System.Data.DataTable("conta_juros");
            this.dtContaContabilDesconto = new System.Data.DataTable("conta_desconto");
            this.dtContaContabilDescontoOperadora = new System.Data.DataTable("conta_desconto_operadora");
            this.dataColumn1 = new System.Data.DataColumn();
            this.dataColumn2 = new System.Data.DataColumn();
            this.dataColumn3 = new System.Data.DataColumn();
            this.dataColumn4 = new System.Data.DataColumn();
            this.dataColumn5 = new System.Data.DataColumn();
            this.dataColumn6 = new System.Data.DataColumn();
            this.dataColumn7 = new System.Data.DataColumn();
            this.dataColumn8 = new System.Data.DataColumn();
            this.dataColumn9 = new System.Data.DataColumn();
            this.dataColumn10 = new System.Data.DataColumn();
            this.dataColumn11 = new System.Data.DataColumn();
            this.dataColumn12 = new System.Data.DataColumn();
            this.dataColumn13 = new System.Data.DataColumn();
            this.dataColumn14 = new System.Data.DataColumn();
            this.dataColumn15 = new System.Data.DataColumn();
            this.groupBoxCustom2.SuspendLayout();
            this.groupBoxCustom3.SuspendLayout();
            this.panel4.SuspendLayout();
            this.panel5.SuspendLayout();
            this.groupBoxCustom1.SuspendLayout();
            this.group_titular.SuspendLayout();
            this.group_filtros.SuspendLayout();
            this.panel_ordem.SuspendLayout();
            this.panel1.SuspendLayout();
            this.painel_com_bordas1.SuspendLayout();
            this.painel_com_bordas2.SuspendLayout();
            this.panel_vencidos.SuspendLayout();
            this.groupBoxCustom4.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.grid_titulos)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.grid_tipo_pagto)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.titulos_gridBindingSource)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.tipo_pagtoBindingSource)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.cb_clientesBindingSource)).BeginInit();
            this.SuspendLayout();
            // 
            // groupBoxCustom2
            // 
            this.groupBoxCustom2.Controls.Add(this.radioReceber);
            this.groupBoxCustom2.Controls.Add(this.radioPagar);
            this.groupBoxCustom2.Location = new System.Drawing.Point(8, 42);
            this.groupBoxCustom2.Size = new System.Drawing.Size(160, 52);
            this.groupBoxCustom2.GroupTitle = "TÍTULOS A";
            this.groupBoxCustom2.BackgroundColor = System.Drawing.Color.White;
            this.groupBoxCustom2.BackgroundGradientColor = System.Drawing.Color.White;
            this.groupBoxCustom2.BackgroundGradientMode = Meus_Controles.GroupBoxCustom.GroupBoxGradientMode.None;
            this.groupBoxCustom2.BorderColor = System.Drawing.Color.SteelBlue;
            this.groupBoxCustom2.BorderThickness = 1F;
            this.groupBoxCustom2.PaintGroupBox = false;
            this.groupBoxCustom2.RoundCorners = 5;
            this.groupBoxCustom2.Name = "groupBoxCustom2";
            // 
            // radioReceber
            // 
            this.radioReceber.Checked = true;
            this.radioReceber.Location = new System.Drawing.Point(8, 22);
            this.radioReceber.Size = new System.Drawing.Size(80, 20);
            this.radioReceber.Text = "RECEBER";
            this.radioReceber.Name = "radioReceber";
            // 
            // radioPagar
            // 
            this.radioPagar.Location = new System.Drawing.Point(90, 22);
            this.radioPagar.Size = new System.Drawing.Size(66, 20);
            this.radioPagar.Text = "PAGAR";
            this.radioPagar.Name = "radioPagar";
            // 
            // groupBoxCustom3
            // 
            this.groupBoxCustom3.Controls.Add(this.panel4);
            this.groupBoxCustom3.Controls.Add(this.panel5);
            this.groupBoxCustom3.Controls.Add(this.radioVencimento);
            this.groupBoxCustom3.Controls.Add(this.radioEmissao);
            this.groupBoxCustom3.Location = new System.Drawing.Point(172, 42);
            this.groupBoxCustom3.Size = new System.Drawing.Size(362, 52);
            this.groupBoxCustom3.GroupTitle = "PERÍODO";
            this.groupBoxCustom3.BackgroundColor = System.Drawing.Color.White;
            this.groupBoxCustom3.BackgroundGradientColor = System.Drawing.Color.White;
            this.groupBoxCustom3.BackgroundGradientMode = Meus_Controles.GroupBoxCustom.GroupBoxGradientMode.None;
            this.groupBoxCustom3.BorderColor = System.Drawing.Color.SteelBlue;
            this.groupBoxCustom3.BorderThickness = 1F;
            this.groupBoxCustom3.PaintGroupBox = false;
            this.groupBoxCustom3.RoundCorners = 5;
            this.groupBoxCustom3.Name = "groupBoxCustom3";
            // 
            // panel4
            // 
            this.panel4.Controls.Add(this.label10);
            this.panel4.Controls.Add(this.dataInicial);
            this.panel4.Location = new System.Drawing.Point(6, 18);
            this.panel4.Size = new System.Drawing.Size(128, 26);
            this.panel4.Name = "panel4";
            // 
            // label10
            // 
            this.label10.AutoSize = true;
            this.label10.Location = new System.Drawing.Point(0, 6);
            this.label10.Text = "De";
            this.label10.Name = "label10";
            // 
            // dataInicial
            // 
            this.dataInicial.Format = System.Windows.Forms.DateTimePickerFormat.Short;
            this.dataInicial.Location = new System.Drawing.Point(24, 2);
            this.dataInicial.Size = new System.Drawing.Size(100, 20);
            this.dataInicial.Name = "dataInicial";
            // 
            // panel5
            // 
            this.panel5.Controls.Add(this.label9);
            this.panel5.Controls.Add(this.dataFinal);
            this.panel5.Location = new System.Drawing.Point(136, 18);
            this.panel5.Size = new System.Drawing.Size(128, 26);
            this.panel5.Name = "panel5";
            // 
            // label9
            // 
            this.label9.AutoSize = true;
            this.label9.Location = new System.Drawing.Point(0, 6);
            this.label9.Text = "Até";
            this.label9.Name = "label9";
            // 
            // dataFinal
            // 
            this.dataFinal.Format = System.Windows.Forms.DateTimePickerFormat.Short;
            this.dataFinal.Location = new System.Drawing.Point(24, 2);
            this.dataFinal.Size = new System.Drawing.Size(100, 20);
            this.dataFinal.Name = "dataFinal";
            // 
            // radioVencimento
            // 
            this.radioVencimento.AutoSize = true;
            this.radioVencimento.Checked = true;
            this.radioVencimento.Location = new System.Drawing.Point(270, 12);
            this.radioVencimento.Text = "Vencimento";
            this.radioVencimento.Name = "radioVencimento";
            // 
            // radioEmissao
            // 
            this.radioEmissao.AutoSize = true;
            this.radioEmissao.Location = new System.Drawing.Point(270, 30);
            this.radioEmissao.Text = "Emissão";
            this.radioEmissao.Name = "radioEmissao";
            // 
            // groupBoxCustom1
            // 
            this.groupBoxCustom1.Controls.Add(this.rb_todos_titular);
            this.groupBoxCustom1.Controls.Add(this.rb_titular);
            this.groupBoxCustom1.Location = new System.Drawing.Point(540, 42);
            this.groupBoxCustom1.Size = new System.Drawing.Size(90, 52);
            this.groupBoxCustom1.GroupTitle = "TITULAR";
            this.groupBoxCustom1.BackgroundColor = System.Drawing.Color.White;
            this.groupBoxCustom1.BackgroundGradientColor = System.Drawing.Color.White;
            this.groupBoxCustom1.BackgroundGradientMode = Meus_Controles.GroupBoxCustom.GroupBoxGradientMode.None;
            this.groupBoxCustom1.BorderColor = System.Drawing.Color.SteelBlue;
            this.groupBoxCustom1.BorderThickness = 1F;
            this.groupBoxCustom1.PaintGroupBox = false;
            this.groupBoxCustom1.RoundCorners = 5;
            this.groupBoxCustom1.Name = "groupBoxCustom1";
            // 
            // rb_todos_titular
            // 
            this.rb_todos_titular.AutoSize = true;
            this.rb_todos_titular.Checked = true;
            this.rb_todos_titular.Location = new System.Drawing.Point(8, 14);
            this.rb_todos_titular.Text = "Todos";
            this.rb_todos_titular.Name = "rb_todos_titular";
            this.rb_todos_titular.CheckedChanged += new System.EventHandler(this.rb_titular_CheckedChanged);
            // 
            // rb_titular
            // 
            this.rb_titular.AutoSize = true;
            this.rb_titular.Location = new System.Drawing.Point(8, 32);
            this.rb_titular.Text = "Titular";
            this.rb_titular.Name = "rb_titular";
            this.rb_titular.CheckedChanged += new System.EventHandler(this.rb_titular_CheckedChanged);
            // 
            // group_titular
            // 
            this.group_titular.Controls.Add(this.lblCnpj);
            this.group_titular.Controls.Add(this.txtCnpjCpf);
            this.group_titular.Controls.Add(this.lblDescricao);
            this.group_titular.Controls.Add(this.cb_clientes);
            this.group_titular.Enabled = false;
            this.group_titular.Location = new System.Drawing.Point(8, 98);
            this.group_titular.Size = new System.Drawing.Size(460, 52);
            this.group_titular.GroupTitle = "DADOS DO TITULAR";
            this.group_titular.BackgroundColor = System.Drawing.Color.White;
            this.group_titular.BackgroundGradientColor = System.Drawing.Color.White;
            this.group_titular.BackgroundGradientMode = Meus_Controles.GroupBoxCustom.GroupBoxGradientMode.None;
            this.group_titular.BorderColor = System.Drawing.Color.SteelBlue;
            this.group_titular.BorderThickness = 1F;
            this.group_titular.PaintGroupBox = false;
            this.group_titular.RoundCorners = 5;
            this.group_titular.Name = "group_titular";
            // 
            // lblCnpj
            // 
            this.lblCnpj.AutoSize = true;
            this.lblCnpj.Location = new System.Drawing.Point(6, 22);
            this.lblCnpj.Text = "CNPJ/CPF";
            this.lblCnpj.Name = "lblCnpj";
            // 
            // txtCnpjCpf
            // 
            this.txtCnpjCpf.Location = new System.Drawing.Point(62, 18);
            this.txtCnpjCpf.Size = new System.Drawing.Size(120, 20);
            this.txtCnpjCpf.Name = "txtCnpjCpf";
            this.txtCnpjCpf.Validating += new System.ComponentModel.CancelEventHandler(this.txtCnpjCpf_Validating);
            // 
            // lblDescricao
            // 
            this.lblDescricao.AutoSize = true;
            this.lblDescricao.Location = new System.Drawing.Point(190, 22);
            this.lblDescricao.Text = "Nome";
            this.lblDescricao.Name = "lblDescricao";
            // 
            // cb_clientes
            // 
            this.cb_clientes.Location = new System.Drawing.Point(226, 18);
            this.cb_clientes.Size = new System.Drawing.Size(226, 21);
            this.cb_clientes.Name = "cb_clientes";
            // 
            // btnPesquisa
            // 
            this.btnPesquisa.Location = new System.Drawing.Point(8, 156);
            this.btnPesquisa.Size = new System.Drawing.Size(100, 28);
            this.btnPesquisa.Text = "Pesquisar";
            this.btnPesquisa.Name = "btnPesquisa";
            this.btnPesquisa.Click += new System.EventHandler(this.btnPesquisa_Click);
            // 
            // btn_filtros
            // 
            this.btn_filtros.Location = new System.Drawing.Point(112, 156);
            this.btn_filtros.Size = new System.Drawing.Size(90, 28);
            this.btn_filtros.Text = "Filtros";
            this.btn_filtros.Name = "btn_filtros";
            this.btn_filtros.Click += new System.EventHandler(this.btn_filtros_Click);
            // 
            // btn_ordem
            // 
            this.btn_ordem.Location = new System.Drawing.Point(206, 156);
            this.btn_ordem.Size = new System.Drawing.Size(90, 28);
            this.btn_ordem.Text = "Ordem";
            this.btn_ordem.Name = "btn_ordem";
            this.btn_ordem.Click += new System.EventHandler(this.btn_ordem_Click);
            // 
            // btn_baixar
            // 
            this.btn_baixar.Location = new System.Drawing.Point(300, 156);
            this.btn_baixar.Size = new System.Drawing.Size(100, 28);
            this.btn_baixar.Text = "Baixar";
            this.btn_baixar.Name = "btn_baixar";
            this.btn_baixar.Click += new System.EventHandler(this.btn_para_caixa_Click);
            // 
            // btn_config
            // 
            this.btn_config.Visible = false;
            this.btn_config.Location = new System.Drawing.Point(404, 156);
            this.btn_config.Size = new System.Drawing.Size(28, 28);
            this.btn_config.Name = "btn_config";
            // 
            // botaoGrad21
            // 
            this.botaoGrad21.Visible = false;
            this.botaoGrad21.Location = new System.Drawing.Point(436, 156);
            this.botaoGrad21.Size = new System.Drawing.Size(28, 28);
            this.botaoGrad21.Name = "botaoGrad21";
            // 
            // pic_info
            // 
            this.pic_info.Location = new System.Drawing.Point(404, 158);
            this.pic_info.Size = new System.Drawing.Size(24, 24);
            this.pic_info.Name = "pic_info";
            // 
            // ck_selecionar_todos
            // 
            this.ck_selecionar_todos.AutoSize = true;
            this.ck_selecionar_todos.Location = new System.Drawing.Point(440, 162);
            this.ck_selecionar_todos.Text = "Selecionar todos";
            this.ck_selecionar_todos.Name = "ck_selecionar_todos";
            this.ck_selecionar_todos.Click += new System.EventHandler(this.ck_selecionar_todos_Click);
            // 
            // label17
            // 
            this.label17.AutoSize = true;
            this.label17.Location = new System.Drawing.Point(480, 104);
            this.label17.Text = "Titular na grade";
            this.label17.Name = "label17";
            // 
            // cb_titulares
            // 
            this.cb_titulares.Location = new System.Drawing.Point(480, 122);
            this.cb_titulares.Size = new System.Drawing.Size(250, 21);
            this.cb_titulares.Name = "cb_titulares";
            // 
            // lbl_encontrados
            // 
            this.lbl_encontrados.AutoSize = true;
            this.lbl_encontrados.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold);
            this.lbl_encontrados.Location = new System.Drawing.Point(580, 162);
            this.lbl_encontrados.Text = "0 títulos";
            this.lbl_encontrados.Name = "lbl_encontrados";
            // 
            // lbl_filtro
            // 
            this.lbl_filtro.AutoSize = true;
            this.lbl_filtro.Location = new System.Drawing.Point(8, 188);
            this.lbl_filtro.Text = "";
            this.lbl_filtro.Name = "lbl_filtro";
            // 
            // group_filtros
            // 
            this.group_filtros.Controls.Add(this.lbl_fecha_filtros);
            this.group_filtros.Controls.Add(this.rb_sem_filtro);
            this.group_filtros.Controls.Add(this.pic_sem_filtros);
            this.group_filtros.Controls.Add(this.rb_valor);
            this.group_filtros.Controls.Add(this.txt_valor);
            this.group_filtros.Controls.Add(this.label5);
            this.group_filtros.Controls.Add(this.rb_cheque);
            this.group_filtros.Controls.Add(this.txt_cheque);
            this.group_filtros.Controls.Add(this.label6);
            this.group_filtros.Controls.Add(this.rb_nota);
            this.group_filtros.Controls.Add(this.txt_nota);
            this.group_filtros.Controls.Add(this.label7);
            this.group_filtros.Controls.Add(this.rb_pedido);
            this.group_filtros.Controls.Add(this.txt_pedido);
            this.group_filtros.Controls.Add(this.label8);
            this.group_filtros.Controls.Add(this.rb_complemento);
            this.group_filtros.Controls.Add(this.txt_complemento);
            this.group_filtros.Controls.Add(this.label11);
            this.group_filtros.Controls.Add(this.rbNumeroTitulo);
            this.group_filtros.Controls.Add(this.txtNumeroTitulo);
            this.group_filtros.Controls.Add(this.label22);
            this.group_filtros.Controls.Add(this.label12);
            this.group_filtros.Visible = false;
            this.group_filtros.Location = new System.Drawing.Point(112, 186);
            this.group_filtros.Size = new System.Drawing.Size(420, 200);
            this.group_filtros.GroupTitle = "FILTROS";
            this.group_filtros.BackgroundColor = System.Drawing.Color.White;
            this.group_filtros.BackgroundGradientColor = System.Drawing.Color.White;
            this.group_filtros.BackgroundGradientMode = Meus_Controles.GroupBoxCustom.GroupBoxGradientMode.None;
            this.group_filtros.BorderColor = System.Drawing.Color.SteelBlue;
            this.group_filtros.BorderThickness = 1F;
            this.group_filtros.PaintGroupBox = false;
            this.group_filtros.RoundCorners = 5;
            this.group_filtros.Name = "group_filtros";
            // 
            // lbl_fecha_filtros
            // 
            this.lbl_fecha_filtros.AutoSize = true;
            this.lbl_fecha_filtros.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold);
            this.lbl_fecha_filtros.Location = new System.Drawing.Point(400, 4);
            this.lbl_fecha_filtros.Text = "X";
            this.lbl_fecha_filtros.Name = "lbl_fecha_filtros";
            this.lbl_fecha_filtros.Click += new System.EventHandler(this.lbl_fecha_filtros_Click);
            // 
            // rb_sem_filtro
            // 
            this.rb_sem_filtro.AutoSize = true;
            this.rb_sem_filtro.Checked = true;
            this.rb_sem_filtro.Location = new System.Drawing.Point(10, 20);
            this.rb_sem_filtro.Text = "Sem filtro";
            this.rb_sem_filtro.Name = "rb_sem_filtro";
            this.rb_sem_filtro.Enter += new System.EventHandler(this.rb_sem_filtro_Enter);
            this.rb_sem_filtro.Leave += new System.EventHandler(this.rb_sem_filtro_Leave);
            this.rb_sem_filtro.CheckedChanged += new System.EventHandler(this.rb_filtro_CheckedChanged);
            // 
            // pic_sem_filtros
            // 
            this.pic_sem_filtros.Visible = false;
            this.pic_sem_filtros.Tag = "sem_filtro";
            this.pic_sem_filtros.Cursor = System.Windows.Forms.Cursors.Hand;
            this.pic_sem_filtros.Location = new System.Drawing.Point(120, 20);
            this.pic_sem_filtros.Size = new System.Drawing.Size(20, 20);
            this.pic_sem_filtros.Name = "pic_sem_filtros";
            this.pic_sem_filtros.Click += new System.EventHandler(this.pic_help_Click);
            // 
            // rb_valor
            // 
            this.rb_valor.AutoSize = true;
            this.rb_valor.Location = new System.Drawing.Point(10, 46);
            this.rb_valor.Text = "Valor";
            this.rb_valor.Name = "rb_valor";
            this.rb_valor.CheckedChanged += new System.EventHandler(this.rb_filtro_CheckedChanged);
            // 
            // txt_valor
            // 
            this.txt_valor.Enabled = false;
            this.txt_valor.Location = new System.Drawing.Point(130, 44);
            this.txt_valor.Size = new System.Drawing.Size(150, 20);
            this.txt_valor.Name = "txt_valor";
            // 
            // label5
            // 
            this.label5.AutoSize = true;
            this.label5.Location = new System.Drawing.Point(290, 47);
            this.label5.Text = "saldo do título";
            this.label5.Name = "label5";
            // 
            // rb_cheque
            // 
            this.rb_cheque.AutoSize = true;
            this.rb_cheque.Location = new System.Drawing.Point(10, 70);
            this.rb_cheque.Text = "Cheque";
            this.rb_cheque.Name = "rb_cheque";
            this.rb_cheque.CheckedChanged += new System.EventHandler(this.rb_filtro_CheckedChanged);
            // 
            // txt_cheque
            // 
            this.txt_cheque.Enabled = false;
            this.txt_cheque.Location = new System.Drawing.Point(130, 68);
            this.txt_cheque.Size = new System.Drawing.Size(150, 20);
            this.txt_cheque.Name = "txt_cheque";
            // 
            // label6
            // 
            this.label6.AutoSize = true;
            this.label6.Location = new System.Drawing.Point(290, 71);
            this.label6.Text = "número do cheque";
            this.label6.Name = "label6";
            // 
            // rb_nota
            // 
            this.rb_nota.AutoSize = true;
            this.rb_nota.Location = new System.Drawing.Point(10, 94);
            this.rb_nota.Text = "Nota";
            this.rb_nota.Name = "rb_nota";
            this.rb_nota.CheckedChanged += new System.EventHandler(this.rb_filtro_CheckedChanged);
            // 
            // txt_nota
            // 
            this.txt_nota.Enabled = false;
            this.txt_nota.Location = new System.Drawing.Point(130, 92);
            this.txt_nota.Size = new System.Drawing.Size(150, 20);
            this.txt_nota.Name = "txt_nota";
            // 
            // label7
            // 
            this.label7.AutoSize = true;
            this.label7.Location = new System.Drawing.Point(290, 95);
            this.label7.Text = "número da nota";
            this.label7.Name = "label7";
            // 
            // rb_pedido
            // 
            this.rb_pedido.AutoSize = true;
            this.rb_pedido.Location = new System.Drawing.Point(10, 118);
            this.rb_pedido.Text = "Pedido";
            this.rb_pedido.Name = "rb_pedido";
            this.rb_pedido.CheckedChanged += new System.EventHandler(this.rb_filtro_CheckedChanged);
            // 
            // txt_pedido
            // 
            this.txt_pedido.Enabled = false;
            this.txt_pedido.Location = new System.Drawing.Point(130, 116);
            this.txt_pedido.Size = new System.Drawing.Size(150, 20);
            this.txt_pedido.Name = "txt_pedido";
            // 
            // label8
            // 
            this.label8.AutoSize = true;
            this.label8.Location = new System.Drawing.Point(290, 119);
            this.label8.Text = "número do pedido";
            this.label8.Name = "label8";
            // 
            // rb_complemento
            // 
            this.rb_complemento.AutoSize = true;
            this.rb_complemento.Location = new System.Drawing.Point(10, 142);
            this.rb_complemento.Text = "Complemento";
            this.rb_complemento.Name = "rb_complemento";
            this.rb_complemento.CheckedChanged += new System.EventHandler(this.rb_filtro_CheckedChanged);
            // 
            // txt_complemento
            // 
            this.txt_complemento.Enabled = false;
            this.txt_complemento.Location = new System.Drawing.Point(130, 140);
            this.txt_complemento.Size = new System.Drawing.Size(150, 20);
            this.txt_complemento.Name = "txt_complemento";
            // 
            // label11
            // 
            this.label11.AutoSize = true;
            this.label11.Location = new System.Drawing.Point(290, 143);
            this.label11.Text = "parte do texto";
            this.label11.Name = "label11";
            // 
            // rbNumeroTitulo
            // 
            this.rbNumeroTitulo.AutoSize = true;
            this.rbNumeroTitulo.Location = new System.Drawing.Point(10, 166);
            this.rbNumeroTitulo.Text = "Nº do título";
            this.rbNumeroTitulo.Name = "rbNumeroTitulo";
            this.rbNumeroTitulo.CheckedChanged += new System.EventHandler(this.rb_filtro_CheckedChanged);
            // 
            // txtNumeroTitulo
            // 
            this.txtNumeroTitulo.Enabled = false;
            this.txtNumeroTitulo.Location = new System.Drawing.Point(130, 164);
            this.txtNumeroTitulo.Size = new System.Drawing.Size(150, 20);
            this.txtNumeroTitulo.Name = "txtNumeroTitulo";
            // 
            // label22
            // 
            this.label22.AutoSize = true;
            this.label22.Location = new System.Drawing.Point(290, 167);
            this.label22.Text = "número do título";
            this.label22.Name = "label22";
            // 
            // label12
            // 
            this.label12.AutoSize = true;
            this.label12.Location = new System.Drawing.Point(150, 22);
            this.label12.Text = "Os filtros valem para qualquer período";
            this.label12.Name = "label12";
            // 
            // panel_ordem
            // 
            this.panel_ordem.Controls.Add(this.lbl_fecha_ordem);
            this.panel_ordem.Controls.Add(this.label20);
            this.panel_ordem.Controls.Add(this.cb_ordem);
            this.panel_ordem.Controls.Add(this.label19);
            this.panel_ordem.Controls.Add(this.cb_tipo_ordem);
            this.panel_ordem.Controls.Add(this.pictureBox1);
            this.panel_ordem.Controls.Add(this.btnFiltrar);
            this.panel_ordem.Visible = false;
            this.panel_ordem.Location = new System.Drawing.Point(206, 186);
            this.panel_ordem.Size = new System.Drawing.Size(300, 100);
            this.panel_ordem.Name = "panel_ordem";
            // 
            // lbl_fecha_ordem
            // 
            this.lbl_fecha_ordem.AutoSize = true;
            this.lbl_fecha_ordem.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold);
            this.lbl_fecha_ordem.Location = new System.Drawing.Point(282, 4);
            this.lbl_fecha_ordem.Text = "X";
            this.lbl_fecha_ordem.Name = "lbl_fecha_ordem";
            this.lbl_fecha_ordem.Click += new System.EventHandler(this.lbl_fecha_ordem_Click);
            // 
            // label20
            // 
            this.label20.AutoSize = true;
            this.label20.Location = new System.Drawing.Point(8, 14);
            this.label20.Text = "Ordenar por";
            this.label20.Name = "label20";
            // 
            // cb_ordem
            // 
            this.cb_ordem.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cb_ordem.Location = new System.Drawing.Point(90, 10);
            this.cb_ordem.Size = new System.Drawing.Size(150, 21);
            this.cb_ordem.Name = "cb_ordem";
            // 
            // label19
            // 
            this.label19.AutoSize = true;
            this.label19.Location = new System.Drawing.Point(8, 42);
            this.label19.Text = "Ordem";
            this.label19.Name = "label19";
            // 
            // cb_tipo_ordem
            // 
            this.cb_tipo_ordem.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cb_tipo_ordem.Location = new System.Drawing.Point(90, 38);
            this.cb_tipo_ordem.Size = new System.Drawing.Size(150, 21);
            this.cb_tipo_ordem.Name = "cb_tipo_ordem";
            // 
            // pictureBox1
            // 
            this.pictureBox1.Location = new System.Drawing.Point(250, 38);
            this.pictureBox1.Size = new System.Drawing.Size(20, 20);
            this.pictureBox1.Name = "pictureBox1";
            // 
            // btnFiltrar
            // 
            this.btnFiltrar.Location = new System.Drawing.Point(90, 66);
            this.btnFiltrar.Size = new System.Drawing.Size(100, 26);
            this.btnFiltrar.Text = "Ordenar";
            this.btnFiltrar.Name = "btnFiltrar";
            this.btnFiltrar.Click += new System.EventHandler(this.btnFiltrar_Click);
            // 
            // panel1
            // 
            this.panel1.Controls.Add(this.label14);
            this.panel1.Controls.Add(this.lbl_count_selecionados);
            this.panel1.Controls.Add(this.label15);
            this.panel1.Controls.Add(this.lblTotSel);
            this.panel1.Controls.Add(this.label13);
            this.panel1.Controls.Add(this.lbl_editado);
            this.panel1.Controls.Add(this.label16);
            this.panel1.Controls.Add(this.lblTotal);
            this.panel1.Controls.Add(this.painel_com_bordas1);
            this.panel1.Controls.Add(this.painel_com_bordas2);
            this.panel1.Dock = System.Windows.Forms.DockStyle.Bottom;
            this.panel1.Size = new System.Drawing.Size(1000, 34);
            this.panel1.Name = "panel1";
            // 
            // label14
            // 
            this.label14.AutoSize = true;
            this.label14.Location = new System.Drawing.Point(8, 10);
            this.label14.Text = "Selecionados:";
            this.label14.Name = "label14";
            // 
            // lbl_count_selecionados
            // 
            this.lbl_count_selecionados.AutoSize = true;
            this.lbl_count_selecionados.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold);
            this.lbl_count_selecionados.Location = new System.Drawing.Point(90, 10);
            this.lbl_count_selecionados.Text = "0";
            this.lbl_count_selecionados.Name = "lbl_count_selecionados";
            // 
            // label15
            // 
            this.label15.AutoSize = true;
            this.label15.Location = new System.Drawing.Point(120, 10);
            this.label15.Text = "Total selecionado:";
            this.label15.Name = "label15";
            // 
            // lblTotSel
            // 
            this.lblTotSel.AutoSize = true;
            this.lblTotSel.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold);
            this.lblTotSel.Location = new System.Drawing.Point(225, 10);
            this.lblTotSel.Text = "0,00";
            this.lblTotSel.Name = "lblTotSel";
            // 
            // label13
            // 
            this.label13.AutoSize = true;
            this.label13.Location = new System.Drawing.Point(310, 10);
            this.label13.Text = "Total editado:";
            this.label13.Name = "label13";
            // 
            // lbl_editado
            // 
            this.lbl_editado.AutoSize = true;
            this.lbl_editado.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold);
            this.lbl_editado.Location = new System.Drawing.Point(395, 10);
            this.lbl_editado.Text = "0,00";
            this.lbl_editado.Name = "lbl_editado";
            // 
            // label16
            // 
            this.label16.AutoSize = true;
            this.label16.Location = new System.Drawing.Point(480, 10);
            this.label16.Text = "Saldo total:";
            this.label16.Name = "label16";
            // 
            // lblTotal
            // 
            this.lblTotal.AutoSize = true;
            this.lblTotal.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold);
            this.lblTotal.Location = new System.Drawing.Point(550, 10);
            this.lblTotal.Text = "0,00";
            this.lblTotal.Name = "lblTotal";
            // 
            // painel_com_bordas1
            // 
            this.painel_com_bordas1.Controls.Add(this.pictureBox2);
            this.painel_com_bordas1.Controls.Add(this.label21);
            this.painel_com_bordas1.Location = new System.Drawing.Point(630, 4);
            this.painel_com_bordas1.Size = new System.Drawing.Size(150, 26);
            this.painel_com_bordas1.Name = "painel_com_bordas1";
            // 
            // pictureBox2
            // 
            this.pictureBox2.Location = new System.Drawing.Point(4, 5);
            this.pictureBox2.Size = new System.Drawing.Size(16, 16);
            this.pictureBox2.Name = "pictureBox2";
            // 
            // label21
            // 
            this.label21.AutoSize = true;
            this.label21.Location = new System.Drawing.Point(24, 6);
            this.label21.Text = "Marque a coluna Bx";
            this.label21.Name = "label21";
            // 
            // painel_com_bordas2
            // 
            this.painel_com_bordas2.Controls.Add(this.pictureBox3);
            this.painel_com_bordas2.Controls.Add(this.label18);
            this.painel_com_bordas2.Location = new System.Drawing.Point(785, 4);
            this.painel_com_bordas2.Size = new System.Drawing.Size(150, 26);
            this.painel_com_bordas2.Name = "painel_com_bordas2";
            // 
            // pictureBox3
            // 
            this.pictureBox3.Location = new System.Drawing.Point(4, 5);
            this.pictureBox3.Size = new System.Drawing.Size(16, 16);
            this.pictureBox3.Name = "pictureBox3";
            // 
            // label18
            // 
            this.label18.AutoSize = true;
            this.label18.Location = new System.Drawing.Point(24, 6);
            this.label18.Text = "e clique em Baixar";
            this.label18.Name = "label18";
            // 
            // panel_vencidos
            // 
            this.panel_vencidos.Controls.Add(this.groupBoxCustom4);
            this.panel_vencidos.Controls.Add(this.label1);
            this.panel_vencidos.Controls.Add(this.grid_tipo_pagto);
            this.panel_vencidos.Visible = false;
            this.panel_vencidos.Location = new System.Drawing.Point(760, 128);
            this.panel_vencidos.Size = new System.Drawing.Size(240, 200);
            this.panel_vencidos.Name = "panel_vencidos";
            // 
            // groupBoxCustom4
            // 
            this.groupBoxCustom4.Controls.Add(this.label2);
            this.groupBoxCustom4.Controls.Add(this.lbl_receber);
            this.groupBoxCustom4.Controls.Add(this.label3);
            this.groupBoxCustom4.Controls.Add(this.lbl_pagar);
            this.groupBoxCustom4.Controls.Add(this.label4);
            this.groupBoxCustom4.Controls.Add(this.lbl_vencidos);
            this.groupBoxCustom4.Controls.Add(this.lbl_titulos_vencidos);
            this.groupBoxCustom4.Location = new System.Drawing.Point(0, 0);
            this.groupBoxCustom4.Size = new System.Drawing.Size(240, 70);
            this.groupBoxCustom4.GroupTitle = "VENCIDOS";
            this.groupBoxCustom4.BackgroundColor = System.Drawing.Color.White;
            this.groupBoxCustom4.BackgroundGradientColor = System.Drawing.Color.White;
            this.groupBoxCustom4.BackgroundGradientMode = Meus_Controles.GroupBoxCustom.GroupBoxGradientMode.None;
            this.groupBoxCustom4.BorderColor = System.Drawing.Color.SteelBlue;
            this.groupBoxCustom4.BorderThickness = 1F;
            this.groupBoxCustom4.PaintGroupBox = false;
            this.groupBoxCustom4.RoundCorners = 5;
            this.groupBoxCustom4.Name = "groupBoxCustom4";
            // 
            // label2
            // 
            this.label2.AutoSize = true;
            this.label2.Location = new System.Drawing.Point(6, 20);
            this.label2.Text = "A receber";
            this.label2.Name = "label2";
            // 
            // lbl_receber
            // 
            this.lbl_receber.AutoSize = true;
            this.lbl_receber.Location = new System.Drawing.Point(80, 20);
            this.lbl_receber.Text = "0";
            this.lbl_receber.Name = "lbl_receber";
            // 
            // label3
            // 
            this.label3.AutoSize = true;
            this.label3.Location = new System.Drawing.Point(6, 44);
            this.label3.Text = "A pagar";
            this.label3.Name = "label3";
            // 
            // lbl_pagar
            // 
            this.lbl_pagar.AutoSize = true;
            this.lbl_pagar.Location = new System.Drawing.Point(80, 44);
            this.lbl_pagar.Text = "0";
            this.lbl_pagar.Name = "lbl_pagar";
            // 
            // label4
            // 
            this.label4.AutoSize = true;
            this.label4.Location = new System.Drawing.Point(130, 20);
            this.label4.Text = "Títulos";
            this.label4.Name = "label4";
            // 
            // lbl_vencidos
            // 
            this.lbl_vencidos.AutoSize = true;
            this.lbl_vencidos.Location = new System.Drawing.Point(130, 44);
            this.lbl_vencidos.Text = "";
            this.lbl_vencidos.Name = "lbl_vencidos";
            // 
            // lbl_titulos_vencidos
            // 
            this.lbl_titulos_vencidos.AutoSize = true;
            this.lbl_titulos_vencidos.Location = new System.Drawing.Point(180, 44);
            this.lbl_titulos_vencidos.Text = "";
            this.lbl_titulos_vencidos.Name = "lbl_titulos_vencidos";
            // 
            // label1
            // 
            this.label1.AutoSize = true;
            this.label1.Location = new System.Drawing.Point(0, 76);
            this.label1.Text = "Formas de pagamento";
            this.label1.Name = "label1";
            // 
            // grid_tipo_pagto
            // 
            this.grid_tipo_pagto.Location = new System.Drawing.Point(0, 94);
            this.grid_tipo_pagto.Size = new System.Drawing.Size(240, 106);
            this.grid_tipo_pagto.Name = "grid_tipo_pagto";
            // 
            // grid_titulos
            // 
            this.grid_titulos.Location = new System.Drawing.Point(8, 206);
            this.grid_titulos.Size = new System.Drawing.Size(944, 350);
            this.grid_titulos.Name = "grid_titulos";
            // 
            // grid_titulos
            // 
            this.grid_titulos.AllowUserToAddRows = false;
            this.grid_titulos.AllowUserToDeleteRows = false;
            this.grid_titulos.AutoGenerateColumns = false;
            this.grid_titulos.AlternateRowColor = System.Drawing.Color.AliceBlue;
            this.grid_titulos.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom)
            | System.Windows.Forms.AnchorStyles.Left)
            | System.Windows.Forms.AnchorStyles.Right)));
            this.grid_titulos.Columns.AddRange(new System.Windows.Forms.DataGridViewColumn[] {
            this.selecionado,
            this.titulo,
            this.titular,
            this.cnpj_cpf,
            this.emissao,
            this.vencimento,
            this.valor,
            this.juros,
            this.Desconto,
            this.valor_multa,
            this.total,
            this.editar,
            this.editado,
            this.tipo,
            this.cheque,
            this.p_cheque,
            this.pedido,
            this.nota,
            this.numero,
            this.complemento});
            this.grid_titulos.DataSource = this.titulos_gridBindingSource;
            this.grid_titulos.RowHeadersWidth = 25;
            this.grid_titulos.CellValueChanged += new System.Windows.Forms.DataGridViewCellEventHandler(this.grid_titulos_CellValueChanged);
            this.grid_titulos.CurrentCellDirtyStateChanged += new System.EventHandler(this.grid_titulos_CurrentCellDirtyStateChanged);
            this.grid_titulos.CellFormatting += new System.Windows.Forms.DataGridViewCellFormattingEventHandler(this.grid_titulos_CellFormatting);
            this.grid_tipo_pagto.AllowUserToAddRows = false;
            this.grid_tipo_pagto.AutoGenerateColumns = false;
            this.grid_tipo_pagto.Columns.AddRange(new System.Windows.Forms.DataGridViewColumn[] {
            this.descricao,
            this.st,
            this.item});
            this.grid_tipo_pagto.DataSource = this.tipo_pagtoBindingSource;
            this.grid_tipo_pagto.ReadOnly = true;
            // 
            // selecionado
            // 
            this.selecionado.DataPropertyName = "opcao";
            this.selecionado.HeaderText = "Bx";
            this.selecionado.Name = "selecionado";
            this.selecionado.Width = 30;
            // 
            // titulo
            // 
            this.titulo.DataPropertyName = "titulo";
            this.titulo.HeaderText = "Título";
            this.titulo.Name = "titulo";
            this.titulo.ReadOnly = true;
            this.titulo.Width = 60;
            // 
            // titular
            // 
            this.titular.DataPropertyName = "titular";
            this.titular.HeaderText = "Titular";
            this.titular.Name = "titular";
            this.titular.ReadOnly = true;
            this.titular.Width = 170;
            // 
            // cnpj_cpf
            // 
            this.cnpj_cpf.DataPropertyName = "cnpj_cpf";
            this.cnpj_cpf.HeaderText = "CNPJ/CPF";
            this.cnpj_cpf.Name = "cnpj_cpf";
            this.cnpj_cpf.ReadOnly = true;
            this.cnpj_cpf.Width = 110;
            // 
            // emissao
            // 
            this.emissao.DataPropertyName = "emissao";
            this.emissao.DefaultCellStyle.Format = "d";
            this.emissao.HeaderText = "Emissão";
            this.emissao.Name = "emissao";
            this.emissao.ReadOnly = true;
            this.emissao.Width = 75;
            // 
            // vencimento
            // 
            this.vencimento.DataPropertyName = "vencimento";
            this.vencimento.DefaultCellStyle.Format = "d";
            this.vencimento.HeaderText = "Vencimento";
            this.vencimento.Name = "vencimento";
            this.vencimento.ReadOnly = true;
            this.vencimento.Width = 75;
            // 
            // valor
            // 
            this.valor.DataPropertyName = "saldo";
            this.valor.DefaultCellStyle.Format = "n2";
            this.valor.HeaderText = "Saldo";
            this.valor.Name = "valor";
            this.valor.ReadOnly = true;
            this.valor.Width = 80;
            // 
            // juros
            // 
            this.juros.DataPropertyName = "juros";
            this.juros.DefaultCellStyle.Format = "n2";
            this.juros.HeaderText = "Juros";
            this.juros.Name = "juros";
            this.juros.ReadOnly = true;
            this.juros.Width = 60;
            // 
            // Desconto
            // 
            this.Desconto.DataPropertyName = "desconto";
            this.Desconto.DefaultCellStyle.Format = "n2";
            this.Desconto.HeaderText = "Desconto";
            this.Desconto.Name = "Desconto";
            this.Desconto.ReadOnly = true;
            this.Desconto.Width = 60;
            // 
            // valor_multa
            // 
            this.valor_multa.DataPropertyName = "valor_multa";
            this.valor_multa.DefaultCellStyle.Format = "n2";
            this.valor_multa.HeaderText = "Multa";
            this.valor_multa.Name = "valor_multa";
            this.valor_multa.ReadOnly = true;
            this.valor_multa.Width = 60;
            // 
            // total
            // 
            this.total.DataPropertyName = "total";
            this.total.DefaultCellStyle.Format = "n2";
            this.total.HeaderText = "Total";
            this.total.Name = "total";
            this.total.ReadOnly = true;
            this.total.Width = 80;
            // 
            // editar
            // 
            this.editar.HeaderText = "";
            this.editar.Name = "editar";
            this.editar.ReadOnly = true;
            this.editar.Width = 24;
            // 
            // editado
            // 
            this.editado.DataPropertyName = "editado";
            this.editado.HeaderText = "Editado";
            this.editado.Name = "editado";
            this.editado.ReadOnly = true;
            this.editado.Width = 50;
            // 
            // tipo
            // 
            this.tipo.DataPropertyName = "tipo";
            this.tipo.HeaderText = "Tipo";
            this.tipo.Name = "tipo";
            this.tipo.ReadOnly = true;
            this.tipo.Width = 100;
            // 
            // cheque
            // 
            this.cheque.DataPropertyName = "cheque";
            this.cheque.HeaderText = "Cheque";
            this.cheque.Name = "cheque";
            this.cheque.ReadOnly = true;
            this.cheque.Width = 60;
            // 
            // p_cheque
            // 
            this.p_cheque.DataPropertyName = "p_cheque";
            this.p_cheque.HeaderText = "Pré";
            this.p_cheque.Name = "p_cheque";
            this.p_cheque.ReadOnly = true;
            this.p_cheque.Width = 30;
            // 
            // pedido
            // 
            this.pedido.DataPropertyName = "pedido";
            this.pedido.HeaderText = "Pedido";
            this.pedido.Name = "pedido";
            this.pedido.ReadOnly = true;
            this.pedido.Width = 60;
            // 
            // nota
            // 
            this.nota.DataPropertyName = "nota";
            this.nota.HeaderText = "Nota";
            this.nota.Name = "nota";
            this.nota.ReadOnly = true;
            this.nota.Width = 60;
            // 
            // numero
            // 
            this.numero.DataPropertyName = "numero";
            this.numero.HeaderText = "Lançamento";
            this.numero.Name = "numero";
            this.numero.ReadOnly = true;
            this.numero.Width = 70;
            // 
            // complemento
            // 
            this.complemento.DataPropertyName = "complemento";
            this.complemento.HeaderText = "Complemento";
            this.complemento.Name = "complemento";
            this.complemento.ReadOnly = true;
            this.complemento.Width = 200;
            // 
            // descricao
            // 
            this.descricao.DataPropertyName = "descricao";
            this.descricao.HeaderText = "Forma";
            this.descricao.Name = "descricao";
            this.descricao.ReadOnly = true;
            this.descricao.Width = 150;
            // 
            // st
            // 
            this.st.DataPropertyName = "opcao";
            this.st.HeaderText = "Aceita";
            this.st.Name = "st";
            this.st.ReadOnly = true;
            this.st.Width = 40;
            // 
            // item
            // 
            this.item.DataPropertyName = "item";
            this.item.HeaderText = "Item";
            this.item.Name = "item";
            this.item.ReadOnly = true;
            this.item.Width = 40;
            // 
            // ds
            // 
            this.ds.DataSetName = "ds";
            this.ds.Tables.AddRange(new System.Data.DataTable[] {
            this.dtEmpresaSenhas,
            this.dtOperadora,
            this.dtContaContabilJuros,
            this.dtContaContabilDesconto,
            this.dtContaContabilDescontoOperadora});
            this.dataColumn1.ColumnName = "record_id";
            this.dataColumn1.DataType = typeof(int);
            this.dataColumn2.ColumnName = "empresa_id";
            this.dataColumn2.DataType = typeof(int);
            this.dataColumn3.ColumnName = "usuario";
            this.dataColumn3.DataType = typeof(string);
            this.dataColumn4.ColumnName = "senha";
            this.dataColumn4.DataType = typeof(string);
            this.dataColumn5.ColumnName = "tipo_usuario";
            this.dataColumn5.DataType = typeof(int);
            this.dataColumn6.ColumnName = "dados_adicionais";
            this.dataColumn6.DataType = typeof(string);
            this.dataColumn7.ColumnName = "descricao";
            this.dataColumn7.DataType = typeof(string);
            this.dataColumn8.ColumnName = "cgc_cic";
            this.dataColumn8.DataType = typeof(string);
            this.dataColumn9.ColumnName = "nome";
            this.dataColumn9.DataType = typeof(string);
            this.dataColumn10.ColumnName = "percentual_debito";
            this.dataColumn10.DataType = typeof(string);
            this.dataColumn11.ColumnName = "percentual_credito";
            this.dataColumn11.DataType = typeof(string);
            this.dataColumn12.ColumnName = "percentual_credito_avista";
            this.dataColumn12.DataType = typeof(string);
            this.dataColumn13.ColumnName = "auxiliar";
            this.dataColumn13.DataType = typeof(int);
            this.dataColumn14.ColumnName = "descricao";
            this.dataColumn14.DataType = typeof(string);
            this.dataColumn15.ColumnName = "situacao";
            this.dataColumn15.DataType = typeof(int);
            this.dtEmpresaSenhas.Columns.AddRange(new System.Data.DataColumn[] {
            this.dataColumn1,
            this.dataColumn2,
            this.dataColumn3,
            this.dataColumn4,
            this.dataColumn5,
            this.dataColumn6,
            this.dataColumn7});
            this.dtOperadora.Columns.AddRange(new System.Data.DataColumn[] {
            this.dataColumn8,
            this.dataColumn9,
            this.dataColumn10,
            this.dataColumn11,
            this.dataColumn12,
            this.dataColumn13,
            this.dataColumn14,
            this.dataColumn15});
            this.dts1.DataSetName = "dts1";
            this.dts2.DataSetName = "dts2";
            this.dts3.DataSetName = "dts3";
            this.vencidos_receberBindingSource.DataSource = this.dt_vencidos_receber;
            this.vencidos_pagarBindingSource.DataSource = this.dt_vencidos_pagar;
            this.titulos_gridBindingSource.DataSource = this.dt_titulos;
            this.tipo_pagtoBindingSource.DataSource = this.dt_TipoPagto;
            this.cb_clientes.comboBox_help.DataSource = this.cb_clientesBindingSource;
            this.cb_clientes.comboBox_help.DisplayMember = "nome";
            this.cb_clientes.comboBox_help.ValueMember = "record_id";
            this.cb_clientes.comboBox_help.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cb_clientes.pic_help.Tag = "clientes";
            this.cb_ordem.Items.AddRange(new object[] {
            "vencimento",
            "emissao",
            "titular",
            "titulo",
            "saldo"});
            this.cb_tipo_ordem.Items.AddRange(new object[] {
            "Crescente",
            "Decrescente"});
            // 
            // Fi_02_00
            // 
            this.ClientSize = new System.Drawing.Size(960, 600);
            this.Controls.Add(this.groupBoxCustom2);
            this.Controls.Add(this.groupBoxCustom3);
            this.Controls.Add(this.groupBoxCustom1);
            this.Controls.Add(this.group_titular);
            this.Controls.Add(this.btnPesquisa);
            this.Controls.Add(this.btn_filtros);
            this.Controls.Add(this.btn_ordem);
            this.Controls.Add(this.btn_baixar);
            this.Controls.Add(this.btn_config);
            this.Controls.Add(this.botaoGrad21);
            this.Controls.Add(this.pic_info);
            this.Controls.Add(this.ck_selecionar_todos);
            this.Controls.Add(this.label17);
            this.Controls.Add(this.cb_titulares);
            this.Controls.Add(this.lbl_encontrados);
            this.Controls.Add(this.lbl_filtro);
            this.Controls.Add(this.group_filtros);
            this.Controls.Add(this.panel_ordem);
            this.Controls.Add(this.panel1);
            this.Controls.Add(this.panel_vencidos);
            this.Controls.Add(this.grid_titulos);
            this.group_filtros.BringToFront();
            this.panel_ordem.BringToFront();
            this.label_Controles.Text = "BAIXA DE TÍTULOS";
            this.Name = "Fi_02_00";
            this.Text = "Fi_02_00 - Baixa de títulos";
            this.Load += new System.EventHandler(this.Fi_02_00_Load);
            this.groupBoxCustom2.ResumeLayout(false);
            this.groupBoxCustom2.PerformLayout();
            this.groupBoxCustom3.ResumeLayout(false);
            this.groupBoxCustom3.PerformLayout();
            this.panel4.ResumeLayout(false);
            this.panel4.PerformLayout();
            this.panel5.ResumeLayout(false);
            this.panel5.PerformLayout();
            this.groupBoxCustom1.ResumeLayout(false);
            this.groupBoxCustom1.PerformLayout();
            this.group_titular.ResumeLayout(false);
            this.group_titular.PerformLayout();
            this.group_filtros.ResumeLayout(false);
            this.group_filtros.PerformLayout();
            this.panel_ordem.ResumeLayout(false);
            this.panel_ordem.PerformLayout();
            this.panel1.ResumeLayout(false);
            this.panel1.PerformLayout();
            this.painel_com_bordas1.ResumeLayout(false);
            this.painel_com_bordas1.PerformLayout();
            this.painel_com_bordas2.ResumeLayout(false);
            this.painel_com_bordas2.PerformLayout();
            this.panel_vencidos.ResumeLayout(false);
            this.panel_vencidos.PerformLayout();
            this.groupBoxCustom4.ResumeLayout(false);
            this.groupBoxCustom4.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.grid_titulos)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.grid_tipo_pagto)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.titulos_gridBindingSource)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.tipo_pagtoBindingSource)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.cb_clientesBindingSource)).EndInit();
            this.ResumeLayout(false);
            this.PerformLayout();
        }

        #endregion
    }
}
