namespace financeiro
{
    partial class Fi_04_00
    {
        /// <summary>
        /// Variável de designer necessária.
        /// </summary>
        private System.ComponentModel.IContainer components = null;

        /// <summary>
        /// Limpar os recursos que estão sendo usados.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        #region Código gerado pelo Windows Form Designer

        private void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();
            this.panel_tipo = new System.Windows.Forms.Panel();
            this.rb_recebimento = new System.Windows.Forms.RadioButton();
            this.rb_pagamentos = new System.Windows.Forms.RadioButton();
            this.btn_baixas = new Meus_Controles.BotaoGrad2(this.components);
            this.btn_titulos = new Meus_Controles.BotaoGrad2(this.components);
            this.lbl_modo = new System.Windows.Forms.Label();
            this.panel_opcoes = new System.Windows.Forms.Panel();
            this.rb_periodo = new System.Windows.Forms.RadioButton();
            this.rb_titular = new System.Windows.Forms.RadioButton();
            this.rb_filtros = new System.Windows.Forms.RadioButton();
            this.panel_periodo = new System.Windows.Forms.Panel();
            this.rb_data_baixa = new System.Windows.Forms.RadioButton();
            this.rb_data_lanc = new System.Windows.Forms.RadioButton();
            this.rb_data_venc = new System.Windows.Forms.RadioButton();
            this.data1 = new System.Windows.Forms.DateTimePicker();
            this.label_ate = new System.Windows.Forms.Label();
            this.data2 = new System.Windows.Forms.DateTimePicker();
            this.panel_titular = new System.Windows.Forms.Panel();
            this.label_titular = new System.Windows.Forms.Label();
            this.cb_titular = new System.Windows.Forms.ComboBox();
            this.lista_titular = new System.Windows.Forms.ListBox();
            this.panel_filtros = new System.Windows.Forms.Panel();
            this.rbNumeroTitulo = new System.Windows.Forms.RadioButton();
            this.txt_numero_titulo = new Meus_Controles.TextBox_help();
            this.rb_complemento = new System.Windows.Forms.RadioButton();
            this.txt_complemento = new Meus_Controles.TextBox_global();
            this.btn_pesquisar = new Meus_Controles.BotaoGrad2(this.components);
            this.btn_estornar = new Meus_Controles.BotaoGrad2(this.components);
            this.pic_info = new System.Windows.Forms.PictureBox();
            this.ck_selecionar = new System.Windows.Forms.CheckBox();
            this.label_centro_custo = new System.Windows.Forms.Label();
            this.lbl_centro_custo = new System.Windows.Forms.Label();
            this.label_bx_parcial = new System.Windows.Forms.Label();
            this.lbl_bx_parcial = new System.Windows.Forms.Label();
            this.grid_estorno = new Meus_Controles.Grid3();
            this.selecionado = new System.Windows.Forms.DataGridViewCheckBoxColumn();
            this.titulo = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.nome_conta = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.emissao = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.vencimento = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.valor_titulo = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.data_baixa = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.valor_baixado = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.juro_demonstrativo = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.desconto_demonstrativo = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.total = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.forma_pagto = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.conta_baixa = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.conta_paga = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.complemento_titulo = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.toolTip1 = new System.Windows.Forms.ToolTip(this.components);
            this.titulos_BindingSource = new System.Windows.Forms.BindingSource(this.components);
            this.dstitulos = new dataset.dts4();
            this.panel_tipo.SuspendLayout();
            this.panel_opcoes.SuspendLayout();
            this.panel_periodo.SuspendLayout();
            this.panel_titular.SuspendLayout();
            this.panel_filtros.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.pic_info)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.grid_estorno)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.titulos_BindingSource)).BeginInit();
            this.SuspendLayout();
            // 
            // panel_tipo
            // 
            this.panel_tipo.BackColor = System.Drawing.Color.SteelBlue;
            this.panel_tipo.Controls.Add(this.rb_recebimento);
            this.panel_tipo.Controls.Add(this.rb_pagamentos);
            this.panel_tipo.Location = new System.Drawing.Point(12, 48);
            this.panel_tipo.Name = "panel_tipo";
            this.panel_tipo.Size = new System.Drawing.Size(260, 30);
            // 
            // rb_recebimento
            // 
            this.rb_recebimento.AutoSize = true;
            this.rb_recebimento.Checked = true;
            this.rb_recebimento.ForeColor = System.Drawing.Color.Yellow;
            this.rb_recebimento.Location = new System.Drawing.Point(8, 6);
            this.rb_recebimento.Name = "rb_recebimento";
            this.rb_recebimento.TabStop = true;
            this.rb_recebimento.Text = "Recebimentos";
            this.rb_recebimento.CheckedChanged += new System.EventHandler(this.rb_recebimento_CheckedChanged);
            // 
            // rb_pagamentos
            // 
            this.rb_pagamentos.AutoSize = true;
            this.rb_pagamentos.ForeColor = System.Drawing.Color.White;
            this.rb_pagamentos.Location = new System.Drawing.Point(135, 6);
            this.rb_pagamentos.Name = "rb_pagamentos";
            this.rb_pagamentos.Text = "Pagamentos";
            this.rb_pagamentos.CheckedChanged += new System.EventHandler(this.rb_recebimento_CheckedChanged);
            // 
            // btn_baixas
            // 
            this.btn_baixas.Location = new System.Drawing.Point(290, 48);
            this.btn_baixas.Name = "btn_baixas";
            this.btn_baixas.Size = new System.Drawing.Size(110, 30);
            this.btn_baixas.Text = "Baixas";
            this.btn_baixas.Click += new System.EventHandler(this.btn_baixas_Click);
            // 
            // btn_titulos
            // 
            this.btn_titulos.Location = new System.Drawing.Point(406, 48);
            this.btn_titulos.Name = "btn_titulos";
            this.btn_titulos.Size = new System.Drawing.Size(110, 30);
            this.btn_titulos.Text = "Títulos";
            this.btn_titulos.Click += new System.EventHandler(this.btn_titulos_Click_1);
            // 
            // lbl_modo
            // 
            this.lbl_modo.AutoSize = true;
            this.lbl_modo.Font = new System.Drawing.Font("Microsoft Sans Serif", 9.75F, System.Drawing.FontStyle.Bold);
            this.lbl_modo.Location = new System.Drawing.Point(530, 55);
            this.lbl_modo.Name = "lbl_modo";
            this.lbl_modo.Text = "ESTORNO DE BAIXAS";
            // 
            // panel_opcoes
            // 
            this.panel_opcoes.Controls.Add(this.rb_periodo);
            this.panel_opcoes.Controls.Add(this.rb_titular);
            this.panel_opcoes.Controls.Add(this.rb_filtros);
            this.panel_opcoes.Location = new System.Drawing.Point(12, 84);
            this.panel_opcoes.Name = "panel_opcoes";
            this.panel_opcoes.Size = new System.Drawing.Size(110, 90);
            // 
            // rb_periodo
            // 
            this.rb_periodo.AutoSize = true;
            this.rb_periodo.Checked = true;
            this.rb_periodo.Location = new System.Drawing.Point(4, 4);
            this.rb_periodo.Name = "rb_periodo";
            this.rb_periodo.TabStop = true;
            this.rb_periodo.Text = "Período";
            this.rb_periodo.Click += new System.EventHandler(this.rb_periodo_Click);
            // 
            // rb_titular
            // 
            this.rb_titular.AutoSize = true;
            this.rb_titular.Location = new System.Drawing.Point(4, 32);
            this.rb_titular.Name = "rb_titular";
            this.rb_titular.Text = "Titular";
            this.rb_titular.Click += new System.EventHandler(this.rb_periodo_Click);
            // 
            // rb_filtros
            // 
            this.rb_filtros.AutoSize = true;
            this.rb_filtros.Location = new System.Drawing.Point(4, 60);
            this.rb_filtros.Name = "rb_filtros";
            this.rb_filtros.Text = "Filtros";
            this.rb_filtros.Click += new System.EventHandler(this.rb_periodo_Click);
            // 
            // panel_periodo
            // 
            this.panel_periodo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel_periodo.Controls.Add(this.rb_data_baixa);
            this.panel_periodo.Controls.Add(this.rb_data_lanc);
            this.panel_periodo.Controls.Add(this.rb_data_venc);
            this.panel_periodo.Controls.Add(this.data1);
            this.panel_periodo.Controls.Add(this.label_ate);
            this.panel_periodo.Controls.Add(this.data2);
            this.panel_periodo.Location = new System.Drawing.Point(128, 84);
            this.panel_periodo.Name = "panel_periodo";
            this.panel_periodo.Size = new System.Drawing.Size(330, 90);
            // 
            // rb_data_baixa
            // 
            this.rb_data_baixa.AutoSize = true;
            this.rb_data_baixa.Checked = true;
            this.rb_data_baixa.Location = new System.Drawing.Point(6, 6);
            this.rb_data_baixa.Name = "rb_data_baixa";
            this.rb_data_baixa.TabStop = true;
            this.rb_data_baixa.Text = "Data da baixa";
            // 
            // rb_data_lanc
            // 
            this.rb_data_lanc.AutoSize = true;
            this.rb_data_lanc.Location = new System.Drawing.Point(115, 6);
            this.rb_data_lanc.Name = "rb_data_lanc";
            this.rb_data_lanc.Text = "Lançamento";
            // 
            // rb_data_venc
            // 
            this.rb_data_venc.AutoSize = true;
            this.rb_data_venc.Location = new System.Drawing.Point(220, 6);
            this.rb_data_venc.Name = "rb_data_venc";
            this.rb_data_venc.Text = "Vencimento";
            // 
            // data1
            // 
            this.data1.Format = System.Windows.Forms.DateTimePickerFormat.Short;
            this.data1.Location = new System.Drawing.Point(6, 45);
            this.data1.Name = "data1";
            this.data1.Size = new System.Drawing.Size(130, 20);
            // 
            // label_ate
            // 
            this.label_ate.AutoSize = true;
            this.label_ate.Location = new System.Drawing.Point(145, 49);
            this.label_ate.Name = "label_ate";
            this.label_ate.Text = "até";
            // 
            // data2
            // 
            this.data2.Format = System.Windows.Forms.DateTimePickerFormat.Short;
            this.data2.Location = new System.Drawing.Point(180, 45);
            this.data2.Name = "data2";
            this.data2.Size = new System.Drawing.Size(130, 20);
            // 
            // panel_titular
            // 
            this.panel_titular.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel_titular.Controls.Add(this.label_titular);
            this.panel_titular.Controls.Add(this.cb_titular);
            this.panel_titular.Controls.Add(this.lista_titular);
            this.panel_titular.Enabled = false;
            this.panel_titular.Location = new System.Drawing.Point(464, 84);
            this.panel_titular.Name = "panel_titular";
            this.panel_titular.Size = new System.Drawing.Size(280, 90);
            // 
            // label_titular
            // 
            this.label_titular.AutoSize = true;
            this.label_titular.Location = new System.Drawing.Point(4, 6);
            this.label_titular.Name = "label_titular";
            this.label_titular.Text = "Titular";
            // 
            // cb_titular
            // 
            this.cb_titular.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cb_titular.Location = new System.Drawing.Point(50, 3);
            this.cb_titular.Name = "cb_titular";
            this.cb_titular.Size = new System.Drawing.Size(222, 21);
            this.toolTip1.SetToolTip(this.cb_titular, "Escolha um titular para incluí-lo na lista");
            this.cb_titular.SelectionChangeCommitted += new System.EventHandler(this.cb_titular_SelectionChangeCommitted);
            // 
            // lista_titular
            // 
            this.lista_titular.IntegralHeight = false;
            this.lista_titular.Location = new System.Drawing.Point(4, 28);
            this.lista_titular.Name = "lista_titular";
            this.lista_titular.Size = new System.Drawing.Size(268, 56);
            this.toolTip1.SetToolTip(this.lista_titular, "Duplo clique retira o titular da lista");
            this.lista_titular.DoubleClick += new System.EventHandler(this.lista_titular_DoubleClick);
            // 
            // panel_filtros
            // 
            this.panel_filtros.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel_filtros.Controls.Add(this.rbNumeroTitulo);
            this.panel_filtros.Controls.Add(this.txt_numero_titulo);
            this.panel_filtros.Controls.Add(this.rb_complemento);
            this.panel_filtros.Controls.Add(this.txt_complemento);
            this.panel_filtros.Enabled = false;
            this.panel_filtros.Location = new System.Drawing.Point(750, 84);
            this.panel_filtros.Name = "panel_filtros";
            this.panel_filtros.Size = new System.Drawing.Size(300, 90);
            // 
            // rbNumeroTitulo
            // 
            this.rbNumeroTitulo.AutoSize = true;
            this.rbNumeroTitulo.Checked = true;
            this.rbNumeroTitulo.Location = new System.Drawing.Point(4, 10);
            this.rbNumeroTitulo.Name = "rbNumeroTitulo";
            this.rbNumeroTitulo.TabStop = true;
            this.rbNumeroTitulo.Text = "Nº do título";
            this.rbNumeroTitulo.Click += new System.EventHandler(this.rb_complemento_Click);
            // 
            // txt_numero_titulo
            // 
            this.txt_numero_titulo.Location = new System.Drawing.Point(110, 8);
            this.txt_numero_titulo.Name = "txt_numero_titulo";
            this.txt_numero_titulo.Size = new System.Drawing.Size(180, 21);
            // 
            // rb_complemento
            // 
            this.rb_complemento.AutoSize = true;
            this.rb_complemento.Location = new System.Drawing.Point(4, 50);
            this.rb_complemento.Name = "rb_complemento";
            this.rb_complemento.Text = "Complemento";
            this.rb_complemento.Click += new System.EventHandler(this.rb_complemento_Click);
            // 
            // txt_complemento
            // 
            this.txt_complemento.Enabled = false;
            this.txt_complemento.Location = new System.Drawing.Point(110, 48);
            this.txt_complemento.Name = "txt_complemento";
            this.txt_complemento.Size = new System.Drawing.Size(180, 20);
            // 
            // btn_pesquisar
            // 
            this.btn_pesquisar.Location = new System.Drawing.Point(12, 182);
            this.btn_pesquisar.Name = "btn_pesquisar";
            this.btn_pesquisar.Size = new System.Drawing.Size(110, 30);
            this.btn_pesquisar.Text = "Pesquisar";
            this.btn_pesquisar.Click += new System.EventHandler(this.btn_pesquisar_Click);
            // 
            // btn_estornar
            // 
            this.btn_estornar.Location = new System.Drawing.Point(128, 182);
            this.btn_estornar.Name = "btn_estornar";
            this.btn_estornar.Size = new System.Drawing.Size(110, 30);
            this.btn_estornar.Text = "Estornar";
            this.btn_estornar.Click += new System.EventHandler(this.btn_estornar_Click);
            // 
            // pic_info
            // 
            this.pic_info.Location = new System.Drawing.Point(244, 186);
            this.pic_info.Name = "pic_info";
            this.pic_info.Size = new System.Drawing.Size(24, 24);
            // 
            // ck_selecionar
            // 
            this.ck_selecionar.AutoSize = true;
            this.ck_selecionar.Location = new System.Drawing.Point(290, 190);
            this.ck_selecionar.Name = "ck_selecionar";
            this.ck_selecionar.Text = "Selecionar todos";
            this.ck_selecionar.Click += new System.EventHandler(this.ck_selecionar_Click);
            // 
            // label_centro_custo
            // 
            this.label_centro_custo.AutoSize = true;
            this.label_centro_custo.Location = new System.Drawing.Point(440, 190);
            this.label_centro_custo.Name = "label_centro_custo";
            this.label_centro_custo.Text = "Com centro de custo:";
            // 
            // lbl_centro_custo
            // 
            this.lbl_centro_custo.AutoSize = true;
            this.lbl_centro_custo.Location = new System.Drawing.Point(560, 190);
            this.lbl_centro_custo.Name = "lbl_centro_custo";
            this.lbl_centro_custo.Text = "0";
            // 
            // label_bx_parcial
            // 
            this.label_bx_parcial.AutoSize = true;
            this.label_bx_parcial.Location = new System.Drawing.Point(610, 190);
            this.label_bx_parcial.Name = "label_bx_parcial";
            this.label_bx_parcial.Text = "Baixas parciais:";
            // 
            // lbl_bx_parcial
            // 
            this.lbl_bx_parcial.AutoSize = true;
            this.lbl_bx_parcial.Location = new System.Drawing.Point(700, 190);
            this.lbl_bx_parcial.Name = "lbl_bx_parcial";
            this.lbl_bx_parcial.Text = "0";
            // 
            // grid_estorno
            // 
            this.grid_estorno.AllowUserToAddRows = false;
            this.grid_estorno.AllowUserToDeleteRows = false;
            this.grid_estorno.AlternateRowColor = System.Drawing.Color.AliceBlue;
            this.grid_estorno.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom)
            | System.Windows.Forms.AnchorStyles.Left)
            | System.Windows.Forms.AnchorStyles.Right)));
            this.grid_estorno.AutoGenerateColumns = false;
            this.grid_estorno.Columns.AddRange(new System.Windows.Forms.DataGridViewColumn[] {
            this.selecionado,
            this.titulo,
            this.nome_conta,
            this.emissao,
            this.vencimento,
            this.valor_titulo,
            this.data_baixa,
            this.valor_baixado,
            this.juro_demonstrativo,
            this.desconto_demonstrativo,
            this.total,
            this.forma_pagto,
            this.conta_baixa,
            this.conta_paga,
            this.complemento_titulo});
            this.grid_estorno.Location = new System.Drawing.Point(12, 220);
            this.grid_estorno.Name = "grid_estorno";
            this.grid_estorno.RowHeadersWidth = 25;
            this.grid_estorno.Size = new System.Drawing.Size(1040, 400);
            // 
            // selecionado
            // 
            this.selecionado.DataPropertyName = "selecionado";
            this.selecionado.HeaderText = "Sel.";
            this.selecionado.Name = "selecionado";
            this.selecionado.Width = 40;
            // 
            // titulo
            // 
            this.titulo.DataPropertyName = "titulo";
            this.titulo.HeaderText = "Título";
            this.titulo.Name = "titulo";
            this.titulo.ReadOnly = true;
            this.titulo.Width = 70;
            // 
            // nome_conta
            // 
            this.nome_conta.DataPropertyName = "nome_conta";
            this.nome_conta.HeaderText = "Titular";
            this.nome_conta.Name = "nome_conta";
            this.nome_conta.ReadOnly = true;
            this.nome_conta.Width = 160;
            // 
            // emissao
            // 
            this.emissao.DataPropertyName = "emissao";
            this.emissao.DefaultCellStyle.Format = "d";
            this.emissao.HeaderText = "Emissão";
            this.emissao.Name = "emissao";
            this.emissao.ReadOnly = true;
            this.emissao.Width = 80;
            // 
            // vencimento
            // 
            this.vencimento.DataPropertyName = "vencimento";
            this.vencimento.DefaultCellStyle.Format = "d";
            this.vencimento.HeaderText = "Vencimento";
            this.vencimento.Name = "vencimento";
            this.vencimento.ReadOnly = true;
            this.vencimento.Width = 80;
            // 
            // valor_titulo
            // 
            this.valor_titulo.DataPropertyName = "valor_titulo";
            this.valor_titulo.DefaultCellStyle.Format = "n2";
            this.valor_titulo.HeaderText = "Valor do título";
            this.valor_titulo.Name = "valor_titulo";
            this.valor_titulo.ReadOnly = true;
            this.valor_titulo.Width = 90;
            // 
            // data_baixa
            // 
            this.data_baixa.DataPropertyName = "data";
            this.data_baixa.DefaultCellStyle.Format = "d";
            this.data_baixa.HeaderText = "Baixa";
            this.data_baixa.Name = "data_baixa";
            this.data_baixa.ReadOnly = true;
            this.data_baixa.Width = 80;
            // 
            // valor_baixado
            // 
            this.valor_baixado.DataPropertyName = "valor_baixado";
            this.valor_baixado.DefaultCellStyle.Format = "n2";
            this.valor_baixado.HeaderText = "Valor baixado";
            this.valor_baixado.Name = "valor_baixado";
            this.valor_baixado.ReadOnly = true;
            this.valor_baixado.Width = 90;
            // 
            // juro_demonstrativo
            // 
            this.juro_demonstrativo.DataPropertyName = "juro_demonstrativo";
            this.juro_demonstrativo.DefaultCellStyle.Format = "n2";
            this.juro_demonstrativo.HeaderText = "Juros";
            this.juro_demonstrativo.Name = "juro_demonstrativo";
            this.juro_demonstrativo.ReadOnly = true;
            this.juro_demonstrativo.Width = 70;
            // 
            // desconto_demonstrativo
            // 
            this.desconto_demonstrativo.DataPropertyName = "desconto_demonstrativo";
            this.desconto_demonstrativo.DefaultCellStyle.Format = "n2";
            this.desconto_demonstrativo.HeaderText = "Desconto";
            this.desconto_demonstrativo.Name = "desconto_demonstrativo";
            this.desconto_demonstrativo.ReadOnly = true;
            this.desconto_demonstrativo.Width = 70;
            // 
            // total
            // 
            this.total.DataPropertyName = "total";
            this.total.DefaultCellStyle.Format = "n2";
            this.total.HeaderText = "Total";
            this.total.Name = "total";
            this.total.ReadOnly = true;
            this.total.Width = 90;
            // 
            // forma_pagto
            // 
            this.forma_pagto.DataPropertyName = "forma_pagto";
            this.forma_pagto.HeaderText = "Forma de recebimento";
            this.forma_pagto.Name = "forma_pagto";
            this.forma_pagto.ReadOnly = true;
            this.forma_pagto.Width = 130;
            // 
            // conta_baixa
            // 
            this.conta_baixa.DataPropertyName = "conta_baixa";
            this.conta_baixa.HeaderText = "Conta da baixa";
            this.conta_baixa.Name = "conta_baixa";
            this.conta_baixa.ReadOnly = true;
            this.conta_baixa.Width = 140;
            // 
            // conta_paga
            // 
            this.conta_paga.DataPropertyName = "conta_paga";
            this.conta_paga.HeaderText = "Conta";
            this.conta_paga.Name = "conta_paga";
            this.conta_paga.ReadOnly = true;
            this.conta_paga.Width = 140;
            // 
            // complemento_titulo
            // 
            this.complemento_titulo.DataPropertyName = "complemento_titulo";
            this.complemento_titulo.HeaderText = "Complemento";
            this.complemento_titulo.Name = "complemento_titulo";
            this.complemento_titulo.ReadOnly = true;
            this.complemento_titulo.Width = 200;
            // 
            // Fi_04_00
            // 
            this.ClientSize = new System.Drawing.Size(1064, 632);
            this.Controls.Add(this.panel_tipo);
            this.Controls.Add(this.btn_baixas);
            this.Controls.Add(this.btn_titulos);
            this.Controls.Add(this.lbl_modo);
            this.Controls.Add(this.panel_opcoes);
            this.Controls.Add(this.panel_periodo);
            this.Controls.Add(this.panel_titular);
            this.Controls.Add(this.panel_filtros);
            this.Controls.Add(this.btn_pesquisar);
            this.Controls.Add(this.btn_estornar);
            this.Controls.Add(this.pic_info);
            this.Controls.Add(this.ck_selecionar);
            this.Controls.Add(this.label_centro_custo);
            this.Controls.Add(this.lbl_centro_custo);
            this.Controls.Add(this.label_bx_parcial);
            this.Controls.Add(this.lbl_bx_parcial);
            this.Controls.Add(this.grid_estorno);
            this.label_Controles.Text = "ESTORNO DE BAIXAS E TÍTULOS";
            this.Name = "Fi_04_00";
            this.Text = "Fi_04_00 - Estorno de baixas e títulos";
            this.Load += new System.EventHandler(this.Fi_04_00_Load);
            this.panel_tipo.ResumeLayout(false);
            this.panel_tipo.PerformLayout();
            this.panel_opcoes.ResumeLayout(false);
            this.panel_opcoes.PerformLayout();
            this.panel_periodo.ResumeLayout(false);
            this.panel_periodo.PerformLayout();
            this.panel_titular.ResumeLayout(false);
            this.panel_titular.PerformLayout();
            this.panel_filtros.ResumeLayout(false);
            this.panel_filtros.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.pic_info)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.grid_estorno)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.titulos_BindingSource)).EndInit();
            this.ResumeLayout(false);
            this.PerformLayout();
        }

        #endregion

        private System.Windows.Forms.Panel panel_tipo;
        public System.Windows.Forms.RadioButton rb_recebimento;
        public System.Windows.Forms.RadioButton rb_pagamentos;
        public Meus_Controles.BotaoGrad2 btn_baixas;
        public Meus_Controles.BotaoGrad2 btn_titulos;
        private System.Windows.Forms.Label lbl_modo;
        private System.Windows.Forms.Panel panel_opcoes;
        public System.Windows.Forms.RadioButton rb_periodo;
        public System.Windows.Forms.RadioButton rb_titular;
        public System.Windows.Forms.RadioButton rb_filtros;
        private System.Windows.Forms.Panel panel_periodo;
        public System.Windows.Forms.RadioButton rb_data_baixa;
        public System.Windows.Forms.RadioButton rb_data_lanc;
        public System.Windows.Forms.RadioButton rb_data_venc;
        public System.Windows.Forms.DateTimePicker data1;
        private System.Windows.Forms.Label label_ate;
        public System.Windows.Forms.DateTimePicker data2;
        private System.Windows.Forms.Panel panel_titular;
        private System.Windows.Forms.Label label_titular;
        public System.Windows.Forms.ComboBox cb_titular;
        public System.Windows.Forms.ListBox lista_titular;
        private System.Windows.Forms.Panel panel_filtros;
        public System.Windows.Forms.RadioButton rbNumeroTitulo;
        public Meus_Controles.TextBox_help txt_numero_titulo;
        public System.Windows.Forms.RadioButton rb_complemento;
        public Meus_Controles.TextBox_global txt_complemento;
        public Meus_Controles.BotaoGrad2 btn_pesquisar;
        public Meus_Controles.BotaoGrad2 btn_estornar;
        private System.Windows.Forms.PictureBox pic_info;
        public System.Windows.Forms.CheckBox ck_selecionar;
        private System.Windows.Forms.Label label_centro_custo;
        public System.Windows.Forms.Label lbl_centro_custo;
        private System.Windows.Forms.Label label_bx_parcial;
        public System.Windows.Forms.Label lbl_bx_parcial;
        public Meus_Controles.Grid3 grid_estorno;
        private System.Windows.Forms.DataGridViewCheckBoxColumn selecionado;
        private System.Windows.Forms.DataGridViewTextBoxColumn titulo;
        private System.Windows.Forms.DataGridViewTextBoxColumn nome_conta;
        private System.Windows.Forms.DataGridViewTextBoxColumn emissao;
        private System.Windows.Forms.DataGridViewTextBoxColumn vencimento;
        private System.Windows.Forms.DataGridViewTextBoxColumn valor_titulo;
        private System.Windows.Forms.DataGridViewTextBoxColumn data_baixa;
        private System.Windows.Forms.DataGridViewTextBoxColumn valor_baixado;
        private System.Windows.Forms.DataGridViewTextBoxColumn juro_demonstrativo;
        private System.Windows.Forms.DataGridViewTextBoxColumn desconto_demonstrativo;
        private System.Windows.Forms.DataGridViewTextBoxColumn total;
        private System.Windows.Forms.DataGridViewTextBoxColumn forma_pagto;
        private System.Windows.Forms.DataGridViewTextBoxColumn conta_baixa;
        private System.Windows.Forms.DataGridViewTextBoxColumn conta_paga;
        private System.Windows.Forms.DataGridViewTextBoxColumn complemento_titulo;
        public System.Windows.Forms.ToolTip toolTip1;
        public System.Windows.Forms.BindingSource titulos_BindingSource;
        public dataset.dts4 dstitulos;
    }
}
