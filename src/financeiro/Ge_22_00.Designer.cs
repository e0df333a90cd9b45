namespace financeiro
{
    partial class Ge_22_00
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
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(Ge_22_00));
            System.Windows.Forms.DataGridViewCellStyle dataGridViewCellStyle1 = new System.Windows.Forms.DataGridViewCellStyle();
            System.Windows.Forms.DataGridViewCellStyle dataGridViewCellStyle2 = new System.Windows.Forms.DataGridViewCellStyle();
            System.Windows.Forms.DataGridViewCellStyle dataGridViewCellStyle3 = new System.Windows.Forms.DataGridViewCellStyle();
            System.Windows.Forms.DataGridViewCellStyle dataGridViewCellStyle4 = new System.Windows.Forms.DataGridViewCellStyle();
            System.Windows.Forms.DataGridViewCellStyle dataGridViewCellStyle5 = new System.Windows.Forms.DataGridViewCellStyle();
            System.Windows.Forms.DataGridViewCellStyle dataGridViewCellStyle6 = new System.Windows.Forms.DataGridViewCellStyle();
            System.Windows.Forms.DataGridViewCellStyle dataGridViewCellStyle7 = new System.Windows.Forms.DataGridViewCellStyle();
            System.Windows.Forms.DataGridViewCellStyle dataGridViewCellStyle8 = new System.Windows.Forms.DataGridViewCellStyle();
            System.Windows.Forms.DataGridViewCellStyle dataGridViewCellStyle9 = new System.Windows.Forms.DataGridViewCellStyle();
            this.ds = new System.Data.DataSet();
            this.dsPedido = new System.Data.DataTable();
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
            this.dsPedidosBindingSource = new System.Windows.Forms.BindingSource(this.components);
            this.pedidoBindingSource = new System.Windows.Forms.BindingSource(this.components);
            this.dts4 = new dataset.dts4();
            this.txtFator = new System.Windows.Forms.MaskedTextBox();
            this.btnPedido = new Meus_Controles.Button_2();
            this.txtPedido = new System.Windows.Forms.MaskedTextBox();
            this.btnInserir = new Meus_Controles.Button_2();
            this.grid31 = new Meus_Controles.Grid3();
            this.pedidoDataGridViewTextBoxColumn = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.nota = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.emissaoDataGridViewTextBoxColumn = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.itensDataGridViewTextBoxColumn = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.situacaoDataGridViewCheckBoxColumn = new System.Windows.Forms.DataGridViewCheckBoxColumn();
            this.caixaDataGridViewCheckBoxColumn = new System.Windows.Forms.DataGridViewCheckBoxColumn();
            this.fator = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.total_pedido = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.tipo = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.toolStrip1 = new System.Windows.Forms.ToolStrip();
            this.btnAgrupar = new System.Windows.Forms.ToolStripButton();
            this.panel1 = new System.Windows.Forms.Panel();
            this.label1 = new System.Windows.Forms.Label();
            this.panel2 = new System.Windows.Forms.Panel();
            this.label2 = new System.Windows.Forms.Label();
            this.btnRemove = new Meus_Controles.Button_2();
            this.dts3 = new dataset.dts3();
            this.panel3 = new System.Windows.Forms.Panel();
            this.ckConsiderarReq = new System.Windows.Forms.CheckBox();
            this.ckAgrupa = new System.Windows.Forms.CheckBox();
            this.panel4 = new System.Windows.Forms.Panel();
            this.label3 = new System.Windows.Forms.Label();
            this.rbCompra = new System.Windows.Forms.RadioButton();
            this.rbVenda = new System.Windows.Forms.RadioButton();
            this.label4 = new System.Windows.Forms.Label();
            this.lblTotalPedidos = new System.Windows.Forms.Label();
            this.panel5 = new System.Windows.Forms.Panel();
            this.rbPedidoOriginal = new System.Windows.Forms.RadioButton();
            this.label5 = new System.Windows.Forms.Label();
            this.rbNota = new System.Windows.Forms.RadioButton();
            this.rbPedido = new System.Windows.Forms.RadioButton();
            this.label40 = new System.Windows.Forms.Label();
            this.label41 = new System.Windows.Forms.Label();
            this.panel6 = new System.Windows.Forms.Panel();
            this.label6 = new System.Windows.Forms.Label();
            this.txtRepetir = new System.Windows.Forms.MaskedTextBox();
            this.tbrCFOP = new System.Windows.Forms.ToolStripButton();
            this.pnCFOP = new System.Windows.Forms.Panel();
            this.label7 = new System.Windows.Forms.Label();
            this.dtCFOPs = new System.Data.DataTable();
            this.panel8 = new System.Windows.Forms.Panel();
            this.btnAddCFOP = new Meus_Controles.BotaoGrad2(this.components);
            this.txtAddCFOP = new System.Windows.Forms.TextBox();
            this.gridCFOP = new Meus_Controles.Grid3();
            this.bsCFOPs = new System.Windows.Forms.BindingSource(this.components);
            this.dataColumn12 = new System.Data.DataColumn();
            this.picFecharCFOP = new System.Windows.Forms.PictureBox();
            this.colRemCFOP = new System.Windows.Forms.DataGridViewImageColumn();
            this.cfopDataGridViewTextBoxColumn = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.painelGradiente_Controles.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.pictureBox_helpControles)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.ds)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.dsPedido)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.dsPedidosBindingSource)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.pedidoBindingSource)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.dts4)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.grid31)).BeginInit();
            this.toolStrip1.SuspendLayout();
            this.panel1.SuspendLayout();
            this.panel2.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.dts3)).BeginInit();
            this.panel3.SuspendLayout();
            this.panel4.SuspendLayout();
            this.panel5.SuspendLayout();
            this.panel6.SuspendLayout();
            this.pnCFOP.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.dtCFOPs)).BeginInit();
            this.panel8.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.gridCFOP)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.bsCFOPs)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.picFecharCFOP)).BeginInit();
            this.SuspendLayout();
            // 
            // painelGradiente_Controles
            // 
            this.painelGradiente_Controles.BackgroundImage = ((System.Drawing.Image)(resources.GetObject("painelGradiente_Controles.BackgroundImage")));
            this.painelGradiente_Controles.CorFim = System.Drawing.Color.DodgerBlue;
            this.painelGradiente_Controles.Dock = System.Windows.Forms.DockStyle.Top;
            this.painelGradiente_Controles.Location = new System.Drawing.Point(0, 0);
            this.painelGradiente_Controles.Size = new System.Drawing.Size(712, 38);
            // 
            // pictureBox_helpControles
            // 
            this.pictureBox_helpControles.Location = new System.Drawing.Point(605, 3);
            this.pictureBox_helpControles.Click += new System.EventHandler(this.pictureBox_helpControles_Click);
            // 
            // label_Controles
            // 
            this.label_Controles.Size = new System.Drawing.Size(234, 18);
            this.label_Controles.Text = "AGRUPAMENTO DE PEDIDOS/NOTA";
            // 
            // checkBox_controles
            // 
            this.checkBox_controles.Location = new System.Drawing.Point(550, 12);
            this.checkBox_controles.Visible = false;
            // 
            // ds
            // 
            this.ds.DataSetName = "NewDataSet";
            this.ds.Tables.AddRange(new System.Data.DataTable[] {
            this.dsPedido,
            this.dtCFOPs});
            // 
            // dsPedido
            // 
            this.dsPedido.Columns.AddRange(new System.Data.DataColumn[] {
            this.dataColumn1,
            this.dataColumn2,
            this.dataColumn3,
            this.dataColumn4,
            this.dataColumn5,
            this.dataColumn6,
            this.dataColumn7,
            this.dataColumn8,
            this.dataColumn9,
            this.dataColumn10,
            this.dataColumn11});
            this.dsPedido.TableName = "dsPedido";
            // 
            // dataColumn1
            // 
            this.dataColumn1.ColumnName = "pedido";
            this.dataColumn1.DataType = typeof(int);
            // 
            // dataColumn2
            // 
            this.dataColumn2.ColumnName = "emissao";
            this.dataColumn2.DataType = typeof(System.DateTime);
            // 
            // dataColumn3
            // 
            this.dataColumn3.ColumnName = "itens";
            this.dataColumn3.DataType = typeof(int);
            // 
            // dataColumn4
            // 
            this.dataColumn4.ColumnName = "situacao";
            this.dataColumn4.DataType = typeof(bool);
            // 
            // dataColumn5
            // 
            this.dataColumn5.ColumnName = "caixa";
            this.dataColumn5.DataType = typeof(bool);
            // 
            // dataColumn6
            // 
            this.dataColumn6.ColumnName = "fator";
            this.dataColumn6.DataType = typeof(int);
            // 
            // dataColumn7
            // 
            this.dataColumn7.ColumnName = "total_pedido";
            this.dataColumn7.DataType = typeof(double);
            // 
            // dataColumn8
            // 
            this.dataColumn8.ColumnName = "nota";
            this.dataColumn8.DataType = typeof(int);
            // 
            // dataColumn9
            // 
            this.dataColumn9.ColumnName = "cliente_id";
            this.dataColumn9.DataType = typeof(int);
            // 
            // dataColumn10
            // 
            this.dataColumn10.ColumnName = "tipo";
            this.dataColumn10.DataType = typeof(int);
            // 
            // dataColumn11
            // 
            this.dataColumn11.ColumnName = "pedido_original";
            // 
            // dsPedidosBindingSource
            // 
            this.dsPedidosBindingSource.DataMember = "dsPedido";
            this.dsPedidosBindingSource.DataSource = this.ds;
            // 
            // pedidoBindingSource
            // 
            this.pedidoBindingSource.DataMember = "pedido";
            this.pedidoBindingSource.DataSource = this.dts4;
            // 
            // dts4
            // 
            this.dts4.DataSetName = "dts4";
            this.dts4.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema;
            // 
            // txtFator
            // 
            this.txtFator.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.txtFator.Font = new System.Drawing.Font("Verdana", 8.25F, System.Drawing.FontStyle.Bold);
            this.txtFator.ForeColor = System.Drawing.Color.Navy;
            this.txtFator.Location = new System.Drawing.Point(3, 25);
            this.txtFator.Mask = "999";
            this.txtFator.Name = "txtFator";
            this.txtFator.Size = new System.Drawing.Size(42, 21);
            this.txtFator.TabIndex = 3;
            this.txtFator.Text = "1";
            // 
            // btnPedido
            // 
            this.btnPedido.AdjustImageLocation = new System.Drawing.Point(0, 0);
            this.btnPedido.BackColor = System.Drawing.Color.Transparent;
            this.btnPedido.Font = new System.Drawing.Font("Tahoma", 8.25F);
            this.btnPedido.Image = ((System.Drawing.Image)(resources.GetObject("btnPedido.Image")));
            this.btnPedido.Location = new System.Drawing.Point(6, 22);
            this.btnPedido.Name = "btnPedido";
            this.btnPedido.PressedButton = false;
            this.btnPedido.Size = new System.Drawing.Size(23, 25);
            this.btnPedido.TabIndex = 4;
            this.btnPedido.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            this.btnPedido.Click += new System.EventHandler(this.btnPedido_Click);
            // 
            // txtPedido
            // 
            this.txtPedido.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.txtPedido.Font = new System.Drawing.Font("Verdana", 8.25F, System.Drawing.FontStyle.Bold);
            this.txtPedido.ForeColor = System.Drawing.Color.Navy;
            this.txtPedido.Location = new System.Drawing.Point(35, 26);
            this.txtPedido.Mask = "9999999";
            this.txtPedido.Name = "txtPedido";
            this.txtPedido.Size = new System.Drawing.Size(65, 21);
            this.txtPedido.TabIndex = 6;
            this.txtPedido.Text = "0";
            this.txtPedido.PreviewKeyDown += new System.Windows.Forms.PreviewKeyDownEventHandler(this.txtPedido_PreviewKeyDown);
            // 
            // btnInserir
            // 
            this.btnInserir.AdjustImageLocation = new System.Drawing.Point(0, 0);
            this.btnInserir.BackColor = System.Drawing.Color.Transparent;
            this.btnInserir.Font = new System.Drawing.Font("Verdana", 8.25F, System.Drawing.FontStyle.Bold);
            this.btnInserir.Image = ((System.Drawing.Image)(resources.GetObject("btnInserir.Image")));
            this.btnInserir.ImageAlign = System.Drawing.ContentAlignment.TopCenter;
            this.btnInserir.Location = new System.Drawing.Point(557, 53);
            this.btnInserir.Name = "btnInserir";
            this.btnInserir.PressedButton = false;
            this.btnInserir.Size = new System.Drawing.Size(72, 59);
            this.btnInserir.TabIndex = 5;
            this.btnInserir.Text = "Inserir";
            this.btnInserir.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            this.btnInserir.Click += new System.EventHandler(this.btnInserir_Click);
            // 
            // grid31
            // 
            this.grid31.AllowUserToAddRows = false;
            this.grid31.AllowUserToDeleteRows = false;
            this.grid31.AlternateRowColor = System.Drawing.Color.AliceBlue;
            dataGridViewCellStyle1.BackColor = System.Drawing.Color.AliceBlue;
            this.grid31.AlternatingRowsDefaultCellStyle = dataGridViewCellStyle1;
            this.grid31.AutoGenerateColumns = false;
            this.grid31.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill;
            this.grid31.BackgroundColor = System.Drawing.Color.Gainsboro;
            this.grid31.BorderStyle = System.Windows.Forms.BorderStyle.None;
            this.grid31.ColumnHeaderCor_Final = System.Drawing.Color.Lavender;
            this.grid31.ColumnHeaderCor_Inicial = System.Drawing.Color.DodgerBlue;
            this.grid31.ColumnHeaderForeColor = System.Drawing.Color.White;
            dataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter;
            dataGridViewCellStyle2.BackColor = System.Drawing.Color.DeepSkyBlue;
            dataGridViewCellStyle2.Font = new System.Drawing.Font("Verdana", 8.25F, System.Drawing.FontStyle.Bold);
            dataGridViewCellStyle2.ForeColor = System.Drawing.Color.White;
            dataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight;
            dataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText;
            dataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.True;
            this.grid31.ColumnHeadersDefaultCellStyle = dataGridViewCellStyle2;
            this.grid31.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize;
            this.grid31.Columns.AddRange(new System.Windows.Forms.DataGridViewColumn[] {
            this.pedidoDataGridViewTextBoxColumn,
            this.nota,
            this.emissaoDataGridViewTextBoxColumn,
            this.itensDataGridViewTextBoxColumn,
            this.situacaoDataGridViewCheckBoxColumn,
            this.caixaDataGridViewCheckBoxColumn,
            this.fator,
            this.total_pedido,
            this.tipo});
            this.grid31.colunas_decimais = null;
            this.grid31.colunas_numerico = null;
            this.grid31.DataSource = this.dsPedidosBindingSource;
            dataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft;
            dataGridViewCellStyle3.BackColor = System.Drawing.Color.White;
            dataGridViewCellStyle3.Font = new System.Drawing.Font("Verdana", 8.25F);
            dataGridViewCellStyle3.ForeColor = System.Drawing.Color.Navy;
            dataGridViewCellStyle3.SelectionBackColor = System.Drawing.Color.DeepSkyBlue;
            dataGridViewCellStyle3.SelectionForeColor = System.Drawing.Color.White;
            dataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.False;
            this.grid31.DefaultCellStyle = dataGridViewCellStyle3;
            this.grid31.EnableHeadersVisualStyles = false;
            this.grid31.GridColor = System.Drawing.Color.DodgerBlue;
            this.grid31.Location = new System.Drawing.Point(8, 141);
            this.grid31.Name = "grid31";
            this.grid31.RowHeaderCor_Final = System.Drawing.Color.DodgerBlue;
            this.grid31.RowHeaderCor_Inicial = System.Drawing.Color.Lavender;
            dataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft;
            dataGridViewCellStyle4.BackColor = System.Drawing.Color.DeepSkyBlue;
            dataGridViewCellStyle4.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F);
            dataGridViewCellStyle4.ForeColor = System.Drawing.Color.White;
            dataGridViewCellStyle4.SelectionBackColor = System.Drawing.Color.DeepSkyBlue;
            dataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText;
            dataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.True;
            this.grid31.RowHeadersDefaultCellStyle = dataGridViewCellStyle4;
            this.grid31.RowHeadersWidth = 23;
            this.grid31.Size = new System.Drawing.Size(699, 166);
            this.grid31.TabIndex = 7;
            this.grid31.texto_maiusculo = true;
            // 
            // pedidoDataGridViewTextBoxColumn
            // 
            this.pedidoDataGridViewTextBoxColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill;
            this.pedidoDataGridViewTextBoxColumn.DataPropertyName = "pedido";
            this.pedidoDataGridViewTextBoxColumn.FillWeight = 70F;
            this.pedidoDataGridViewTextBoxColumn.HeaderText = "Pedido";
            this.pedidoDataGridViewTextBoxColumn.Name = "pedidoDataGridViewTextBoxColumn";
            this.pedidoDataGridViewTextBoxColumn.ReadOnly = true;
            // 
            // nota
            // 
            this.nota.DataPropertyName = "nota";
            this.nota.FillWeight = 70F;
            this.nota.HeaderText = "Nota";
            this.nota.Name = "nota";
            this.nota.ReadOnly = true;
            // 
            // emissaoDataGridViewTextBoxColumn
            // 
            this.emissaoDataGridViewTextBoxColumn.DataPropertyName = "emissao";
            this.emissaoDataGridViewTextBoxColumn.HeaderText = "Emissao";
            this.emissaoDataGridViewTextBoxColumn.Name = "emissaoDataGridViewTextBoxColumn";
            this.emissaoDataGridViewTextBoxColumn.ReadOnly = true;
            // 
            // itensDataGridViewTextBoxColumn
            // 
            this.itensDataGridViewTextBoxColumn.DataPropertyName = "itens";
            this.itensDataGridViewTextBoxColumn.FillWeight = 70F;
            this.itensDataGridViewTextBoxColumn.HeaderText = "Itens";
            this.itensDataGridViewTextBoxColumn.Name = "itensDataGridViewTextBoxColumn";
            this.itensDataGridViewTextBoxColumn.ReadOnly = true;
            // 
            // situacaoDataGridViewCheckBoxColumn
            // 
            this.situacaoDataGridViewCheckBoxColumn.DataPropertyName = "situacao";
            this.situacaoDataGridViewCheckBoxColumn.HeaderText = "Situacão";
            this.situacaoDataGridViewCheckBoxColumn.Name = "situacaoDataGridViewCheckBoxColumn";
            this.situacaoDataGridViewCheckBoxColumn.ReadOnly = true;
            // 
            // caixaDataGridViewCheckBoxColumn
            // 
            this.caixaDataGridViewCheckBoxColumn.DataPropertyName = "caixa";
            this.caixaDataGridViewCheckBoxColumn.HeaderText = "Caixa";
            this.caixaDataGridViewCheckBoxColumn.Name = "caixaDataGridViewCheckBoxColumn";
            this.caixaDataGridViewCheckBoxColumn.ReadOnly = true;
            // 
            // fator
            // 
            this.fator.DataPropertyName = "fator";
            this.fator.HeaderText = "Fator";
            this.fator.Name = "fator";
            // 
            // total_pedido
            // 
            this.total_pedido.DataPropertyName = "total_pedido";
            dataGridViewCellStyle5.Format = "N2";
            dataGridViewCellStyle5.NullValue = "0";
            this.total_pedido.DefaultCellStyle = dataGridViewCellStyle5;
            this.total_pedido.HeaderText = "total_pedido";
            this.total_pedido.Name = "total_pedido";
            this.total_pedido.Visible = false;
            // 
            // tipo
            // 
            this.tipo.DataPropertyName = "tipo";
            this.tipo.HeaderText = "tipo";
            this.tipo.Name = "tipo";
            this.tipo.ReadOnly = true;
            this.tipo.Visible = false;
            // 
            // toolStrip1
            // 
            this.toolStrip1.BackColor = System.Drawing.Color.Gainsboro;
            this.toolStrip1.Dock = System.Windows.Forms.DockStyle.Bottom;
            this.toolStrip1.Items.AddRange(new System.Windows.Forms.ToolStripItem[] {
            this.btnAgrupar,
            this.tbrCFOP});
            this.toolStrip1.Location = new System.Drawing.Point(0, 347);
            this.toolStrip1.Name = "toolStrip1";
            this.toolStrip1.Size = new System.Drawing.Size(712, 25);
            this.toolStrip1.TabIndex = 8;
            this.toolStrip1.Text = "toolStrip1";
            // 
            // btnAgrupar
            // 
            this.btnAgrupar.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right;
            this.btnAgrupar.Enabled = false;
            this.btnAgrupar.Font = new System.Drawing.Font("Verdana", 8.25F);
            this.btnAgrupar.ForeColor = System.Drawing.Color.Navy;
            this.btnAgrupar.Image = ((System.Drawing.Image)(resources.GetObject("btnAgrupar.Image")));
            this.btnAgrupar.ImageTransparentColor = System.Drawing.Color.Magenta;
            this.btnAgrupar.Name = "btnAgrupar";
            this.btnAgrupar.Size = new System.Drawing.Size(73, 22);
            this.btnAgrupar.Text = "Agrupar";
            this.btnAgrupar.Click += new System.EventHandler(this.btnAgrupar_Click);
            // 
            // panel1
            // 
            this.panel1.BackColor = System.Drawing.Color.Gainsboro;
            this.panel1.Controls.Add(this.label1);
            this.panel1.Controls.Add(this.txtPedido);
            this.panel1.Controls.Add(this.btnPedido);
            this.panel1.Location = new System.Drawing.Point(104, 48);
            this.panel1.Name = "panel1";
            this.panel1.Size = new System.Drawing.Size(103, 74);
            this.panel1.TabIndex = 9;
            // 
            // label1
            // 
            this.label1.BackColor = System.Drawing.Color.DodgerBlue;
            this.label1.Dock = System.Windows.Forms.DockStyle.Top;
            this.label1.Font = new System.Drawing.Font("Verdana", 8.25F, System.Drawing.FontStyle.Bold);
            this.label1.ForeColor = System.Drawing.Color.White;
            this.label1.Location = new System.Drawing.Point(0, 0);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(103, 13);
            this.label1.TabIndex = 12;
            this.label1.Text = "Nº Pedido";
            this.label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            // 
            // panel2
            // 
            this.panel2.BackColor = System.Drawing.Color.Gainsboro;
            this.panel2.Controls.Add(this.label2);
            this.panel2.Controls.Add(this.txtFator);
            this.panel2.Location = new System.Drawing.Point(213, 48);
            this.panel2.Name = "panel2";
            this.panel2.Size = new System.Drawing.Size(53, 74);
            this.panel2.TabIndex = 10;
            // 
            // label2
            // 
            this.label2.BackColor = System.Drawing.Color.DodgerBlue;
            this.label2.Dock = System.Windows.Forms.DockStyle.Top;
            this.label2.Font = new System.Drawing.Font("Verdana", 8.25F, System.Drawing.FontStyle.Bold);
            this.label2.ForeColor = System.Drawing.Color.White;
            this.label2.Location = new System.Drawing.Point(0, 0);
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size(53, 13);
            this.label2.TabIndex = 13;
            this.label2.Text = "Fator";
            this.label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            // 
            // btnRemove
            // 
            this.btnRemove.AdjustImageLocation = new System.Drawing.Point(0, 0);
            this.btnRemove.BackColor = System.Drawing.Color.Transparent;
            this.btnRemove.Enabled = false;
            this.btnRemove.Font = new System.Drawing.Font("Verdana", 8.25F, System.Drawing.FontStyle.Bold);
            this.btnRemove.Image = ((System.Drawing.Image)(resources.GetObject("btnRemove.Image")));
            this.btnRemove.ImageAlign = System.Drawing.ContentAlignment.TopCenter;
            this.btnRemove.Location = new System.Drawing.Point(635, 53);
            this.btnRemove.Name = "btnRemove";
            this.btnRemove.PressedButton = false;
            this.btnRemove.Size = new System.Drawing.Size(72, 59);
            this.btnRemove.TabIndex = 14;
            this.btnRemove.Text = "Remover";
            this.btnRemove.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            this.btnRemove.Click += new System.EventHandler(this.btnRemove_Click);
            // 
            // dts3
            // 
            this.dts3.DataSetName = "dts3";
            this.dts3.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema;
            // 
            // panel3
            // 
            this.panel3.BackColor = System.Drawing.Color.Gainsboro;
            this.panel3.Controls.Add(this.ckConsiderarReq);
            this.panel3.Controls.Add(this.ckAgrupa);
            this.panel3.Location = new System.Drawing.Point(439, 61);
            this.panel3.Name = "panel3";
            this.panel3.Size = new System.Drawing.Size(113, 61);
            this.panel3.TabIndex = 11;
            // 
            // ckConsiderarReq
            // 
            this.ckConsiderarReq.AutoSize = true;
            this.ckConsiderarReq.Font = new System.Drawing.Font("Verdana", 8.25F);
            this.ckConsiderarReq.ForeColor = System.Drawing.Color.RoyalBlue;
            this.ckConsiderarReq.Location = new System.Drawing.Point(9, 41);
            this.ckConsiderarReq.Name = "ckConsiderarReq";
            this.ckConsiderarReq.Size = new System.Drawing.Size(89, 17);
            this.ckConsiderarReq.TabIndex = 6;
            this.ckConsiderarReq.Text = "Cons. Req.";
            this.ckConsiderarReq.UseVisualStyleBackColor = true;
            // 
            // ckAgrupa
            // 
            this.ckAgrupa.Font = new System.Drawing.Font("Verdana", 8.25F);
            this.ckAgrupa.ForeColor = System.Drawing.Color.RoyalBlue;
            this.ckAgrupa.Location = new System.Drawing.Point(9, 4);
            this.ckAgrupa.Name = "ckAgrupa";
            this.ckAgrupa.Size = new System.Drawing.Size(99, 32);
            this.ckAgrupa.TabIndex = 5;
            this.ckAgrupa.Text = "Agrupa itens repetidos";
            this.ckAgrupa.UseVisualStyleBackColor = true;
            // 
            // panel4
            // 
            this.panel4.BackColor = System.Drawing.Color.Gainsboro;
            this.panel4.Controls.Add(this.label3);
            this.panel4.Controls.Add(this.rbCompra);
            this.panel4.Controls.Add(this.rbVenda);
            this.panel4.Location = new System.Drawing.Point(338, 48);
            this.panel4.Name = "panel4";
            this.panel4.Size = new System.Drawing.Size(104, 74);
            this.panel4.TabIndex = 15;
            // 
            // label3
            // 
            this.label3.BackColor = System.Drawing.Color.DodgerBlue;
            this.label3.Dock = System.Windows.Forms.DockStyle.Top;
            this.label3.Font = new System.Drawing.Font("Verdana", 8.25F, System.Drawing.FontStyle.Bold);
            this.label3.ForeColor = System.Drawing.Color.White;
            this.label3.Location = new System.Drawing.Point(0, 0);
            this.label3.Name = "label3";
            this.label3.Size = new System.Drawing.Size(104, 13);
            this.label3.TabIndex = 16;
            this.label3.Text = "Pedido";
            this.label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            // 
            // rbCompra
            // 
            this.rbCompra.AutoSize = true;
            this.rbCompra.Font = new System.Drawing.Font("Verdana", 8.25F);
            this.rbCompra.ForeColor = System.Drawing.Color.RoyalBlue;
            this.rbCompra.Location = new System.Drawing.Point(12, 33);
            this.rbCompra.Name = "rbCompra";
            this.rbCompra.Size = new System.Drawing.Size(71, 17);
            this.rbCompra.TabIndex = 1;
            this.rbCompra.Text = "Compra";
            this.rbCompra.UseVisualStyleBackColor = true;
            // 
            // rbVenda
            // 
            this.rbVenda.AutoSize = true;
            this.rbVenda.Checked = true;
            this.rbVenda.Font = new System.Drawing.Font("Verdana", 8.25F);
            this.rbVenda.ForeColor = System.Drawing.Color.RoyalBlue;
            this.rbVenda.Location = new System.Drawing.Point(12, 16);
            this.rbVenda.Name = "rbVenda";
            this.rbVenda.Size = new System.Drawing.Size(60, 17);
            this.rbVenda.TabIndex = 0;
            this.rbVenda.TabStop = true;
            this.rbVenda.Text = "Venda";
            this.rbVenda.UseVisualStyleBackColor = true;
            this.rbVenda.Click += new System.EventHandler(this.rbVenda_Click);
            // 
            // label4
            // 
            this.label4.AutoSize = true;
            this.label4.BackColor = System.Drawing.Color.Transparent;
            this.label4.Font = new System.Drawing.Font("Verdana", 8.25F, System.Drawing.FontStyle.Bold);
            this.label4.ForeColor = System.Drawing.Color.RoyalBlue;
            this.label4.Location = new System.Drawing.Point(510, 321);
            this.label4.Name = "label4";
            this.label4.Size = new System.Drawing.Size(95, 13);
            this.label4.TabIndex = 17;
            this.label4.Text = "Total Pedidos";
            // 
            // lblTotalPedidos
            // 
            this.lblTotalPedidos.BackColor = System.Drawing.Color.Transparent;
            this.lblTotalPedidos.Font = new System.Drawing.Font("Verdana", 8.25F, System.Drawing.FontStyle.Bold);
            this.lblTotalPedidos.ForeColor = System.Drawing.Color.Red;
            this.lblTotalPedidos.Location = new System.Drawing.Point(611, 321);
            this.lblTotalPedidos.Name = "lblTotalPedidos";
            this.lblTotalPedidos.Size = new System.Drawing.Size(95, 13);
            this.lblTotalPedidos.TabIndex = 18;
            this.lblTotalPedidos.Text = "0,00";
            this.lblTotalPedidos.TextAlign = System.Drawing.ContentAlignment.MiddleRight;
            // 
            // panel5
            // 
            this.panel5.BackColor = System.Drawing.Color.Gainsboro;
            this.panel5.Controls.Add(this.rbPedidoOriginal);
            this.panel5.Controls.Add(this.label5);
            this.panel5.Controls.Add(this.rbNota);
            this.panel5.Controls.Add(this.rbPedido);
            this.panel5.Location = new System.Drawing.Point(8, 48);
            this.panel5.Name = "panel5";
            this.panel5.Size = new System.Drawing.Size(95, 74);
            this.panel5.TabIndex = 19;
            // 
            // rbPedidoOriginal
            // 
            this.rbPedidoOriginal.AutoSize = true;
            this.rbPedidoOriginal.Font = new System.Drawing.Font("Verdana", 8.25F);
            this.rbPedidoOriginal.ForeColor = System.Drawing.Color.RoyalBlue;
            this.rbPedidoOriginal.Location = new System.Drawing.Point(13, 53);
            this.rbPedidoOriginal.Name = "rbPedidoOriginal";
            this.rbPedidoOriginal.Size = new System.Drawing.Size(82, 17);
            this.rbPedidoOriginal.TabIndex = 17;
            this.rbPedidoOriginal.Text = "Ped. Orig.";
            this.rbPedidoOriginal.UseVisualStyleBackColor = true;
            // 
            // label5
            // 
            this.label5.BackColor = System.Drawing.Color.DodgerBlue;
            this.label5.Dock = System.Windows.Forms.DockStyle.Top;
            this.label5.Font = new System.Drawing.Font("Verdana", 8.25F, System.Drawing.FontStyle.Bold);
            this.label5.ForeColor = System.Drawing.Color.White;
            this.label5.Location = new System.Drawing.Point(0, 0);
            this.label5.Name = "label5";
            this.label5.Size = new System.Drawing.Size(95, 13);
            this.label5.TabIndex = 16;
            this.label5.Text = "Tipo";
            this.label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            // 
            // rbNota
            // 
            this.rbNota.AutoSize = true;
            this.rbNota.Font = new System.Drawing.Font("Verdana", 8.25F);
            this.rbNota.ForeColor = System.Drawing.Color.RoyalBlue;
            this.rbNota.Location = new System.Drawing.Point(13, 34);
            this.rbNota.Name = "rbNota";
            this.rbNota.Size = new System.Drawing.Size(51, 17);
            this.rbNota.TabIndex = 1;
            this.rbNota.Text = "Nota";
            this.rbNota.UseVisualStyleBackColor = true;
            this.rbNota.CheckedChanged += new System.EventHandler(this.rbPedido_CheckedChanged);
            // 
            // rbPedido
            // 
            this.rbPedido.AutoSize = true;
            this.rbPedido.Checked = true;
            this.rbPedido.Font = new System.Drawing.Font("Verdana", 8.25F);
            this.rbPedido.ForeColor = System.Drawing.Color.RoyalBlue;
            this.rbPedido.Location = new System.Drawing.Point(13, 15);
            this.rbPedido.Name = "rbPedido";
            this.rbPedido.Size = new System.Drawing.Size(63, 17);
            this.rbPedido.TabIndex = 0;
            this.rbPedido.TabStop = true;
            this.rbPedido.Text = "Pedido";
            this.rbPedido.UseVisualStyleBackColor = true;
            this.rbPedido.CheckedChanged += new System.EventHandler(this.rbPedido_CheckedChanged);
            // 
            // label40
            // 
            this.label40.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.label40.BackColor = System.Drawing.Color.LightPink;
            this.label40.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D;
            this.label40.Location = new System.Drawing.Point(538, 125);
            this.label40.Name = "label40";
            this.label40.Size = new System.Drawing.Size(14, 13);
            this.label40.TabIndex = 370;
            // 
            // label41
            // 
            this.label41.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.label41.AutoSize = true;
            this.label41.BackColor = System.Drawing.Color.White;
            this.label41.Font = new System.Drawing.Font("Verdana", 8.25F, System.Drawing.FontStyle.Bold);
            this.label41.ForeColor = System.Drawing.Color.DodgerBlue;
            this.label41.Location = new System.Drawing.Point(549, 125);
            this.label41.Name = "label41";
            this.label41.Size = new System.Drawing.Size(157, 13);
            this.label41.TabIndex = 371;
            this.label41.Text = " - Pedido de Devolução";
            // 
            // panel6
            // 
            this.panel6.BackColor = System.Drawing.Color.Gainsboro;
            this.panel6.Controls.Add(this.label6);
            this.panel6.Controls.Add(this.txtRepetir);
            this.panel6.Location = new System.Drawing.Point(272, 48);
            this.panel6.Name = "panel6";
            this.panel6.Size = new System.Drawing.Size(60, 74);
            this.panel6.TabIndex = 372;
            // 
            // label6
            // 
            this.label6.BackColor = System.Drawing.Color.DodgerBlue;
            this.label6.Dock = System.Windows.Forms.DockStyle.Top;
            this.label6.Font = new System.Drawing.Font("Verdana", 8.25F, System.Drawing.FontStyle.Bold);
            this.label6.ForeColor = System.Drawing.Color.White;
            this.label6.Location = new System.Drawing.Point(0, 0);
            this.label6.Name = "label6";
            this.label6.Size = new System.Drawing.Size(60, 13);
            this.label6.TabIndex = 13;
            this.label6.Text = "Repetir";
            this.label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            // 
            // txtRepetir
            // 
            this.txtRepetir.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.txtRepetir.Font = new System.Drawing.Font("Verdana", 8.25F, System.Drawing.FontStyle.Bold);
            this.txtRepetir.ForeColor = System.Drawing.Color.Navy;
            this.txtRepetir.Location = new System.Drawing.Point(3, 25);
            this.txtRepetir.Mask = "999";
            this.txtRepetir.Name = "txtRepetir";
            this.txtRepetir.Size = new System.Drawing.Size(42, 21);
            this.txtRepetir.TabIndex = 3;
            this.txtRepetir.Text = "1";
            // 
            // tbrCFOP
            // 
            this.tbrCFOP.Font = new System.Drawing.Font("Segoe UI", 9F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.tbrCFOP.ForeColor = System.Drawing.Color.RoyalBlue;
            this.tbrCFOP.Image = ((System.Drawing.Image)(resources.GetObject("tbrCFOP.Image")));
            this.tbrCFOP.ImageTransparentColor = System.Drawing.Color.Magenta;
            this.tbrCFOP.Name = "tbrCFOP";
            this.tbrCFOP.Size = new System.Drawing.Size(56, 22);
            this.tbrCFOP.Text = "CFOP";
            this.tbrCFOP.Click += new System.EventHandler(this.tbrCFOP_Click);
            // 
            // pnCFOP
            // 
            this.pnCFOP.BackColor = System.Drawing.Color.Gainsboro;
            this.pnCFOP.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.pnCFOP.Controls.Add(this.picFecharCFOP);
            this.pnCFOP.Controls.Add(this.gridCFOP);
            this.pnCFOP.Controls.Add(this.panel8);
            this.pnCFOP.Controls.Add(this.label7);
            this.pnCFOP.Location = new System.Drawing.Point(89, 179);
            this.pnCFOP.Name = "pnCFOP";
            this.pnCFOP.Size = new System.Drawing.Size(258, 160);
            this.pnCFOP.TabIndex = 373;
            this.pnCFOP.Visible = false;
            // 
            // label7
            // 
            this.label7.BackColor = System.Drawing.Color.DodgerBlue;
            this.label7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.label7.Dock = System.Windows.Forms.DockStyle.Top;
            this.label7.Font = new System.Drawing.Font("Verdana", 8.25F, System.Drawing.FontStyle.Bold);
            this.label7.ForeColor = System.Drawing.Color.White;
            this.label7.Location = new System.Drawing.Point(0, 0);
            this.label7.Name = "label7";
            this.label7.Size = new System.Drawing.Size(256, 19);
            this.label7.TabIndex = 16;
            this.label7.Text = "CFOPS a desconsiderar";
            this.label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // dtCFOPs
            // 
            this.dtCFOPs.Columns.AddRange(new System.Data.DataColumn[] {
            this.dataColumn12});
            this.dtCFOPs.TableName = "dtCFOPs";
            // 
            // panel8
            // 
            this.panel8.Controls.Add(this.txtAddCFOP);
            this.panel8.Controls.Add(this.btnAddCFOP);
            this.panel8.Dock = System.Windows.Forms.DockStyle.Top;
            this.panel8.Location = new System.Drawing.Point(0, 19);
            this.panel8.Name = "panel8";
            this.panel8.Size = new System.Drawing.Size(256, 22);
            this.panel8.TabIndex = 18;
            // 
            // btnAddCFOP
            // 
            this.btnAddCFOP.BackgroundImage = ((System.Drawing.Image)(resources.GetObject("btnAddCFOP.BackgroundImage")));
            this.btnAddCFOP.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch;
            this.btnAddCFOP.CorClique = System.Drawing.Color.Gold;
            this.btnAddCFOP.CorFim = System.Drawing.Color.DodgerBlue;
            this.btnAddCFOP.CorFocus = System.Drawing.Color.Bisque;
            this.btnAddCFOP.CorHover = System.Drawing.Color.FromArgb(((int)(((byte)(128)))), ((int)(((byte)(255)))), ((int)(((byte)(128)))));
            this.btnAddCFOP.CorInicio = System.Drawing.Color.DodgerBlue;
            this.btnAddCFOP.CorPadrao = System.Drawing.Color.DodgerBlue;
            this.btnAddCFOP.Cursor = System.Windows.Forms.Cursors.Hand;
            this.btnAddCFOP.Degrade = true;
            this.btnAddCFOP.Dock = System.Windows.Forms.DockStyle.Right;
            this.btnAddCFOP.FlatAppearance.BorderColor = System.Drawing.Color.White;
            this.btnAddCFOP.FlatAppearance.BorderSize = 0;
            this.btnAddCFOP.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.btnAddCFOP.Font = new System.Drawing.Font("Verdana", 8.25F);
            this.btnAddCFOP.ForeColor = System.Drawing.Color.White;
            this.btnAddCFOP.Image = ((System.Drawing.Image)(resources.GetObject("btnAddCFOP.Image")));
            this.btnAddCFOP.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft;
            this.btnAddCFOP.Location = new System.Drawing.Point(232, 0);
            this.btnAddCFOP.Name = "btnAddCFOP";
            this.btnAddCFOP.Size = new System.Drawing.Size(24, 22);
            this.btnAddCFOP.TabIndex = 501;
            this.btnAddCFOP.UseVisualStyleBackColor = true;
            this.btnAddCFOP.Click += new System.EventHandler(this.btnAddCFOP_Click);
            // 
            // txtAddCFOP
            // 
            this.txtAddCFOP.Dock = System.Windows.Forms.DockStyle.Fill;
            this.txtAddCFOP.Location = new System.Drawing.Point(0, 0);
            this.txtAddCFOP.MaxLength = 4;
            this.txtAddCFOP.Name = "txtAddCFOP";
            this.txtAddCFOP.Size = new System.Drawing.Size(232, 20);
            this.txtAddCFOP.TabIndex = 502;
            // 
            // gridCFOP
            // 
            this.gridCFOP.AllowUserToAddRows = false;
            this.gridCFOP.AllowUserToDeleteRows = false;
            this.gridCFOP.AlternateRowColor = System.Drawing.Color.AliceBlue;
            dataGridViewCellStyle6.BackColor = System.Drawing.Color.AliceBlue;
            this.gridCFOP.AlternatingRowsDefaultCellStyle = dataGridViewCellStyle6;
            this.gridCFOP.AutoGenerateColumns = false;
            this.gridCFOP.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill;
            this.gridCFOP.BackgroundColor = System.Drawing.Color.Gainsboro;
            this.gridCFOP.BorderStyle = System.Windows.Forms.BorderStyle.None;
            this.gridCFOP.ColumnHeaderCor_Final = System.Drawing.Color.Lavender;
            this.gridCFOP.ColumnHeaderCor_Inicial = System.Drawing.Color.DodgerBlue;
            this.gridCFOP.ColumnHeaderForeColor = System.Drawing.Color.White;
            dataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter;
            dataGridViewCellStyle7.BackColor = System.Drawing.Color.DeepSkyBlue;
            dataGridViewCellStyle7.Font = new System.Drawing.Font("Verdana", 8.25F, System.Drawing.FontStyle.Bold);
            dataGridViewCellStyle7.ForeColor = System.Drawing.Color.White;
            dataGridViewCellStyle7.SelectionBackColor = System.Drawing.SystemColors.Highlight;
            dataGridViewCellStyle7.SelectionForeColor = System.Drawing.SystemColors.HighlightText;
            dataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.True;
            this.gridCFOP.ColumnHeadersDefaultCellStyle = dataGridViewCellStyle7;
            this.gridCFOP.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize;
            this.gridCFOP.Columns.AddRange(new System.Windows.Forms.DataGridViewColumn[] {
            this.colRemCFOP,
            this.cfopDataGridViewTextBoxColumn});
            this.gridCFOP.colunas_decimais = null;
            this.gridCFOP.colunas_numerico = null;
            this.gridCFOP.DataSource = this.bsCFOPs;
            dataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft;
            dataGridViewCellStyle8.BackColor = System.Drawing.Color.White;
            dataGridViewCellStyle8.Font = new System.Drawing.Font("Verdana", 8.25F);
            dataGridViewCellStyle8.ForeColor = System.Drawing.Color.Navy;
            dataGridViewCellStyle8.SelectionBackColor = System.Drawing.Color.DeepSkyBlue;
            dataGridViewCellStyle8.SelectionForeColor = System.Drawing.Color.White;
            dataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.False;
            this.gridCFOP.DefaultCellStyle = dataGridViewCellStyle8;
            this.gridCFOP.Dock = System.Windows.Forms.DockStyle.Fill;
            this.gridCFOP.EnableHeadersVisualStyles = false;
            this.gridCFOP.GridColor = System.Drawing.Color.DodgerBlue;
            this.gridCFOP.Location = new System.Drawing.Point(0, 41);
            this.gridCFOP.Name = "gridCFOP";
            this.gridCFOP.RowHeaderCor_Final = System.Drawing.Color.DodgerBlue;
            this.gridCFOP.RowHeaderCor_Inicial = System.Drawing.Color.Lavender;
            dataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft;
            dataGridViewCellStyle9.BackColor = System.Drawing.Color.DeepSkyBlue;
            dataGridViewCellStyle9.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F);
            dataGridViewCellStyle9.ForeColor = System.Drawing.Color.White;
            dataGridViewCellStyle9.SelectionBackColor = System.Drawing.Color.DeepSkyBlue;
            dataGridViewCellStyle9.SelectionForeColor = System.Drawing.SystemColors.HighlightText;
            dataGridViewCellStyle9.WrapMode = System.Windows.Forms.DataGridViewTriState.True;
            this.gridCFOP.RowHeadersDefaultCellStyle = dataGridViewCellStyle9;
            this.gridCFOP.RowHeadersWidth = 23;
            this.gridCFOP.Size = new System.Drawing.Size(256, 117);
            this.gridCFOP.TabIndex = 20;
            this.gridCFOP.texto_maiusculo = true;
            this.gridCFOP.CellClick += new System.Windows.Forms.DataGridViewCellEventHandler(this.gridCFOP_CellClick);
            // 
            // bsCFOPs
            // 
            this.bsCFOPs.DataMember = "dtCFOPs";
            this.bsCFOPs.DataSource = this.ds;
            // 
            // dataColumn12
            // 
            this.dataColumn12.ColumnName = "cfop";
            // 
            // picFecharCFOP
            // 
            this.picFecharCFOP.BackColor = System.Drawing.Color.Transparent;
            this.picFecharCFOP.Image = ((System.Drawing.Image)(resources.GetObject("picFecharCFOP.Image")));
            this.picFecharCFOP.Location = new System.Drawing.Point(240, 4);
            this.picFecharCFOP.Name = "picFecharCFOP";
            this.picFecharCFOP.Size = new System.Drawing.Size(14, 15);
            this.picFecharCFOP.TabIndex = 201;
            this.picFecharCFOP.TabStop = false;
            this.picFecharCFOP.Click += new System.EventHandler(this.picFecharCFOP_Click);
            // 
            // colRemCFOP
            // 
            this.colRemCFOP.FillWeight = 12.18274F;
            this.colRemCFOP.HeaderText = "";
            this.colRemCFOP.Image = ((System.Drawing.Image)(resources.GetObject("colRemCFOP.Image")));
            this.colRemCFOP.Name = "colRemCFOP";
            this.colRemCFOP.Resizable = System.Windows.Forms.DataGridViewTriState.True;
            this.colRemCFOP.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic;
            // 
            // cfopDataGridViewTextBoxColumn
            // 
            this.cfopDataGridViewTextBoxColumn.DataPropertyName = "cfop";
            this.cfopDataGridViewTextBoxColumn.FillWeight = 107.8173F;
            this.cfopDataGridViewTextBoxColumn.HeaderText = "CFOP";
            this.cfopDataGridViewTextBoxColumn.Name = "cfopDataGridViewTextBoxColumn";
            // 
            // Ge_22_00
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.ClientSize = new System.Drawing.Size(712, 372);
            this.Color2 = System.Drawing.Color.White;
            this.Controls.Add(this.pnCFOP);
            this.Controls.Add(this.panel6);
            this.Controls.Add(this.label40);
            this.Controls.Add(this.label41);
            this.Controls.Add(this.panel5);
            this.Controls.Add(this.lblTotalPedidos);
            this.Controls.Add(this.label4);
            this.Controls.Add(this.panel4);
            this.Controls.Add(this.panel3);
            this.Controls.Add(this.btnRemove);
            this.Controls.Add(this.toolStrip1);
            this.Controls.Add(this.grid31);
            this.Controls.Add(this.btnInserir);
            this.Controls.Add(this.panel1);
            this.Controls.Add(this.panel2);
            this.ForeColor = System.Drawing.Color.Navy;
            this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle;
            this.Icon = ((System.Drawing.Icon)(resources.GetObject("$this.Icon")));
            this.MaximizeBox = false;
            this.Name = "Ge_22_00";
            this.Load += new System.EventHandler(this.Ge_22_00_Load);
            this.Shown += new System.EventHandler(this.Ge_22_00_Shown);
            this.Controls.SetChildIndex(this.panel2, 0);
            this.Controls.SetChildIndex(this.panel1, 0);
            this.Controls.SetChildIndex(this.btnInserir, 0);
            this.Controls.SetChildIndex(this.grid31, 0);
            this.Controls.SetChildIndex(this.toolStrip1, 0);
            this.Controls.SetChildIndex(this.btnRemove, 0);
            this.Controls.SetChildIndex(this.panel3, 0);
            this.Controls.SetChildIndex(this.panel4, 0);
            this.Controls.SetChildIndex(this.label4, 0);
            this.Controls.SetChildIndex(this.lblTotalPedidos, 0);
            this.Controls.SetChildIndex(this.painelGradiente_Controles, 0);
            this.Controls.SetChildIndex(this.panel5, 0);
            this.Controls.SetChildIndex(this.label41, 0);
            this.Controls.SetChildIndex(this.label40, 0);
            this.Controls.SetChildIndex(this.panel6, 0);
            this.Controls.SetChildIndex(this.pnCFOP, 0);
            this.painelGradiente_Controles.ResumeLayout(false);
            this.painelGradiente_Controles.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.pictureBox_helpControles)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.ds)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.dsPedido)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.dsPedidosBindingSource)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.pedidoBindingSource)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.dts4)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.grid31)).EndInit();
            this.toolStrip1.ResumeLayout(false);
            this.toolStrip1.PerformLayout();
            this.panel1.ResumeLayout(false);
            this.panel1.PerformLayout();
            this.panel2.ResumeLayout(false);
            this.panel2.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.dts3)).EndInit();
            this.panel3.ResumeLayout(false);
            this.panel3.PerformLayout();
            this.panel4.ResumeLayout(false);
            this.panel4.PerformLayout();
            this.panel5.ResumeLayout(false);
            this.panel5.PerformLayout();
            this.panel6.ResumeLayout(false);
            this.panel6.PerformLayout();
            this.pnCFOP.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.dtCFOPs)).EndInit();
            this.panel8.ResumeLayout(false);
            this.panel8.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.gridCFOP)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.bsCFOPs)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.picFecharCFOP)).EndInit();
            this.ResumeLayout(false);
            this.PerformLayout();

        }

        #endregion

        private System.Data.DataTable Pedidos;
        private System.Data.DataTable Parametro;
        int Empresa;
        bool abrir;
        public static Ge_22_00 Agrupamento;
        private System.Data.DataSet ds;
        private System.Data.DataTable dsPedido;
        private System.Data.DataColumn dataColumn1;
        private System.Data.DataColumn dataColumn2;
        private System.Data.DataColumn dataColumn3;
        private System.Data.DataColumn dataColumn4;
        private System.Data.DataColumn dataColumn5;
        private System.Data.DataColumn dataColumn6;
        private System.Windows.Forms.BindingSource dsPedidosBindingSource;
        private System.Windows.Forms.BindingSource pedidoBindingSource;
        public System.Windows.Forms.MaskedTextBox txtFator;
        private Meus_Controles.Button_2 btnPedido;
        public System.Windows.Forms.MaskedTextBox txtPedido;
        private Meus_Controles.Grid3 grid31;
        private System.Windows.Forms.ToolStrip toolStrip1;
        private System.Windows.Forms.ToolStripButton btnAgrupar;
        private System.Windows.Forms.Label label1;
        private System.Windows.Forms.Label label2;
        private dataset.dts3 dts3;
        private dataset.dts4 dts4;
        private System.Windows.Forms.CheckBox ckAgrupa;
        private System.Windows.Forms.Label label3;
        public System.Windows.Forms.RadioButton rbCompra;
        public System.Windows.Forms.RadioButton rbVenda;
        private System.Windows.Forms.Label label4;
        private System.Windows.Forms.Label lblTotalPedidos;
        private System.Data.DataColumn dataColumn7;
        private System.Windows.Forms.Label label5;
        public System.Windows.Forms.RadioButton rbNota;
        public System.Windows.Forms.RadioButton rbPedido;
        private System.Data.DataColumn dataColumn8;
        private System.Data.DataColumn dataColumn9;
        public Meus_Controles.Button_2 btnInserir;
        public System.Windows.Forms.Panel panel1;
        public System.Windows.Forms.Panel panel2;
        public Meus_Controles.Button_2 btnRemove;
        public System.Windows.Forms.Panel panel3;
        public System.Windows.Forms.Panel panel4;
        public System.Windows.Forms.Panel panel5;
        private System.Data.DataColumn dataColumn10;
        private System.Windows.Forms.DataGridViewTextBoxColumn pedidoDataGridViewTextBoxColumn;
        private System.Windows.Forms.DataGridViewTextBoxColumn nota;
        private System.Windows.Forms.DataGridViewTextBoxColumn emissaoDataGridViewTextBoxColumn;
        private System.Windows.Forms.DataGridViewTextBoxColumn itensDataGridViewTextBoxColumn;
        private System.Windows.Forms.DataGridViewCheckBoxColumn situacaoDataGridViewCheckBoxColumn;
        private System.Windows.Forms.DataGridViewCheckBoxColumn caixaDataGridViewCheckBoxColumn;
        private System.Windows.Forms.DataGridViewTextBoxColumn fator;
        private System.Windows.Forms.DataGridViewTextBoxColumn total_pedido;
        private System.Windows.Forms.DataGridViewTextBoxColumn tipo;
        private System.Windows.Forms.Label label40;
        private System.Windows.Forms.Label label41;
        public System.Windows.Forms.RadioButton rbPedidoOriginal;
        private System.Data.DataColumn dataColumn11;
        private System.Windows.Forms.CheckBox ckConsiderarReq;
        public System.Windows.Forms.Panel panel6;
        private System.Windows.Forms.Label label6;
        public System.Windows.Forms.MaskedTextBox txtRepetir;
        private System.Windows.Forms.ToolStripButton tbrCFOP;
        public System.Windows.Forms.Panel pnCFOP;
        private System.Windows.Forms.Label label7;
        private System.Data.DataTable dtCFOPs;
        private System.Windows.Forms.Panel panel8;
        private Meus_Controles.Grid3 gridCFOP;
        private System.Windows.Forms.TextBox txtAddCFOP;
        public Meus_Controles.BotaoGrad2 btnAddCFOP;
        private System.Windows.Forms.BindingSource bsCFOPs;
        private System.Data.DataColumn dataColumn12;
        private System.Windows.Forms.PictureBox picFecharCFOP;
        private System.Windows.Forms.DataGridViewImageColumn colRemCFOP;
        private System.Windows.Forms.DataGridViewTextBoxColumn cfopDataGridViewTextBoxColumn;
    }
}
