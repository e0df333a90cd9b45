namespace financeiro
{
    partial class Ge_37_00
    {
        /// <summary>
        /// Required designer variable.
        /// </summary>
        private System.ComponentModel.IContainer components = null;

        /// <summary>
        /// Clean up any resources being used.
        /// </summary>
        /// <param name="disposing">true if managed resources should be disposed; otherwise, false.</param>
        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }
        #region Windows Form Designer generated code

        /// <summary>
        /// Required method for Designer support - do not modify
        /// the contents of this method with the code editor.
        /// </summary>
        private void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(Ge_37_00));
            this.toolTip = new System.Windows.Forms.ToolTip(this.components);
            this.dateInicial = new System.Windows.Forms.DateTimePicker();
            this.comboCaixa = new System.Windows.Forms.ComboBox();
            this.dts3 = new dataset.dts3();
            this.dateFinal = new System.Windows.Forms.DateTimePicker();
            this.dts4 = new dataset.dts4();
            this.label3 = new System.Windows.Forms.Label();
            this.panel1 = new System.Windows.Forms.Panel();
            this.dts1 = new dataset.dts1();
            this.panelFiltro = new System.Windows.Forms.Panel();
            this.ckOutros = new System.Windows.Forms.CheckBox();
            this.ckBoleto = new System.Windows.Forms.CheckBox();
            this.ckCartaoCred = new System.Windows.Forms.CheckBox();
            this.ckChequeTerc = new System.Windows.Forms.CheckBox();
            this.ckDuplicata = new System.Windows.Forms.CheckBox();
            this.ckCartaoDeb = new System.Windows.Forms.CheckBox();
            this.ckCheque = new System.Windows.Forms.CheckBox();
            this.ckCrediario = new System.Windows.Forms.CheckBox();
            this.ckDinheiro = new System.Windows.Forms.CheckBox();
            this.panel10 = new System.Windows.Forms.Panel();
            this.label9 = new System.Windows.Forms.Label();
            this.radioPedido = new System.Windows.Forms.RadioButton();
            this.radioForma = new System.Windows.Forms.RadioButton();
            this.caixa_movimentoBindingSource = new System.Windows.Forms.BindingSource(this.components);
            this.panel3 = new System.Windows.Forms.Panel();
            this.label4 = new System.Windows.Forms.Label();
            this.panel6 = new System.Windows.Forms.Panel();
            this.label7 = new System.Windows.Forms.Label();
            this.panel7 = new System.Windows.Forms.Panel();
            this.label10 = new System.Windows.Forms.Label();
            this.panel8 = new System.Windows.Forms.Panel();
            this.radioPeriodo = new System.Windows.Forms.RadioButton();
            this.label1 = new System.Windows.Forms.Label();
            this.radioDia = new System.Windows.Forms.RadioButton();
            this.btnRelatorio = new Meus_Controles.BotaoGrad2(this.components);
            this.ckPIX = new System.Windows.Forms.CheckBox();
            this.painelGradiente_Controles.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.pictureBox_helpControles)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.dts3)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.dts4)).BeginInit();
            this.panel1.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.dts1)).BeginInit();
            this.panelFiltro.SuspendLayout();
            this.panel10.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.caixa_movimentoBindingSource)).BeginInit();
            this.panel3.SuspendLayout();
            this.panel6.SuspendLayout();
            this.panel7.SuspendLayout();
            this.panel8.SuspendLayout();
            this.SuspendLayout();
            // 
            // painelGradiente_Controles
            // 
            this.painelGradiente_Controles.BackgroundImage = ((System.Drawing.Image)(resources.GetObject("painelGradiente_Controles.BackgroundImage")));
            this.painelGradiente_Controles.CorFim = System.Drawing.Color.DodgerBlue;
            this.painelGradiente_Controles.Dock = System.Windows.Forms.DockStyle.Top;
            this.painelGradiente_Controles.Location = new System.Drawing.Point(0, 0);
            this.painelGradiente_Controles.Size = new System.Drawing.Size(478, 38);
            // 
            // pictureBox_helpControles
            // 
            this.pictureBox_helpControles.Location = new System.Drawing.Point(251, 1);
            this.pictureBox_helpControles.Visible = false;
            // 
            // label_Controles
            // 
            this.label_Controles.Size = new System.Drawing.Size(134, 18);
            this.label_Controles.Text = "EXTRATO DO CAIXA";
            // 
            // checkBox_controles
            // 
            this.checkBox_controles.Location = new System.Drawing.Point(195, 8);
            this.checkBox_controles.Visible = false;
            // 
            // toolTip
            // 
            this.toolTip.Active = false;
            this.toolTip.BackColor = System.Drawing.Color.IndianRed;
            this.toolTip.IsBalloon = true;
            // 
            // dateInicial
            // 
            this.dateInicial.Font = new System.Drawing.Font("Verdana", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.dateInicial.Format = System.Windows.Forms.DateTimePickerFormat.Short;
            this.dateInicial.Location = new System.Drawing.Point(0, 18);
            this.dateInicial.Name = "dateInicial";
            this.dateInicial.Size = new System.Drawing.Size(97, 21);
            this.dateInicial.TabIndex = 122;
            this.toolTip.SetToolTip(this.dateInicial, "Selecione a data desejada.");
            this.dateInicial.ValueChanged += new System.EventHandler(this.dateInicial_ValueChanged);
            // 
            // comboCaixa
            // 
            this.comboCaixa.BackColor = System.Drawing.Color.White;
            this.comboCaixa.DataSource = this.dts3;
            this.comboCaixa.DisplayMember = "empresa_senhas.usuario";
            this.comboCaixa.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.comboCaixa.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.comboCaixa.Font = new System.Drawing.Font("Verdana", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.comboCaixa.ForeColor = System.Drawing.Color.RoyalBlue;
            this.comboCaixa.FormattingEnabled = true;
            this.comboCaixa.Location = new System.Drawing.Point(3, 25);
            this.comboCaixa.Name = "comboCaixa";
            this.comboCaixa.Size = new System.Drawing.Size(279, 21);
            this.comboCaixa.TabIndex = 120;
            this.toolTip.SetToolTip(this.comboCaixa, "Selecione o caixa desejado.");
            // 
            // dts3
            // 
            this.dts3.DataSetName = "dts3";
            this.dts3.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema;
            // 
            // dateFinal
            // 
            this.dateFinal.Font = new System.Drawing.Font("Verdana", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.dateFinal.Format = System.Windows.Forms.DateTimePickerFormat.Short;
            this.dateFinal.Location = new System.Drawing.Point(0, 18);
            this.dateFinal.Name = "dateFinal";
            this.dateFinal.Size = new System.Drawing.Size(97, 21);
            this.dateFinal.TabIndex = 122;
            this.toolTip.SetToolTip(this.dateFinal, "Selecione a data desejada.");
            // 
            // dts4
            // 
            this.dts4.DataSetName = "dts4";
            this.dts4.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema;
            // 
            // label3
            // 
            this.label3.AutoSize = true;
            this.label3.BackColor = System.Drawing.Color.Transparent;
            this.label3.Font = new System.Drawing.Font("Verdana", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label3.ForeColor = System.Drawing.Color.White;
            this.label3.Location = new System.Drawing.Point(24, 1);
            this.label3.Name = "label3";
            this.label3.Size = new System.Drawing.Size(48, 13);
            this.label3.TabIndex = 121;
            this.label3.Text = "Inicial";
            this.label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight;
            // 
            // panel1
            // 
            this.panel1.BackColor = System.Drawing.Color.DodgerBlue;
            this.panel1.Controls.Add(this.dateInicial);
            this.panel1.Controls.Add(this.label3);
            this.panel1.Location = new System.Drawing.Point(37, 41);
            this.panel1.Name = "panel1";
            this.panel1.Size = new System.Drawing.Size(97, 37);
            this.panel1.TabIndex = 123;
            // 
            // dts1
            // 
            this.dts1.DataSetName = "dts1";
            this.dts1.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema;
            // 
            // panelFiltro
            // 
            this.panelFiltro.BackColor = System.Drawing.Color.Gainsboro;
            this.panelFiltro.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panelFiltro.Controls.Add(this.ckPIX);
            this.panelFiltro.Controls.Add(this.ckOutros);
            this.panelFiltro.Controls.Add(this.ckBoleto);
            this.panelFiltro.Controls.Add(this.ckCartaoCred);
            this.panelFiltro.Controls.Add(this.ckChequeTerc);
            this.panelFiltro.Controls.Add(this.ckDuplicata);
            this.panelFiltro.Controls.Add(this.ckCartaoDeb);
            this.panelFiltro.Controls.Add(this.ckCheque);
            this.panelFiltro.Controls.Add(this.ckCrediario);
            this.panelFiltro.Controls.Add(this.ckDinheiro);
            this.panelFiltro.Controls.Add(this.panel10);
            this.panelFiltro.Location = new System.Drawing.Point(302, 44);
            this.panelFiltro.Name = "panelFiltro";
            this.panelFiltro.Size = new System.Drawing.Size(168, 201);
            this.panelFiltro.TabIndex = 176;
            // 
            // ckOutros
            // 
            this.ckOutros.AutoSize = true;
            this.ckOutros.Font = new System.Drawing.Font("Verdana", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.ckOutros.ForeColor = System.Drawing.Color.DodgerBlue;
            this.ckOutros.Location = new System.Drawing.Point(9, 178);
            this.ckOutros.Name = "ckOutros";
            this.ckOutros.Size = new System.Drawing.Size(64, 17);
            this.ckOutros.TabIndex = 21;
            this.ckOutros.Text = "Outros";
            this.ckOutros.UseVisualStyleBackColor = true;
            this.ckOutros.Click += new System.EventHandler(this.ckOutros_Click);
            // 
            // ckBoleto
            // 
            this.ckBoleto.AutoSize = true;
            this.ckBoleto.Font = new System.Drawing.Font("Verdana", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.ckBoleto.ForeColor = System.Drawing.Color.DodgerBlue;
            this.ckBoleto.Location = new System.Drawing.Point(9, 146);
            this.ckBoleto.Name = "ckBoleto";
            this.ckBoleto.Size = new System.Drawing.Size(62, 17);
            this.ckBoleto.TabIndex = 20;
            this.ckBoleto.Text = "Boleto";
            this.ckBoleto.UseVisualStyleBackColor = true;
            this.ckBoleto.Click += new System.EventHandler(this.ckBoleto_Click);
            // 
            // ckCartaoCred
            // 
            this.ckCartaoCred.AutoSize = true;
            this.ckCartaoCred.Font = new System.Drawing.Font("Verdana", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.ckCartaoCred.ForeColor = System.Drawing.Color.DodgerBlue;
            this.ckCartaoCred.Location = new System.Drawing.Point(9, 61);
            this.ckCartaoCred.Name = "ckCartaoCred";
            this.ckCartaoCred.Size = new System.Drawing.Size(101, 17);
            this.ckCartaoCred.TabIndex = 19;
            this.ckCartaoCred.Text = "Cartão Créd.";
            this.ckCartaoCred.UseVisualStyleBackColor = true;
            this.ckCartaoCred.CheckedChanged += new System.EventHandler(this.ckDinheiro_CheckedChanged);
            this.ckCartaoCred.Click += new System.EventHandler(this.ckCartaoCred_Click);
            // 
            // ckChequeTerc
            // 
            this.ckChequeTerc.AutoSize = true;
            this.ckChequeTerc.Font = new System.Drawing.Font("Verdana", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.ckChequeTerc.ForeColor = System.Drawing.Color.DodgerBlue;
            this.ckChequeTerc.Location = new System.Drawing.Point(9, 112);
            this.ckChequeTerc.Name = "ckChequeTerc";
            this.ckChequeTerc.Size = new System.Drawing.Size(108, 17);
            this.ckChequeTerc.TabIndex = 16;
            this.ckChequeTerc.Text = "Cheques Terc.";
            this.ckChequeTerc.UseVisualStyleBackColor = true;
            this.ckChequeTerc.CheckedChanged += new System.EventHandler(this.ckDinheiro_CheckedChanged);
            this.ckChequeTerc.Click += new System.EventHandler(this.ckChequeTerc_Click);
            // 
            // ckDuplicata
            // 
            this.ckDuplicata.AutoSize = true;
            this.ckDuplicata.Font = new System.Drawing.Font("Verdana", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.ckDuplicata.ForeColor = System.Drawing.Color.DodgerBlue;
            this.ckDuplicata.Location = new System.Drawing.Point(9, 129);
            this.ckDuplicata.Name = "ckDuplicata";
            this.ckDuplicata.Size = new System.Drawing.Size(79, 17);
            this.ckDuplicata.TabIndex = 15;
            this.ckDuplicata.Text = "Duplicata";
            this.ckDuplicata.UseVisualStyleBackColor = true;
            this.ckDuplicata.CheckedChanged += new System.EventHandler(this.ckDinheiro_CheckedChanged);
            this.ckDuplicata.Click += new System.EventHandler(this.ckDuplicata_Click);
            // 
            // ckCartaoDeb
            // 
            this.ckCartaoDeb.AutoSize = true;
            this.ckCartaoDeb.Font = new System.Drawing.Font("Verdana", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.ckCartaoDeb.ForeColor = System.Drawing.Color.DodgerBlue;
            this.ckCartaoDeb.Location = new System.Drawing.Point(9, 78);
            this.ckCartaoDeb.Name = "ckCartaoDeb";
            this.ckCartaoDeb.Size = new System.Drawing.Size(96, 17);
            this.ckCartaoDeb.TabIndex = 14;
            this.ckCartaoDeb.Text = "Cartão Déb.";
            this.ckCartaoDeb.UseVisualStyleBackColor = true;
            this.ckCartaoDeb.CheckedChanged += new System.EventHandler(this.ckDinheiro_CheckedChanged);
            this.ckCartaoDeb.Click += new System.EventHandler(this.ckCartaoDeb_Click);
            // 
            // ckCheque
            // 
            this.ckCheque.AutoSize = true;
            this.ckCheque.Font = new System.Drawing.Font("Verdana", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.ckCheque.ForeColor = System.Drawing.Color.DodgerBlue;
            this.ckCheque.Location = new System.Drawing.Point(9, 95);
            this.ckCheque.Name = "ckCheque";
            this.ckCheque.Size = new System.Drawing.Size(70, 17);
            this.ckCheque.TabIndex = 13;
            this.ckCheque.Text = "Cheque";
            this.ckCheque.UseVisualStyleBackColor = true;
            this.ckCheque.CheckedChanged += new System.EventHandler(this.ckDinheiro_CheckedChanged);
            this.ckCheque.Click += new System.EventHandler(this.ckCheque_Click);
            // 
            // ckCrediario
            // 
            this.ckCrediario.AutoSize = true;
            this.ckCrediario.Font = new System.Drawing.Font("Verdana", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.ckCrediario.ForeColor = System.Drawing.Color.DodgerBlue;
            this.ckCrediario.Location = new System.Drawing.Point(9, 44);
            this.ckCrediario.Name = "ckCrediario";
            this.ckCrediario.Size = new System.Drawing.Size(79, 17);
            this.ckCrediario.TabIndex = 12;
            this.ckCrediario.Text = "Crediário";
            this.ckCrediario.UseVisualStyleBackColor = true;
            this.ckCrediario.CheckedChanged += new System.EventHandler(this.ckDinheiro_CheckedChanged);
            this.ckCrediario.Click += new System.EventHandler(this.ckCrediario_Click);
            // 
            // ckDinheiro
            // 
            this.ckDinheiro.AutoSize = true;
            this.ckDinheiro.Font = new System.Drawing.Font("Verdana", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.ckDinheiro.ForeColor = System.Drawing.Color.DodgerBlue;
            this.ckDinheiro.Location = new System.Drawing.Point(9, 27);
            this.ckDinheiro.Name = "ckDinheiro";
            this.ckDinheiro.Size = new System.Drawing.Size(74, 17);
            this.ckDinheiro.TabIndex = 11;
            this.ckDinheiro.Text = "Dinheiro";
            this.ckDinheiro.UseVisualStyleBackColor = true;
            this.ckDinheiro.CheckedChanged += new System.EventHandler(this.ckDinheiro_CheckedChanged);
            this.ckDinheiro.CheckStateChanged += new System.EventHandler(this.ckDinheiro_CheckStateChanged);
            this.ckDinheiro.Click += new System.EventHandler(this.ckDinheiro_Click);
            // 
            // panel10
            // 
            this.panel10.BackColor = System.Drawing.Color.DodgerBlue;
            this.panel10.Controls.Add(this.label9);
            this.panel10.Location = new System.Drawing.Point(0, 0);
            this.panel10.Name = "panel10";
            this.panel10.Size = new System.Drawing.Size(300, 17);
            this.panel10.TabIndex = 0;
            // 
            // label9
            // 
            this.label9.AutoSize = true;
            this.label9.Font = new System.Drawing.Font("Verdana", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label9.ForeColor = System.Drawing.Color.White;
            this.label9.Location = new System.Drawing.Point(6, 2);
            this.label9.Name = "label9";
            this.label9.Size = new System.Drawing.Size(153, 13);
            this.label9.TabIndex = 1;
            this.label9.Text = "Formas de Pagamento";
            // 
            // radioPedido
            // 
            this.radioPedido.AutoSize = true;
            this.radioPedido.BackColor = System.Drawing.Color.Transparent;
            this.radioPedido.Checked = true;
            this.radioPedido.Font = new System.Drawing.Font("Verdana", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.radioPedido.ForeColor = System.Drawing.Color.Maroon;
            this.radioPedido.Location = new System.Drawing.Point(7, 21);
            this.radioPedido.Name = "radioPedido";
            this.radioPedido.Size = new System.Drawing.Size(63, 17);
            this.radioPedido.TabIndex = 178;
            this.radioPedido.TabStop = true;
            this.radioPedido.Text = "Pedido";
            this.radioPedido.UseVisualStyleBackColor = false;
            this.radioPedido.CheckedChanged += new System.EventHandler(this.radioPedido_CheckedChanged);
            // 
            // radioForma
            // 
            this.radioForma.AutoSize = true;
            this.radioForma.BackColor = System.Drawing.Color.Transparent;
            this.radioForma.Font = new System.Drawing.Font("Verdana", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.radioForma.ForeColor = System.Drawing.Color.RoyalBlue;
            this.radioForma.Location = new System.Drawing.Point(91, 21);
            this.radioForma.Name = "radioForma";
            this.radioForma.Size = new System.Drawing.Size(147, 17);
            this.radioForma.TabIndex = 179;
            this.radioForma.Text = "Forma de pagamento";
            this.radioForma.UseVisualStyleBackColor = false;
            this.radioForma.CheckedChanged += new System.EventHandler(this.radioPedido_CheckedChanged);
            // 
            // caixa_movimentoBindingSource
            // 
            this.caixa_movimentoBindingSource.DataMember = "caixa_movimento";
            this.caixa_movimentoBindingSource.DataSource = this.dts1;
            // 
            // panel3
            // 
            this.panel3.BackColor = System.Drawing.Color.DodgerBlue;
            this.panel3.Controls.Add(this.dateFinal);
            this.panel3.Controls.Add(this.label4);
            this.panel3.Location = new System.Drawing.Point(160, 43);
            this.panel3.Name = "panel3";
            this.panel3.Size = new System.Drawing.Size(97, 37);
            this.panel3.TabIndex = 124;
            // 
            // label4
            // 
            this.label4.AutoSize = true;
            this.label4.BackColor = System.Drawing.Color.Transparent;
            this.label4.Font = new System.Drawing.Font("Verdana", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label4.ForeColor = System.Drawing.Color.White;
            this.label4.Location = new System.Drawing.Point(30, 1);
            this.label4.Name = "label4";
            this.label4.Size = new System.Drawing.Size(39, 13);
            this.label4.TabIndex = 121;
            this.label4.Text = "Final";
            this.label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight;
            // 
            // panel6
            // 
            this.panel6.BackColor = System.Drawing.Color.Gainsboro;
            this.panel6.Controls.Add(this.label7);
            this.panel6.Controls.Add(this.radioForma);
            this.panel6.Controls.Add(this.radioPedido);
            this.panel6.Location = new System.Drawing.Point(8, 105);
            this.panel6.Name = "panel6";
            this.panel6.Size = new System.Drawing.Size(288, 47);
            this.panel6.TabIndex = 182;
            // 
            // label7
            // 
            this.label7.BackColor = System.Drawing.Color.DodgerBlue;
            this.label7.Dock = System.Windows.Forms.DockStyle.Top;
            this.label7.Font = new System.Drawing.Font("Verdana", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label7.ForeColor = System.Drawing.Color.White;
            this.label7.Location = new System.Drawing.Point(0, 0);
            this.label7.Name = "label7";
            this.label7.Size = new System.Drawing.Size(288, 18);
            this.label7.TabIndex = 178;
            this.label7.Text = "Ordenar por:";
            this.label7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            // 
            // panel7
            // 
            this.panel7.BackColor = System.Drawing.Color.Gainsboro;
            this.panel7.Controls.Add(this.label10);
            this.panel7.Controls.Add(this.comboCaixa);
            this.panel7.Location = new System.Drawing.Point(8, 44);
            this.panel7.Name = "panel7";
            this.panel7.Size = new System.Drawing.Size(288, 55);
            this.panel7.TabIndex = 183;
            // 
            // label10
            // 
            this.label10.BackColor = System.Drawing.Color.DodgerBlue;
            this.label10.Dock = System.Windows.Forms.DockStyle.Top;
            this.label10.Font = new System.Drawing.Font("Verdana", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label10.ForeColor = System.Drawing.Color.White;
            this.label10.Location = new System.Drawing.Point(0, 0);
            this.label10.Name = "label10";
            this.label10.Size = new System.Drawing.Size(288, 18);
            this.label10.TabIndex = 178;
            this.label10.Text = "Caixa";
            this.label10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            // 
            // panel8
            // 
            this.panel8.BackColor = System.Drawing.Color.Gainsboro;
            this.panel8.Controls.Add(this.panel1);
            this.panel8.Controls.Add(this.panel3);
            this.panel8.Controls.Add(this.radioPeriodo);
            this.panel8.Controls.Add(this.label1);
            this.panel8.Controls.Add(this.radioDia);
            this.panel8.Location = new System.Drawing.Point(8, 158);
            this.panel8.Name = "panel8";
            this.panel8.Size = new System.Drawing.Size(288, 87);
            this.panel8.TabIndex = 184;
            // 
            // radioPeriodo
            // 
            this.radioPeriodo.AutoSize = true;
            this.radioPeriodo.BackColor = System.Drawing.Color.Transparent;
            this.radioPeriodo.Font = new System.Drawing.Font("Verdana", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.radioPeriodo.ForeColor = System.Drawing.Color.DodgerBlue;
            this.radioPeriodo.Location = new System.Drawing.Point(115, 21);
            this.radioPeriodo.Name = "radioPeriodo";
            this.radioPeriodo.Size = new System.Drawing.Size(91, 17);
            this.radioPeriodo.TabIndex = 178;
            this.radioPeriodo.Text = "Por período";
            this.radioPeriodo.UseVisualStyleBackColor = false;
            this.radioPeriodo.CheckedChanged += new System.EventHandler(this.radioPedido_CheckedChanged);
            this.radioPeriodo.Click += new System.EventHandler(this.radioPeriodo_Click);
            // 
            // label1
            // 
            this.label1.BackColor = System.Drawing.Color.DodgerBlue;
            this.label1.Dock = System.Windows.Forms.DockStyle.Top;
            this.label1.Font = new System.Drawing.Font("Verdana", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label1.ForeColor = System.Drawing.Color.White;
            this.label1.Location = new System.Drawing.Point(0, 0);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(288, 18);
            this.label1.TabIndex = 178;
            this.label1.Text = "Selecione o Período";
            this.label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            // 
            // radioDia
            // 
            this.radioDia.AutoSize = true;
            this.radioDia.BackColor = System.Drawing.Color.Transparent;
            this.radioDia.Checked = true;
            this.radioDia.Font = new System.Drawing.Font("Verdana", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.radioDia.ForeColor = System.Drawing.Color.Maroon;
            this.radioDia.Location = new System.Drawing.Point(15, 21);
            this.radioDia.Name = "radioDia";
            this.radioDia.Size = new System.Drawing.Size(65, 17);
            this.radioDia.TabIndex = 179;
            this.radioDia.TabStop = true;
            this.radioDia.Text = "Por dia";
            this.radioDia.UseVisualStyleBackColor = false;
            this.radioDia.CheckedChanged += new System.EventHandler(this.radioPedido_CheckedChanged);
            this.radioDia.Click += new System.EventHandler(this.radioPeriodo_Click);
            // 
            // btnRelatorio
            // 
            this.btnRelatorio.BackgroundImage = ((System.Drawing.Image)(resources.GetObject("btnRelatorio.BackgroundImage")));
            this.btnRelatorio.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch;
            this.btnRelatorio.CorClique = System.Drawing.Color.LightYellow;
            this.btnRelatorio.CorFim = System.Drawing.Color.DodgerBlue;
            this.btnRelatorio.CorFocus = System.Drawing.Color.Bisque;
            this.btnRelatorio.CorHover = System.Drawing.Color.LightCoral;
            this.btnRelatorio.CorInicio = System.Drawing.Color.DodgerBlue;
            this.btnRelatorio.CorPadrao = System.Drawing.Color.DodgerBlue;
            this.btnRelatorio.Degrade = true;
            this.btnRelatorio.Font = new System.Drawing.Font("Verdana", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.btnRelatorio.ForeColor = System.Drawing.Color.White;
            this.btnRelatorio.Image = ((System.Drawing.Image)(resources.GetObject("btnRelatorio.Image")));
            this.btnRelatorio.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft;
            this.btnRelatorio.Location = new System.Drawing.Point(141, 251);
            this.btnRelatorio.Name = "btnRelatorio";
            this.btnRelatorio.Size = new System.Drawing.Size(166, 43);
            this.btnRelatorio.TabIndex = 248;
            this.btnRelatorio.Text = "Imprimir Relatório";
            this.btnRelatorio.TextAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.btnRelatorio.UseVisualStyleBackColor = true;
            this.btnRelatorio.Click += new System.EventHandler(this.btnRelatorio_Click);
            // 
            // ckPIX
            // 
            this.ckPIX.AutoSize = true;
            this.ckPIX.Font = new System.Drawing.Font("Verdana", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.ckPIX.ForeColor = System.Drawing.Color.DodgerBlue;
            this.ckPIX.Location = new System.Drawing.Point(9, 162);
            this.ckPIX.Name = "ckPIX";
            this.ckPIX.Size = new System.Drawing.Size(46, 17);
            this.ckPIX.TabIndex = 22;
            this.ckPIX.Text = "PIX";
            this.ckPIX.UseVisualStyleBackColor = true;
            this.ckPIX.CheckedChanged += new System.EventHandler(this.ckDinheiro_CheckedChanged);
            this.ckPIX.Click += new System.EventHandler(this.ckPIX_Click);
            // 
            // Ge_37_00
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.ClientSize = new System.Drawing.Size(478, 302);
            this.Color2 = System.Drawing.Color.White;
            this.Controls.Add(this.btnRelatorio);
            this.Controls.Add(this.panel8);
            this.Controls.Add(this.panel7);
            this.Controls.Add(this.panel6);
            this.Controls.Add(this.panelFiltro);
            this.Icon = ((System.Drawing.Icon)(resources.GetObject("$this.Icon")));
            this.MaximizeBox = false;
            this.Name = "Ge_37_00";
            this.Shown += new System.EventHandler(this.Ge_37_00_Shown);
            this.Controls.SetChildIndex(this.painelGradiente_Controles, 0);
            this.Controls.SetChildIndex(this.panelFiltro, 0);
            this.Controls.SetChildIndex(this.panel6, 0);
            this.Controls.SetChildIndex(this.panel7, 0);
            this.Controls.SetChildIndex(this.panel8, 0);
            this.Controls.SetChildIndex(this.btnRelatorio, 0);
            this.painelGradiente_Controles.ResumeLayout(false);
            this.painelGradiente_Controles.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.pictureBox_helpControles)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.dts3)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.dts4)).EndInit();
            this.panel1.ResumeLayout(false);
            this.panel1.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.dts1)).EndInit();
            this.panelFiltro.ResumeLayout(false);
            this.panelFiltro.PerformLayout();
            this.panel10.ResumeLayout(false);
            this.panel10.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.caixa_movimentoBindingSource)).EndInit();
            this.panel3.ResumeLayout(false);
            this.panel3.PerformLayout();
            this.panel6.ResumeLayout(false);
            this.panel6.PerformLayout();
            this.panel7.ResumeLayout(false);
            this.panel8.ResumeLayout(false);
            this.panel8.PerformLayout();
            this.ResumeLayout(false);

        }

        #endregion

    }
}
