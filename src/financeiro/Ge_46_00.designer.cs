namespace financeiro
{
    partial class Ge_46_00
    {
        /// <summary>
        /// Variável de designer necessária.
        /// </summary>
        private System.ComponentModel.IContainer components = null;

        /// <summary>
        /// Libere os recursos que estão sendo usados.
        /// </summary>
        /// <param name="disposing">true se for necessário descartar os recursos gerenciados; caso contrário, false.</param>
        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        #region Código gerado pelo Windows Form Designer

        /// <summary>
        /// Método necessário para suporte ao Designer - não modifique 
        /// o conteúdo deste método com o editor de código.
        /// </summary>
        private void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(Ge_46_00));
            System.Windows.Forms.DataGridViewCellStyle dataGridViewCellStyle1 = new System.Windows.Forms.DataGridViewCellStyle();
            System.Windows.Forms.DataGridViewCellStyle dataGridViewCellStyle2 = new System.Windows.Forms.DataGridViewCellStyle();
            System.Windows.Forms.DataGridViewCellStyle dataGridViewCellStyle3 = new System.Windows.Forms.DataGridViewCellStyle();
            System.Windows.Forms.DataGridViewCellStyle dataGridViewCellStyle4 = new System.Windows.Forms.DataGridViewCellStyle();
            System.Windows.Forms.DataGridViewCellStyle dataGridViewCellStyle5 = new System.Windows.Forms.DataGridViewCellStyle();
            System.Windows.Forms.DataGridViewCellStyle dataGridViewCellStyle6 = new System.Windows.Forms.DataGridViewCellStyle();
            System.Windows.Forms.DataGridViewCellStyle dataGridViewCellStyle7 = new System.Windows.Forms.DataGridViewCellStyle();
            System.Windows.Forms.DataGridViewCellStyle dataGridViewCellStyle8 = new System.Windows.Forms.DataGridViewCellStyle();
            System.Windows.Forms.DataGridViewCellStyle dataGridViewCellStyle9 = new System.Windows.Forms.DataGridViewCellStyle();
            System.Windows.Forms.DataGridViewCellStyle dataGridViewCellStyle10 = new System.Windows.Forms.DataGridViewCellStyle();
            System.Windows.Forms.DataGridViewCellStyle dataGridViewCellStyle11 = new System.Windows.Forms.DataGridViewCellStyle();
            System.Windows.Forms.DataGridViewCellStyle dataGridViewCellStyle12 = new System.Windows.Forms.DataGridViewCellStyle();
            System.Windows.Forms.DataGridViewCellStyle dataGridViewCellStyle13 = new System.Windows.Forms.DataGridViewCellStyle();
            System.Windows.Forms.DataGridViewCellStyle dataGridViewCellStyle14 = new System.Windows.Forms.DataGridViewCellStyle();
            this.painelConta = new Meus_Controles.PainelGradiente(this.components);
            this.panel5 = new System.Windows.Forms.Panel();
            this.label10 = new System.Windows.Forms.Label();
            this.button_21 = new Meus_Controles.Button_2();
            this.btnPesquisaConta = new Meus_Controles.Button_2();
            this.combo_sub_conta = new System.Windows.Forms.ComboBox();
            this.dts2 = new dataset.dts2();
            this.combo_conta = new System.Windows.Forms.ComboBox();
            this.dts1 = new dataset.dts1();
            this.label2 = new System.Windows.Forms.Label();
            this.label3 = new System.Windows.Forms.Label();
            this.btnVariasContas = new Meus_Controles.Button_2();
            this.btnUmaConta = new Meus_Controles.Button_2();
            this.toolTip1 = new System.Windows.Forms.ToolTip(this.components);
            this.ckSaldo = new System.Windows.Forms.CheckBox();
            this.dateFinal = new System.Windows.Forms.DateTimePicker();
            this.btnRelatorio = new Meus_Controles.Button_2();
            this.dateInicial = new System.Windows.Forms.DateTimePicker();
            this.btnPadrao = new Meus_Controles.Button_2();
            this.button_23 = new Meus_Controles.Button_2();
            this.radioResumido = new System.Windows.Forms.RadioButton();
            this.radioCompleto = new System.Windows.Forms.RadioButton();
            this.btnLimparLista = new Meus_Controles.Button_2();
            this.comboSubContasAdd = new System.Windows.Forms.ComboBox();
            this.btnDelete = new Meus_Controles.Button_2();
            this.btnAdd = new Meus_Controles.Button_2();
            this.comboContasAdd = new System.Windows.Forms.ComboBox();
            this.btnPContas = new Meus_Controles.Button_2();
            this.btnClose = new Meus_Controles.Button_2();
            this.grid31 = new Meus_Controles.Grid3();
            this.descricao = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.auxiliar = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.ds = new System.Data.DataSet();
            this.dsPesquisa = new System.Data.DataTable();
            this.dsContraPartida = new System.Data.DataTable();
            this.dataColumn1 = new System.Data.DataColumn();
            this.dataColumn2 = new System.Data.DataColumn();
            this.btnFiltro = new Meus_Controles.Button_2();
            this.txtConta = new System.Windows.Forms.TextBox();
            this.button_22 = new Meus_Controles.Button_2();
            this.grid32 = new Meus_Controles.Grid3();
            this.dataDataGridViewTextBoxColumn = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.conta_ = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.complemento = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.dataGridViewTextBoxColumn1 = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.nome_conta = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.valor = new System.Windows.Forms.DataGridViewButtonColumn();
            this.nrocomum = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.id = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.grid33 = new Meus_Controles.Grid3();
            this.nomecontaDataGridViewTextBoxColumn = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.valorDataGridViewTextBoxColumn = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.button_24 = new Meus_Controles.Button_2();
            this.button_25 = new Meus_Controles.Button_2();
            this.button_26 = new Meus_Controles.Button_2();
            this.btnAddAllContas = new Meus_Controles.Button_2();
            this.tabelasitensBindingSource = new System.Windows.Forms.BindingSource(this.components);
            this.dts4 = new dataset.dts4();
            this.correnteBindingSource = new System.Windows.Forms.BindingSource(this.components);
            this.dts3 = new dataset.dts3();
            this.label4 = new System.Windows.Forms.Label();
            this.label5 = new System.Windows.Forms.Label();
            this.panel3 = new System.Windows.Forms.Panel();
            this.panel2 = new System.Windows.Forms.Panel();
            this.panel1 = new System.Windows.Forms.Panel();
            this.painelVarias = new Meus_Controles.PainelGradiente(this.components);
            this.panel4 = new System.Windows.Forms.Panel();
            this.label9 = new System.Windows.Forms.Label();
            this.ListContas = new System.Windows.Forms.ListBox();
            this.ckTodas = new System.Windows.Forms.CheckBox();
            this.label6 = new System.Windows.Forms.Label();
            this.label1 = new System.Windows.Forms.Label();
            this.label7 = new System.Windows.Forms.Label();
            this.label8 = new System.Windows.Forms.Label();
            this.panelPesquisa = new System.Windows.Forms.Panel();
            this.panel6 = new System.Windows.Forms.Panel();
            this.panelRelat = new System.Windows.Forms.Panel();
            this.panelContrapartida = new System.Windows.Forms.Panel();
            this.label12 = new System.Windows.Forms.Label();
            this.lblTotalContra = new System.Windows.Forms.Label();
            this.panel9 = new System.Windows.Forms.Panel();
            this.label11 = new System.Windows.Forms.Label();
            this.txtPesquisa = new System.Windows.Forms.TextBox();
            this.panel8 = new System.Windows.Forms.Panel();
            this.lblConta = new System.Windows.Forms.Label();
            this.rbCompacto = new System.Windows.Forms.RadioButton();
            this.painelGradiente_Controles.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.pictureBox_helpControles)).BeginInit();
            this.painelConta.SuspendLayout();
            this.panel5.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.dts2)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.dts1)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.grid31)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.ds)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.dsPesquisa)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.dsContraPartida)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.grid32)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.grid33)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.tabelasitensBindingSource)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.dts4)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.correnteBindingSource)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.dts3)).BeginInit();
            this.panel3.SuspendLayout();
            this.panel2.SuspendLayout();
            this.panel1.SuspendLayout();
            this.painelVarias.SuspendLayout();
            this.panel4.SuspendLayout();
            this.panelPesquisa.SuspendLayout();
            this.panel6.SuspendLayout();
            this.panelRelat.SuspendLayout();
            this.panelContrapartida.SuspendLayout();
            this.panel9.SuspendLayout();
            this.panel8.SuspendLayout();
            this.SuspendLayout();
            // 
            // painelGradiente_Controles
            // 
            this.painelGradiente_Controles.BackgroundImage = ((System.Drawing.Image)(resources.GetObject("painelGradiente_Controles.BackgroundImage")));
            this.painelGradiente_Controles.CorFim = System.Drawing.Color.DodgerBlue;
            this.painelGradiente_Controles.Dock = System.Windows.Forms.DockStyle.Top;
            this.painelGradiente_Controles.Location = new System.Drawing.Point(0, 0);
            this.painelGradiente_Controles.Size = new System.Drawing.Size(1206, 38);
            // 
            // pictureBox_helpControles
            // 
            this.pictureBox_helpControles.Location = new System.Drawing.Point(647, 1);
            this.pictureBox_helpControles.Visible = false;
            // 
            // label_Controles
            // 
            this.label_Controles.Size = new System.Drawing.Size(139, 18);
            this.label_Controles.Text = "EXTRATO DA CONTA";
            // 
            // checkBox_controles
            // 
            this.checkBox_controles.Location = new System.Drawing.Point(592, 10);
            this.checkBox_controles.Visible = false;
            // 
            // painelConta
            // 
            this.painelConta.BackgroundImage = ((System.Drawing.Image)(resources.GetObject("painelConta.BackgroundImage")));
            this.painelConta.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch;
            this.painelConta.Controls.Add(this.panel5);
            this.painelConta.Controls.Add(this.button_21);
            this.painelConta.Controls.Add(this.btnPesquisaConta);
            this.painelConta.Controls.Add(this.combo_sub_conta);
            this.painelConta.Controls.Add(this.combo_conta);
            this.painelConta.Controls.Add(this.label2);
            this.painelConta.Controls.Add(this.label3);
            this.painelConta.CorFim = System.Drawing.Color.Gainsboro;
            this.painelConta.CorInicio = System.Drawing.Color.Gainsboro;
            this.painelConta.Location = new System.Drawing.Point(8, 84);
            this.painelConta.Name = "painelConta";
            this.painelConta.Size = new System.Drawing.Size(401, 227);
            this.painelConta.TabIndex = 1;
            // 
            // panel5
            // 
            this.panel5.BackColor = System.Drawing.Color.DodgerBlue;
            this.panel5.Controls.Add(this.label10);
            this.panel5.ForeColor = System.Drawing.Color.White;
            this.panel5.Location = new System.Drawing.Point(0, 0);
            this.panel5.Name = "panel5";
            this.panel5.Size = new System.Drawing.Size(403, 25);
            this.panel5.TabIndex = 193;
            // 
            // label10
            // 
            this.label10.AutoSize = true;
            this.label10.BackColor = System.Drawing.Color.Transparent;
            this.label10.Font = new System.Drawing.Font("Verdana", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label10.ForeColor = System.Drawing.Color.White;
            this.label10.Location = new System.Drawing.Point(175, 6);
            this.label10.Name = "label10";
            this.label10.Size = new System.Drawing.Size(77, 13);
            this.label10.TabIndex = 179;
            this.label10.Text = "Uma Conta";
            // 
            // button_21
            // 
            this.button_21.AdjustImageLocation = new System.Drawing.Point(0, 0);
            this.button_21.BackColor = System.Drawing.Color.Transparent;
            this.button_21.Enabled = false;
            this.button_21.Font = new System.Drawing.Font("Tahoma", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.button_21.Image = ((System.Drawing.Image)(resources.GetObject("button_21.Image")));
            this.button_21.Location = new System.Drawing.Point(3, 135);
            this.button_21.Name = "button_21";
            this.button_21.PressedButton = false;
            this.button_21.Size = new System.Drawing.Size(28, 25);
            this.button_21.TabIndex = 172;
            this.button_21.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            this.toolTip1.SetToolTip(this.button_21, "Pesquisa sub-conta pelo nome");
            this.button_21.Click += new System.EventHandler(this.button_21_Click);
            // 
            // btnPesquisaConta
            // 
            this.btnPesquisaConta.AdjustImageLocation = new System.Drawing.Point(0, 0);
            this.btnPesquisaConta.BackColor = System.Drawing.Color.Transparent;
            this.btnPesquisaConta.Font = new System.Drawing.Font("Tahoma", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.btnPesquisaConta.Image = ((System.Drawing.Image)(resources.GetObject("btnPesquisaConta.Image")));
            this.btnPesquisaConta.Location = new System.Drawing.Point(4, 63);
            this.btnPesquisaConta.Name = "btnPesquisaConta";
            this.btnPesquisaConta.PressedButton = false;
            this.btnPesquisaConta.Size = new System.Drawing.Size(28, 25);
            this.btnPesquisaConta.TabIndex = 171;
            this.btnPesquisaConta.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            this.toolTip1.SetToolTip(this.btnPesquisaConta, "Pesquisa conta pelo nome !");
            this.btnPesquisaConta.Click += new System.EventHandler(this.btnPesquisaConta_Click);
            // 
            // combo_sub_conta
            // 
            this.combo_sub_conta.DataSource = this.dts2;
            this.combo_sub_conta.DisplayMember = "diversos.nome";
            this.combo_sub_conta.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.combo_sub_conta.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.combo_sub_conta.Font = new System.Drawing.Font("Verdana", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.combo_sub_conta.ForeColor = System.Drawing.Color.RoyalBlue;
            this.combo_sub_conta.FormattingEnabled = true;
            this.combo_sub_conta.Location = new System.Drawing.Point(37, 139);
            this.combo_sub_conta.Name = "combo_sub_conta";
            this.combo_sub_conta.Size = new System.Drawing.Size(336, 21);
            this.combo_sub_conta.TabIndex = 168;
            this.toolTip1.SetToolTip(this.combo_sub_conta, "Selecione aqui uma sub-conta se houver .");
            this.combo_sub_conta.ValueMember = "diversos.record_id";
            // 
            // dts2
            // 
            this.dts2.DataSetName = "dts2";
            this.dts2.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema;
            // 
            // combo_conta
            // 
            this.combo_conta.DataSource = this.dts1;
            this.combo_conta.DisplayMember = "contas.descricao";
            this.combo_conta.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.combo_conta.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.combo_conta.Font = new System.Drawing.Font("Verdana", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.combo_conta.ForeColor = System.Drawing.Color.RoyalBlue;
            this.combo_conta.FormattingEnabled = true;
            this.combo_conta.Location = new System.Drawing.Point(38, 66);
            this.combo_conta.Name = "combo_conta";
            this.combo_conta.Size = new System.Drawing.Size(336, 21);
            this.combo_conta.TabIndex = 167;
            this.toolTip1.SetToolTip(this.combo_conta, "Selecione aqui a conta desejada para exibir o relatório");
            this.combo_conta.ValueMember = "auxiliar";
            this.combo_conta.SelectedIndexChanged += new System.EventHandler(this.combo_conta_SelectedIndexChanged);
            // 
            // dts1
            // 
            this.dts1.DataSetName = "dts1";
            this.dts1.EnforceConstraints = false;
            this.dts1.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema;
            // 
            // label2
            // 
            this.label2.AutoSize = true;
            this.label2.BackColor = System.Drawing.Color.Transparent;
            this.label2.Font = new System.Drawing.Font("Verdana", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label2.ForeColor = System.Drawing.Color.RoyalBlue;
            this.label2.Location = new System.Drawing.Point(35, 50);
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size(51, 13);
            this.label2.TabIndex = 169;
            this.label2.Text = "Contas";
            // 
            // label3
            // 
            this.label3.AutoSize = true;
            this.label3.BackColor = System.Drawing.Color.Transparent;
            this.label3.Font = new System.Drawing.Font("Verdana", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label3.ForeColor = System.Drawing.Color.RoyalBlue;
            this.label3.Location = new System.Drawing.Point(34, 118);
            this.label3.Name = "label3";
            this.label3.Size = new System.Drawing.Size(91, 13);
            this.label3.TabIndex = 170;
            this.label3.Text = "Sub Conta(s)";
            // 
            // btnVariasContas
            // 
            this.btnVariasContas.AdjustImageLocation = new System.Drawing.Point(0, 0);
            this.btnVariasContas.BackColor = System.Drawing.Color.Transparent;
            this.btnVariasContas.Font = new System.Drawing.Font("Tahoma", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.btnVariasContas.Image = ((System.Drawing.Image)(resources.GetObject("btnVariasContas.Image")));
            this.btnVariasContas.ImageAlign = System.Drawing.ContentAlignment.TopCenter;
            this.btnVariasContas.Location = new System.Drawing.Point(122, 61);
            this.btnVariasContas.Name = "btnVariasContas";
            this.btnVariasContas.PressedButton = false;
            this.btnVariasContas.Size = new System.Drawing.Size(96, 74);
            this.btnVariasContas.TabIndex = 2;
            this.btnVariasContas.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            this.btnVariasContas.Click += new System.EventHandler(this.btnVariasContas_Click);
            // 
            // btnUmaConta
            // 
            this.btnUmaConta.AdjustImageLocation = new System.Drawing.Point(0, 0);
            this.btnUmaConta.BackColor = System.Drawing.Color.Transparent;
            this.btnUmaConta.Font = new System.Drawing.Font("Tahoma", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.btnUmaConta.Image = ((System.Drawing.Image)(resources.GetObject("btnUmaConta.Image")));
            this.btnUmaConta.ImageAlign = System.Drawing.ContentAlignment.TopCenter;
            this.btnUmaConta.Location = new System.Drawing.Point(10, 45);
            this.btnUmaConta.Name = "btnUmaConta";
            this.btnUmaConta.PressedButton = false;
            this.btnUmaConta.Size = new System.Drawing.Size(96, 74);
            this.btnUmaConta.TabIndex = 3;
            this.btnUmaConta.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            this.btnUmaConta.Click += new System.EventHandler(this.btnUmaConta_Click);
            // 
            // ckSaldo
            // 
            this.ckSaldo.AutoSize = true;
            this.ckSaldo.BackColor = System.Drawing.Color.Transparent;
            this.ckSaldo.Checked = true;
            this.ckSaldo.CheckState = System.Windows.Forms.CheckState.Checked;
            this.ckSaldo.Font = new System.Drawing.Font("Verdana", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.ckSaldo.ForeColor = System.Drawing.Color.RoyalBlue;
            this.ckSaldo.Location = new System.Drawing.Point(14, 18);
            this.ckSaldo.Name = "ckSaldo";
            this.ckSaldo.Size = new System.Drawing.Size(120, 17);
            this.ckSaldo.TabIndex = 178;
            this.ckSaldo.Text = "Saldo Anterior";
            this.toolTip1.SetToolTip(this.ckSaldo, "Se ticado pucha a movimentação anterior ao período selecionado !");
            this.ckSaldo.UseVisualStyleBackColor = false;
            // 
            // dateFinal
            // 
            this.dateFinal.CalendarFont = new System.Drawing.Font("Verdana", 9F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.dateFinal.CalendarForeColor = System.Drawing.Color.Navy;
            this.dateFinal.CalendarTitleForeColor = System.Drawing.Color.Navy;
            this.dateFinal.Font = new System.Drawing.Font("Verdana", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.dateFinal.Location = new System.Drawing.Point(0, 20);
            this.dateFinal.Name = "dateFinal";
            this.dateFinal.Size = new System.Drawing.Size(287, 21);
            this.dateFinal.TabIndex = 155;
            this.toolTip1.SetToolTip(this.dateFinal, "Determine aqui a data final para a filtragem do relatório");
            // 
            // btnRelatorio
            // 
            this.btnRelatorio.AdjustImageLocation = new System.Drawing.Point(0, 0);
            this.btnRelatorio.BackColor = System.Drawing.Color.Transparent;
            this.btnRelatorio.Font = new System.Drawing.Font("Verdana", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.btnRelatorio.ForeColor = System.Drawing.Color.Navy;
            this.btnRelatorio.Image = ((System.Drawing.Image)(resources.GetObject("btnRelatorio.Image")));
            this.btnRelatorio.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft;
            this.btnRelatorio.Location = new System.Drawing.Point(224, 469);
            this.btnRelatorio.Name = "btnRelatorio";
            this.btnRelatorio.PressedButton = false;
            this.btnRelatorio.Size = new System.Drawing.Size(153, 55);
            this.btnRelatorio.TabIndex = 175;
            this.btnRelatorio.Text = "Exibir ";
            this.btnRelatorio.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            this.toolTip1.SetToolTip(this.btnRelatorio, "Clique aqui para exibir o relatório .");
            this.btnRelatorio.Click += new System.EventHandler(this.btnRelatorio_Click);
            // 
            // dateInicial
            // 
            this.dateInicial.CalendarFont = new System.Drawing.Font("Verdana", 9F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.dateInicial.CalendarForeColor = System.Drawing.Color.Navy;
            this.dateInicial.CalendarTitleForeColor = System.Drawing.Color.Navy;
            this.dateInicial.Font = new System.Drawing.Font("Verdana", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.dateInicial.Location = new System.Drawing.Point(0, 20);
            this.dateInicial.Name = "dateInicial";
            this.dateInicial.Size = new System.Drawing.Size(287, 21);
            this.dateInicial.TabIndex = 155;
            this.toolTip1.SetToolTip(this.dateInicial, "Determine aqui a data inicial para a filtragem do relatório");
            // 
            // btnPadrao
            // 
            this.btnPadrao.AdjustImageLocation = new System.Drawing.Point(0, 0);
            this.btnPadrao.BackColor = System.Drawing.Color.Transparent;
            this.btnPadrao.Font = new System.Drawing.Font("Tahoma", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.btnPadrao.Image = ((System.Drawing.Image)(resources.GetObject("btnPadrao.Image")));
            this.btnPadrao.Location = new System.Drawing.Point(5, 136);
            this.btnPadrao.Name = "btnPadrao";
            this.btnPadrao.PressedButton = false;
            this.btnPadrao.Size = new System.Drawing.Size(29, 25);
            this.btnPadrao.TabIndex = 185;
            this.btnPadrao.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            this.toolTip1.SetToolTip(this.btnPadrao, "Salva as contas que estão na lista como padrões !");
            this.btnPadrao.Click += new System.EventHandler(this.btnPadrao_Click);
            // 
            // button_23
            // 
            this.button_23.AdjustImageLocation = new System.Drawing.Point(0, 0);
            this.button_23.BackColor = System.Drawing.Color.Transparent;
            this.button_23.Enabled = false;
            this.button_23.Font = new System.Drawing.Font("Tahoma", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.button_23.Image = ((System.Drawing.Image)(resources.GetObject("button_23.Image")));
            this.button_23.Location = new System.Drawing.Point(4, 89);
            this.button_23.Name = "button_23";
            this.button_23.PressedButton = false;
            this.button_23.Size = new System.Drawing.Size(28, 25);
            this.button_23.TabIndex = 182;
            this.button_23.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            this.toolTip1.SetToolTip(this.button_23, "Pesquisa sub-conta pelo nome !");
            this.button_23.Click += new System.EventHandler(this.button_23_Click);
            // 
            // radioResumido
            // 
            this.radioResumido.AutoSize = true;
            this.radioResumido.BackColor = System.Drawing.Color.Transparent;
            this.radioResumido.Font = new System.Drawing.Font("Verdana", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.radioResumido.ForeColor = System.Drawing.Color.RoyalBlue;
            this.radioResumido.Location = new System.Drawing.Point(157, 203);
            this.radioResumido.Name = "radioResumido";
            this.radioResumido.Size = new System.Drawing.Size(81, 17);
            this.radioResumido.TabIndex = 188;
            this.radioResumido.Text = "Resumido";
            this.toolTip1.SetToolTip(this.radioResumido, "Exibe o relatório resumido com os totais !");
            this.radioResumido.UseVisualStyleBackColor = false;
            // 
            // radioCompleto
            // 
            this.radioCompleto.AutoSize = true;
            this.radioCompleto.BackColor = System.Drawing.Color.Transparent;
            this.radioCompleto.Checked = true;
            this.radioCompleto.Font = new System.Drawing.Font("Verdana", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.radioCompleto.ForeColor = System.Drawing.Color.RoyalBlue;
            this.radioCompleto.Location = new System.Drawing.Point(71, 203);
            this.radioCompleto.Name = "radioCompleto";
            this.radioCompleto.Size = new System.Drawing.Size(80, 17);
            this.radioCompleto.TabIndex = 189;
            this.radioCompleto.TabStop = true;
            this.radioCompleto.Text = "Completo";
            this.toolTip1.SetToolTip(this.radioCompleto, "Exibe o relatório detalhado !");
            this.radioCompleto.UseVisualStyleBackColor = false;
            // 
            // btnLimparLista
            // 
            this.btnLimparLista.AdjustImageLocation = new System.Drawing.Point(0, 0);
            this.btnLimparLista.BackColor = System.Drawing.Color.Transparent;
            this.btnLimparLista.Font = new System.Drawing.Font("Tahoma", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.btnLimparLista.Image = ((System.Drawing.Image)(resources.GetObject("btnLimparLista.Image")));
            this.btnLimparLista.Location = new System.Drawing.Point(366, 163);
            this.btnLimparLista.Name = "btnLimparLista";
            this.btnLimparLista.PressedButton = false;
            this.btnLimparLista.Size = new System.Drawing.Size(29, 25);
            this.btnLimparLista.TabIndex = 190;
            this.btnLimparLista.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            this.toolTip1.SetToolTip(this.btnLimparLista, "Limpa a lista de contas !");
            this.btnLimparLista.Click += new System.EventHandler(this.btnLimparLista_Click);
            // 
            // comboSubContasAdd
            // 
            this.comboSubContasAdd.BackColor = System.Drawing.Color.White;
            this.comboSubContasAdd.DataSource = this.dts2;
            this.comboSubContasAdd.DisplayMember = "diversos.nome";
            this.comboSubContasAdd.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.comboSubContasAdd.Enabled = false;
            this.comboSubContasAdd.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.comboSubContasAdd.Font = new System.Drawing.Font("Verdana", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.comboSubContasAdd.ForeColor = System.Drawing.Color.RoyalBlue;
            this.comboSubContasAdd.FormattingEnabled = true;
            this.comboSubContasAdd.Location = new System.Drawing.Point(38, 93);
            this.comboSubContasAdd.Name = "comboSubContasAdd";
            this.comboSubContasAdd.Size = new System.Drawing.Size(324, 21);
            this.comboSubContasAdd.TabIndex = 180;
            this.toolTip1.SetToolTip(this.comboSubContasAdd, "Selecione aqui uma sub-conta se houver .");
            this.comboSubContasAdd.ValueMember = "diversos.record_id";
            // 
            // btnDelete
            // 
            this.btnDelete.AdjustImageLocation = new System.Drawing.Point(0, 0);
            this.btnDelete.BackColor = System.Drawing.Color.Transparent;
            this.btnDelete.Enabled = false;
            this.btnDelete.Font = new System.Drawing.Font("Tahoma", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.btnDelete.Image = ((System.Drawing.Image)(resources.GetObject("btnDelete.Image")));
            this.btnDelete.Location = new System.Drawing.Point(376, 44);
            this.btnDelete.Name = "btnDelete";
            this.btnDelete.PressedButton = false;
            this.btnDelete.Size = new System.Drawing.Size(20, 25);
            this.btnDelete.TabIndex = 184;
            this.btnDelete.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            this.toolTip1.SetToolTip(this.btnDelete, "Remove item selecionado da lista !");
            this.btnDelete.Click += new System.EventHandler(this.btnDelete_Click);
            // 
            // btnAdd
            // 
            this.btnAdd.AdjustImageLocation = new System.Drawing.Point(0, 0);
            this.btnAdd.BackColor = System.Drawing.Color.Transparent;
            this.btnAdd.Font = new System.Drawing.Font("Tahoma", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.btnAdd.Image = ((System.Drawing.Image)(resources.GetObject("btnAdd.Image")));
            this.btnAdd.Location = new System.Drawing.Point(376, 94);
            this.btnAdd.Name = "btnAdd";
            this.btnAdd.PressedButton = false;
            this.btnAdd.Size = new System.Drawing.Size(20, 25);
            this.btnAdd.TabIndex = 183;
            this.btnAdd.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            this.toolTip1.SetToolTip(this.btnAdd, "Insere a conta selecionada na lista !");
            this.btnAdd.Click += new System.EventHandler(this.btnAdd_Click);
            // 
            // comboContasAdd
            // 
            this.comboContasAdd.BackColor = System.Drawing.Color.White;
            this.comboContasAdd.DataSource = this.dts1;
            this.comboContasAdd.DisplayMember = "contas.descricao";
            this.comboContasAdd.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.comboContasAdd.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.comboContasAdd.Font = new System.Drawing.Font("Verdana", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.comboContasAdd.ForeColor = System.Drawing.Color.RoyalBlue;
            this.comboContasAdd.FormattingEnabled = true;
            this.comboContasAdd.Location = new System.Drawing.Point(38, 43);
            this.comboContasAdd.Name = "comboContasAdd";
            this.comboContasAdd.Size = new System.Drawing.Size(324, 21);
            this.comboContasAdd.TabIndex = 179;
            this.toolTip1.SetToolTip(this.comboContasAdd, "Selecione aqui a conta desejada para exibir o relatório");
            this.comboContasAdd.ValueMember = "auxiliar";
            this.comboContasAdd.SelectedIndexChanged += new System.EventHandler(this.comboContasAdd_SelectedIndexChanged);
            // 
            // btnPContas
            // 
            this.btnPContas.AdjustImageLocation = new System.Drawing.Point(0, 0);
            this.btnPContas.BackColor = System.Drawing.Color.Transparent;
            this.btnPContas.Font = new System.Drawing.Font("Tahoma", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.btnPContas.Image = ((System.Drawing.Image)(resources.GetObject("btnPContas.Image")));
            this.btnPContas.Location = new System.Drawing.Point(4, 39);
            this.btnPContas.Name = "btnPContas";
            this.btnPContas.PressedButton = false;
            this.btnPContas.Size = new System.Drawing.Size(28, 25);
            this.btnPContas.TabIndex = 177;
            this.btnPContas.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            this.toolTip1.SetToolTip(this.btnPContas, "Pesquisa conta pelo nome !");
            this.btnPContas.Click += new System.EventHandler(this.btnPContas_Click);
            // 
            // btnClose
            // 
            this.btnClose.AdjustImageLocation = new System.Drawing.Point(0, 0);
            this.btnClose.BackColor = System.Drawing.Color.Transparent;
            this.btnClose.Font = new System.Drawing.Font("Verdana", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.btnClose.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(64)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.btnClose.Location = new System.Drawing.Point(410, 0);
            this.btnClose.Name = "btnClose";
            this.btnClose.PressedButton = false;
            this.btnClose.Size = new System.Drawing.Size(14, 17);
            this.btnClose.TabIndex = 159;
            this.btnClose.Text = "X";
            this.btnClose.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            this.toolTip1.SetToolTip(this.btnClose, "Fecha painel para pesquisa de contas !");
            // 
            // grid31
            // 
            this.grid31.AllowUserToAddRows = false;
            this.grid31.AllowUserToDeleteRows = false;
            this.grid31.AlternateRowColor = System.Drawing.Color.AliceBlue;
            dataGridViewCellStyle1.BackColor = System.Drawing.Color.AliceBlue;
            this.grid31.AlternatingRowsDefaultCellStyle = dataGridViewCellStyle1;
            this.grid31.AutoGenerateColumns = false;
            this.grid31.BackgroundColor = System.Drawing.Color.White;
            this.grid31.BorderStyle = System.Windows.Forms.BorderStyle.None;
            this.grid31.ColumnHeaderCor_Final = System.Drawing.Color.Lavender;
            this.grid31.ColumnHeaderCor_Inicial = System.Drawing.Color.DodgerBlue;
            this.grid31.ColumnHeaderForeColor = System.Drawing.Color.White;
            dataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter;
            dataGridViewCellStyle2.BackColor = System.Drawing.Color.DeepSkyBlue;
            dataGridViewCellStyle2.Font = new System.Drawing.Font("Verdana", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            dataGridViewCellStyle2.ForeColor = System.Drawing.Color.White;
            dataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight;
            dataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText;
            dataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.True;
            this.grid31.ColumnHeadersDefaultCellStyle = dataGridViewCellStyle2;
            this.grid31.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize;
            this.grid31.Columns.AddRange(new System.Windows.Forms.DataGridViewColumn[] {
            this.descricao,
            this.auxiliar});
            this.grid31.colunas_decimais = null;
            this.grid31.colunas_numerico = null;
            this.grid31.DataMember = "dsPesquisa";
            this.grid31.DataSource = this.ds;
            dataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft;
            dataGridViewCellStyle3.BackColor = System.Drawing.Color.White;
            dataGridViewCellStyle3.Font = new System.Drawing.Font("Verdana", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            dataGridViewCellStyle3.ForeColor = System.Drawing.Color.Navy;
            dataGridViewCellStyle3.SelectionBackColor = System.Drawing.Color.DeepSkyBlue;
            dataGridViewCellStyle3.SelectionForeColor = System.Drawing.Color.White;
            dataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.False;
            this.grid31.DefaultCellStyle = dataGridViewCellStyle3;
            this.grid31.EnableHeadersVisualStyles = false;
            this.grid31.GridColor = System.Drawing.Color.DodgerBlue;
            this.grid31.Location = new System.Drawing.Point(21, 76);
            this.grid31.Name = "grid31";
            this.grid31.RowHeaderCor_Final = System.Drawing.Color.DodgerBlue;
            this.grid31.RowHeaderCor_Inicial = System.Drawing.Color.Lavender;
            dataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft;
            dataGridViewCellStyle4.BackColor = System.Drawing.Color.DeepSkyBlue;
            dataGridViewCellStyle4.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            dataGridViewCellStyle4.ForeColor = System.Drawing.Color.White;
            dataGridViewCellStyle4.SelectionBackColor = System.Drawing.Color.DeepSkyBlue;
            dataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText;
            dataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.True;
            this.grid31.RowHeadersDefaultCellStyle = dataGridViewCellStyle4;
            this.grid31.RowHeadersWidth = 23;
            this.grid31.Size = new System.Drawing.Size(381, 354);
            this.grid31.TabIndex = 161;
            this.grid31.texto_maiusculo = true;
            this.toolTip1.SetToolTip(this.grid31, "Contas Filtradas !");
            this.grid31.DoubleClick += new System.EventHandler(this.grid31_DoubleClick);
            // 
            // descricao
            // 
            this.descricao.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill;
            this.descricao.DataPropertyName = "descricao";
            this.descricao.HeaderText = "Conta";
            this.descricao.Name = "descricao";
            this.descricao.ReadOnly = true;
            // 
            // auxiliar
            // 
            this.auxiliar.DataPropertyName = "auxiliar";
            this.auxiliar.HeaderText = "Aux";
            this.auxiliar.Name = "auxiliar";
            this.auxiliar.ReadOnly = true;
            this.auxiliar.Width = 50;
            // 
            // ds
            // 
            this.ds.DataSetName = "NewDataSet";
            this.ds.Tables.AddRange(new System.Data.DataTable[] {
            this.dsPesquisa,
            this.dsContraPartida});
            // 
            // dsPesquisa
            // 
            this.dsPesquisa.TableName = "dsPesquisa";
            // 
            // dsContraPartida
            // 
            this.dsContraPartida.Columns.AddRange(new System.Data.DataColumn[] {
            this.dataColumn1,
            this.dataColumn2});
            this.dsContraPartida.TableName = "dsContraPartida";
            // 
            // dataColumn1
            // 
            this.dataColumn1.ColumnName = "nome_conta";
            // 
            // dataColumn2
            // 
            this.dataColumn2.ColumnName = "valor";
            this.dataColumn2.DataType = typeof(double);
            // 
            // btnFiltro
            // 
            this.btnFiltro.AdjustImageLocation = new System.Drawing.Point(0, 0);
            this.btnFiltro.BackColor = System.Drawing.Color.Transparent;
            this.btnFiltro.Font = new System.Drawing.Font("Tahoma", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.btnFiltro.Image = ((System.Drawing.Image)(resources.GetObject("btnFiltro.Image")));
            this.btnFiltro.Location = new System.Drawing.Point(377, 13);
            this.btnFiltro.Name = "btnFiltro";
            this.btnFiltro.PressedButton = false;
            this.btnFiltro.Size = new System.Drawing.Size(28, 25);
            this.btnFiltro.TabIndex = 158;
            this.btnFiltro.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            this.toolTip1.SetToolTip(this.btnFiltro, "Clique para filtrar !");
            this.btnFiltro.Click += new System.EventHandler(this.btnFiltro_Click);
            // 
            // txtConta
            // 
            this.txtConta.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.txtConta.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper;
            this.txtConta.Font = new System.Drawing.Font("Verdana", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.txtConta.ForeColor = System.Drawing.Color.Navy;
            this.txtConta.Location = new System.Drawing.Point(12, 17);
            this.txtConta.Name = "txtConta";
            this.txtConta.Size = new System.Drawing.Size(354, 21);
            this.txtConta.TabIndex = 0;
            this.toolTip1.SetToolTip(this.txtConta, "Digite o nome da conta, ou uma parte do nome para a pesquisa!");
            this.txtConta.PreviewKeyDown += new System.Windows.Forms.PreviewKeyDownEventHandler(this.txtConta_PreviewKeyDown);
            this.txtConta.Validating += new System.ComponentModel.CancelEventHandler(this.txtConta_Validating);
            // 
            // button_22
            // 
            this.button_22.AdjustImageLocation = new System.Drawing.Point(0, 0);
            this.button_22.BackColor = System.Drawing.Color.Transparent;
            this.button_22.Font = new System.Drawing.Font("Verdana", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.button_22.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(64)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.button_22.Location = new System.Drawing.Point(773, 0);
            this.button_22.Name = "button_22";
            this.button_22.PressedButton = false;
            this.button_22.Size = new System.Drawing.Size(14, 17);
            this.button_22.TabIndex = 159;
            this.button_22.Text = "X";
            this.button_22.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            this.toolTip1.SetToolTip(this.button_22, "Fecha painel para pesquisa de contas !");
            this.button_22.Click += new System.EventHandler(this.button_22_Click);
            // 
            // grid32
            // 
            this.grid32.AllowUserToAddRows = false;
            this.grid32.AllowUserToDeleteRows = false;
            this.grid32.AlternateRowColor = System.Drawing.Color.AliceBlue;
            dataGridViewCellStyle5.BackColor = System.Drawing.Color.AliceBlue;
            this.grid32.AlternatingRowsDefaultCellStyle = dataGridViewCellStyle5;
            this.grid32.AutoGenerateColumns = false;
            this.grid32.BackgroundColor = System.Drawing.Color.White;
            this.grid32.BorderStyle = System.Windows.Forms.BorderStyle.None;
            this.grid32.ColumnHeaderCor_Final = System.Drawing.Color.Lavender;
            this.grid32.ColumnHeaderCor_Inicial = System.Drawing.Color.DodgerBlue;
            this.grid32.ColumnHeaderForeColor = System.Drawing.Color.White;
            dataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter;
            dataGridViewCellStyle6.BackColor = System.Drawing.Color.DeepSkyBlue;
            dataGridViewCellStyle6.Font = new System.Drawing.Font("Verdana", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            dataGridViewCellStyle6.ForeColor = System.Drawing.Color.White;
            dataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight;
            dataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText;
            dataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.True;
            this.grid32.ColumnHeadersDefaultCellStyle = dataGridViewCellStyle6;
            this.grid32.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize;
            this.grid32.Columns.AddRange(new System.Windows.Forms.DataGridViewColumn[] {
            this.dataDataGridViewTextBoxColumn,
            this.conta_,
            this.complemento,
            this.dataGridViewTextBoxColumn1,
            this.nome_conta,
            this.valor,
            this.nrocomum,
            this.id});
            this.grid32.colunas_decimais = null;
            this.grid32.colunas_numerico = null;
            this.grid32.DataMember = "corrente";
            this.grid32.DataSource = this.dts1;
            dataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft;
            dataGridViewCellStyle7.BackColor = System.Drawing.Color.White;
            dataGridViewCellStyle7.Font = new System.Drawing.Font("Verdana", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            dataGridViewCellStyle7.ForeColor = System.Drawing.Color.Navy;
            dataGridViewCellStyle7.SelectionBackColor = System.Drawing.Color.DeepSkyBlue;
            dataGridViewCellStyle7.SelectionForeColor = System.Drawing.Color.White;
            dataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.False;
            this.grid32.DefaultCellStyle = dataGridViewCellStyle7;
            this.grid32.EnableHeadersVisualStyles = false;
            this.grid32.GridColor = System.Drawing.Color.DodgerBlue;
            this.grid32.Location = new System.Drawing.Point(3, 50);
            this.grid32.Name = "grid32";
            this.grid32.ReadOnly = true;
            this.grid32.RowHeaderCor_Final = System.Drawing.Color.DodgerBlue;
            this.grid32.RowHeaderCor_Inicial = System.Drawing.Color.Lavender;
            dataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft;
            dataGridViewCellStyle8.BackColor = System.Drawing.Color.DeepSkyBlue;
            dataGridViewCellStyle8.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            dataGridViewCellStyle8.ForeColor = System.Drawing.Color.White;
            dataGridViewCellStyle8.SelectionBackColor = System.Drawing.Color.DeepSkyBlue;
            dataGridViewCellStyle8.SelectionForeColor = System.Drawing.SystemColors.HighlightText;
            dataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.True;
            this.grid32.RowHeadersDefaultCellStyle = dataGridViewCellStyle8;
            this.grid32.RowHeadersWidth = 23;
            this.grid32.Size = new System.Drawing.Size(784, 420);
            this.grid32.TabIndex = 161;
            this.grid32.texto_maiusculo = true;
            this.toolTip1.SetToolTip(this.grid32, "Contas Filtradas !");
            this.grid32.CellContentClick += new System.Windows.Forms.DataGridViewCellEventHandler(this.grid32_CellContentClick);
            this.grid32.ColumnHeaderMouseClick += new System.Windows.Forms.DataGridViewCellMouseEventHandler(this.grid32_ColumnHeaderMouseClick);
            // 
            // dataDataGridViewTextBoxColumn
            // 
            this.dataDataGridViewTextBoxColumn.DataPropertyName = "data";
            this.dataDataGridViewTextBoxColumn.HeaderText = "Data";
            this.dataDataGridViewTextBoxColumn.Name = "dataDataGridViewTextBoxColumn";
            this.dataDataGridViewTextBoxColumn.ReadOnly = true;
            this.dataDataGridViewTextBoxColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable;
            this.dataDataGridViewTextBoxColumn.Width = 80;
            // 
            // conta_
            // 
            this.conta_.DataPropertyName = "conta_";
            this.conta_.HeaderText = "Subconta";
            this.conta_.Name = "conta_";
            this.conta_.ReadOnly = true;
            this.conta_.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable;
            this.conta_.Width = 200;
            // 
            // complemento
            // 
            this.complemento.DataPropertyName = "descricao";
            this.complemento.HeaderText = "Histórico";
            this.complemento.Name = "complemento";
            this.complemento.ReadOnly = true;
            this.complemento.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable;
            // 
            // dataGridViewTextBoxColumn1
            // 
            this.dataGridViewTextBoxColumn1.DataPropertyName = "complemento";
            this.dataGridViewTextBoxColumn1.HeaderText = "Complemento";
            this.dataGridViewTextBoxColumn1.Name = "dataGridViewTextBoxColumn1";
            this.dataGridViewTextBoxColumn1.ReadOnly = true;
            this.dataGridViewTextBoxColumn1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable;
            this.dataGridViewTextBoxColumn1.Width = 150;
            // 
            // nome_conta
            // 
            this.nome_conta.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill;
            this.nome_conta.DataPropertyName = "nome_conta";
            this.nome_conta.HeaderText = "Contrapartida";
            this.nome_conta.Name = "nome_conta";
            this.nome_conta.ReadOnly = true;
            this.nome_conta.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable;
            // 
            // valor
            // 
            this.valor.DataPropertyName = "valor";
            dataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight;
            dataGridViewCellStyle9.Format = "N2";
            this.valor.DefaultCellStyle = dataGridViewCellStyle9;
            this.valor.HeaderText = "Valor";
            this.valor.Name = "valor";
            this.valor.ReadOnly = true;
            this.valor.Resizable = System.Windows.Forms.DataGridViewTriState.True;
            this.valor.Width = 120;
            // 
            // nrocomum
            // 
            this.nrocomum.DataPropertyName = "nrocomum";
            this.nrocomum.HeaderText = "nrocomum";
            this.nrocomum.Name = "nrocomum";
            this.nrocomum.ReadOnly = true;
            this.nrocomum.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable;
            this.nrocomum.Visible = false;
            // 
            // id
            // 
            this.id.DataPropertyName = "id";
            this.id.HeaderText = "record_id";
            this.id.Name = "id";
            this.id.ReadOnly = true;
            this.id.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable;
            this.id.Visible = false;
            // 
            // grid33
            // 
            this.grid33.AllowUserToAddRows = false;
            this.grid33.AllowUserToDeleteRows = false;
            this.grid33.AlternateRowColor = System.Drawing.Color.AliceBlue;
            dataGridViewCellStyle10.BackColor = System.Drawing.Color.AliceBlue;
            this.grid33.AlternatingRowsDefaultCellStyle = dataGridViewCellStyle10;
            this.grid33.AutoGenerateColumns = false;
            this.grid33.BackgroundColor = System.Drawing.Color.White;
            this.grid33.BorderStyle = System.Windows.Forms.BorderStyle.None;
            this.grid33.ColumnHeaderCor_Final = System.Drawing.Color.Lavender;
            this.grid33.ColumnHeaderCor_Inicial = System.Drawing.Color.DodgerBlue;
            this.grid33.ColumnHeaderForeColor = System.Drawing.Color.White;
            dataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter;
            dataGridViewCellStyle11.BackColor = System.Drawing.Color.DeepSkyBlue;
            dataGridViewCellStyle11.Font = new System.Drawing.Font("Verdana", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            dataGridViewCellStyle11.ForeColor = System.Drawing.Color.White;
            dataGridViewCellStyle11.SelectionBackColor = System.Drawing.SystemColors.Highlight;
            dataGridViewCellStyle11.SelectionForeColor = System.Drawing.SystemColors.HighlightText;
            dataGridViewCellStyle11.WrapMode = System.Windows.Forms.DataGridViewTriState.True;
            this.grid33.ColumnHeadersDefaultCellStyle = dataGridViewCellStyle11;
            this.grid33.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize;
            this.grid33.Columns.AddRange(new System.Windows.Forms.DataGridViewColumn[] {
            this.nomecontaDataGridViewTextBoxColumn,
            this.valorDataGridViewTextBoxColumn});
            this.grid33.colunas_decimais = null;
            this.grid33.colunas_numerico = null;
            this.grid33.DataMember = "dsContraPartida";
            this.grid33.DataSource = this.ds;
            dataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft;
            dataGridViewCellStyle12.BackColor = System.Drawing.Color.White;
            dataGridViewCellStyle12.Font = new System.Drawing.Font("Verdana", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            dataGridViewCellStyle12.ForeColor = System.Drawing.Color.Navy;
            dataGridViewCellStyle12.SelectionBackColor = System.Drawing.Color.DeepSkyBlue;
            dataGridViewCellStyle12.SelectionForeColor = System.Drawing.Color.White;
            dataGridViewCellStyle12.WrapMode = System.Windows.Forms.DataGridViewTriState.False;
            this.grid33.DefaultCellStyle = dataGridViewCellStyle12;
            this.grid33.EnableHeadersVisualStyles = false;
            this.grid33.GridColor = System.Drawing.Color.DodgerBlue;
            this.grid33.Location = new System.Drawing.Point(21, 37);
            this.grid33.Name = "grid33";
            this.grid33.ReadOnly = true;
            this.grid33.RowHeaderCor_Final = System.Drawing.Color.DodgerBlue;
            this.grid33.RowHeaderCor_Inicial = System.Drawing.Color.Lavender;
            dataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft;
            dataGridViewCellStyle13.BackColor = System.Drawing.Color.DeepSkyBlue;
            dataGridViewCellStyle13.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            dataGridViewCellStyle13.ForeColor = System.Drawing.Color.White;
            dataGridViewCellStyle13.SelectionBackColor = System.Drawing.Color.DeepSkyBlue;
            dataGridViewCellStyle13.SelectionForeColor = System.Drawing.SystemColors.HighlightText;
            dataGridViewCellStyle13.WrapMode = System.Windows.Forms.DataGridViewTriState.True;
            this.grid33.RowHeadersDefaultCellStyle = dataGridViewCellStyle13;
            this.grid33.RowHeadersWidth = 23;
            this.grid33.Size = new System.Drawing.Size(664, 160);
            this.grid33.TabIndex = 162;
            this.grid33.texto_maiusculo = true;
            this.toolTip1.SetToolTip(this.grid33, "Contas Filtradas !");
            // 
            // nomecontaDataGridViewTextBoxColumn
            // 
            this.nomecontaDataGridViewTextBoxColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill;
            this.nomecontaDataGridViewTextBoxColumn.DataPropertyName = "nome_conta";
            this.nomecontaDataGridViewTextBoxColumn.HeaderText = "Contrapartida";
            this.nomecontaDataGridViewTextBoxColumn.Name = "nomecontaDataGridViewTextBoxColumn";
            this.nomecontaDataGridViewTextBoxColumn.ReadOnly = true;
            // 
            // valorDataGridViewTextBoxColumn
            // 
            this.valorDataGridViewTextBoxColumn.DataPropertyName = "valor";
            dataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight;
            dataGridViewCellStyle14.Format = "N2";
            dataGridViewCellStyle14.NullValue = null;
            this.valorDataGridViewTextBoxColumn.DefaultCellStyle = dataGridViewCellStyle14;
            this.valorDataGridViewTextBoxColumn.HeaderText = "Valor";
            this.valorDataGridViewTextBoxColumn.Name = "valorDataGridViewTextBoxColumn";
            this.valorDataGridViewTextBoxColumn.ReadOnly = true;
            this.valorDataGridViewTextBoxColumn.Width = 200;
            // 
            // button_24
            // 
            this.button_24.AdjustImageLocation = new System.Drawing.Point(0, 0);
            this.button_24.BackColor = System.Drawing.Color.Transparent;
            this.button_24.Font = new System.Drawing.Font("Verdana", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.button_24.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(64)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.button_24.Location = new System.Drawing.Point(685, 1);
            this.button_24.Name = "button_24";
            this.button_24.PressedButton = false;
            this.button_24.Size = new System.Drawing.Size(14, 17);
            this.button_24.TabIndex = 163;
            this.button_24.Text = "X";
            this.button_24.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            this.toolTip1.SetToolTip(this.button_24, "Fecha painel para pesquisa de contas !");
            this.button_24.Click += new System.EventHandler(this.button_24_Click);
            // 
            // button_25
            // 
            this.button_25.AdjustImageLocation = new System.Drawing.Point(0, 0);
            this.button_25.BackColor = System.Drawing.Color.Transparent;
            this.button_25.Font = new System.Drawing.Font("Verdana", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.button_25.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(64)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.button_25.Location = new System.Drawing.Point(773, 0);
            this.button_25.Name = "button_25";
            this.button_25.PressedButton = false;
            this.button_25.Size = new System.Drawing.Size(14, 17);
            this.button_25.TabIndex = 159;
            this.button_25.Text = "X";
            this.button_25.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            this.toolTip1.SetToolTip(this.button_25, "Fecha painel para pesquisa de contas !");
            // 
            // button_26
            // 
            this.button_26.AdjustImageLocation = new System.Drawing.Point(0, 0);
            this.button_26.BackColor = System.Drawing.Color.Transparent;
            this.button_26.Font = new System.Drawing.Font("Verdana", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.button_26.ForeColor = System.Drawing.Color.Navy;
            this.button_26.Image = ((System.Drawing.Image)(resources.GetObject("button_26.Image")));
            this.button_26.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft;
            this.button_26.Location = new System.Drawing.Point(40, 469);
            this.button_26.Name = "button_26";
            this.button_26.PressedButton = false;
            this.button_26.Size = new System.Drawing.Size(141, 55);
            this.button_26.TabIndex = 195;
            this.button_26.Text = "Relatório";
            this.button_26.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            this.toolTip1.SetToolTip(this.button_26, "Clique aqui para exibir o relatório .");
            this.button_26.Click += new System.EventHandler(this.button_26_Click);
            // 
            // btnAddAllContas
            // 
            this.btnAddAllContas.AdjustImageLocation = new System.Drawing.Point(0, 0);
            this.btnAddAllContas.BackColor = System.Drawing.Color.Transparent;
            this.btnAddAllContas.Font = new System.Drawing.Font("Tahoma", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.btnAddAllContas.Image = ((System.Drawing.Image)(resources.GetObject("btnAddAllContas.Image")));
            this.btnAddAllContas.Location = new System.Drawing.Point(376, 125);
            this.btnAddAllContas.Name = "btnAddAllContas";
            this.btnAddAllContas.PressedButton = false;
            this.btnAddAllContas.Size = new System.Drawing.Size(20, 25);
            this.btnAddAllContas.TabIndex = 192;
            this.btnAddAllContas.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            this.toolTip1.SetToolTip(this.btnAddAllContas, "Insere a conta selecionada na lista !");
            this.btnAddAllContas.Click += new System.EventHandler(this.btnAddAllContas_Click);
            // 
            // tabelasitensBindingSource
            // 
            this.tabelasitensBindingSource.DataMember = "tabelasitens";
            this.tabelasitensBindingSource.DataSource = this.dts4;
            // 
            // dts4
            // 
            this.dts4.DataSetName = "dts4";
            this.dts4.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema;
            // 
            // correnteBindingSource
            // 
            this.correnteBindingSource.DataMember = "corrente";
            this.correnteBindingSource.DataSource = this.dts1;
            // 
            // dts3
            // 
            this.dts3.DataSetName = "dts3";
            this.dts3.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema;
            // 
            // label4
            // 
            this.label4.AutoSize = true;
            this.label4.BackColor = System.Drawing.Color.Transparent;
            this.label4.Font = new System.Drawing.Font("Verdana", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label4.ForeColor = System.Drawing.Color.White;
            this.label4.Location = new System.Drawing.Point(105, 3);
            this.label4.Name = "label4";
            this.label4.Size = new System.Drawing.Size(82, 13);
            this.label4.TabIndex = 157;
            this.label4.Text = "Data Inicial";
            // 
            // label5
            // 
            this.label5.AutoSize = true;
            this.label5.BackColor = System.Drawing.Color.Transparent;
            this.label5.Font = new System.Drawing.Font("Verdana", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label5.ForeColor = System.Drawing.Color.White;
            this.label5.Location = new System.Drawing.Point(107, 3);
            this.label5.Name = "label5";
            this.label5.Size = new System.Drawing.Size(73, 13);
            this.label5.TabIndex = 157;
            this.label5.Text = "Data Final";
            // 
            // panel3
            // 
            this.panel3.BackColor = System.Drawing.Color.DodgerBlue;
            this.panel3.Controls.Add(this.dateFinal);
            this.panel3.Controls.Add(this.label5);
            this.panel3.Location = new System.Drawing.Point(59, 401);
            this.panel3.Name = "panel3";
            this.panel3.Size = new System.Drawing.Size(287, 41);
            this.panel3.TabIndex = 177;
            // 
            // panel2
            // 
            this.panel2.BackColor = System.Drawing.Color.DodgerBlue;
            this.panel2.Controls.Add(this.dateInicial);
            this.panel2.Controls.Add(this.label4);
            this.panel2.Location = new System.Drawing.Point(59, 349);
            this.panel2.Name = "panel2";
            this.panel2.Size = new System.Drawing.Size(287, 41);
            this.panel2.TabIndex = 176;
            // 
            // panel1
            // 
            this.panel1.BackColor = System.Drawing.Color.Gainsboro;
            this.panel1.Controls.Add(this.ckSaldo);
            this.panel1.Location = new System.Drawing.Point(140, 299);
            this.panel1.Name = "panel1";
            this.panel1.Size = new System.Drawing.Size(137, 38);
            this.panel1.TabIndex = 179;
            // 
            // painelVarias
            // 
            this.painelVarias.BackgroundImage = ((System.Drawing.Image)(resources.GetObject("painelVarias.BackgroundImage")));
            this.painelVarias.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch;
            this.painelVarias.Controls.Add(this.rbCompacto);
            this.painelVarias.Controls.Add(this.btnAddAllContas);
            this.painelVarias.Controls.Add(this.panel4);
            this.painelVarias.Controls.Add(this.ListContas);
            this.painelVarias.Controls.Add(this.btnPadrao);
            this.painelVarias.Controls.Add(this.ckTodas);
            this.painelVarias.Controls.Add(this.button_23);
            this.painelVarias.Controls.Add(this.radioResumido);
            this.painelVarias.Controls.Add(this.radioCompleto);
            this.painelVarias.Controls.Add(this.btnLimparLista);
            this.painelVarias.Controls.Add(this.comboSubContasAdd);
            this.painelVarias.Controls.Add(this.btnDelete);
            this.painelVarias.Controls.Add(this.btnAdd);
            this.painelVarias.Controls.Add(this.comboContasAdd);
            this.painelVarias.Controls.Add(this.btnPContas);
            this.painelVarias.Controls.Add(this.label6);
            this.painelVarias.Controls.Add(this.label1);
            this.painelVarias.CorFim = System.Drawing.Color.Gainsboro;
            this.painelVarias.CorInicio = System.Drawing.Color.Gainsboro;
            this.painelVarias.Location = new System.Drawing.Point(8, 84);
            this.painelVarias.Name = "painelVarias";
            this.painelVarias.Size = new System.Drawing.Size(401, 227);
            this.painelVarias.TabIndex = 173;
            this.painelVarias.Visible = false;
            // 
            // panel4
            // 
            this.panel4.BackColor = System.Drawing.Color.DodgerBlue;
            this.panel4.Controls.Add(this.label9);
            this.panel4.ForeColor = System.Drawing.Color.DodgerBlue;
            this.panel4.Location = new System.Drawing.Point(0, 0);
            this.panel4.Name = "panel4";
            this.panel4.Size = new System.Drawing.Size(403, 25);
            this.panel4.TabIndex = 191;
            // 
            // label9
            // 
            this.label9.AutoSize = true;
            this.label9.BackColor = System.Drawing.Color.Transparent;
            this.label9.Font = new System.Drawing.Font("Verdana", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label9.ForeColor = System.Drawing.Color.White;
            this.label9.Location = new System.Drawing.Point(171, 6);
            this.label9.Name = "label9";
            this.label9.Size = new System.Drawing.Size(96, 13);
            this.label9.TabIndex = 179;
            this.label9.Text = "Várias Contas";
            // 
            // ListContas
            // 
            this.ListContas.BackColor = System.Drawing.Color.Azure;
            this.ListContas.Font = new System.Drawing.Font("Verdana", 6.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.ListContas.ForeColor = System.Drawing.Color.RoyalBlue;
            this.ListContas.FormattingEnabled = true;
            this.ListContas.ItemHeight = 12;
            this.ListContas.Location = new System.Drawing.Point(37, 136);
            this.ListContas.Name = "ListContas";
            this.ListContas.Size = new System.Drawing.Size(324, 52);
            this.ListContas.TabIndex = 187;
            // 
            // ckTodas
            // 
            this.ckTodas.AutoSize = true;
            this.ckTodas.BackColor = System.Drawing.Color.Transparent;
            this.ckTodas.Font = new System.Drawing.Font("Verdana", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.ckTodas.ForeColor = System.Drawing.Color.RoyalBlue;
            this.ckTodas.Location = new System.Drawing.Point(256, 74);
            this.ckTodas.Name = "ckTodas";
            this.ckTodas.RightToLeft = System.Windows.Forms.RightToLeft.Yes;
            this.ckTodas.Size = new System.Drawing.Size(121, 17);
            this.ckTodas.TabIndex = 186;
            this.ckTodas.Text = "Selecionar todas";
            this.ckTodas.UseVisualStyleBackColor = false;
            this.ckTodas.Click += new System.EventHandler(this.ckTodas_Click);
            // 
            // label6
            // 
            this.label6.AutoSize = true;
            this.label6.BackColor = System.Drawing.Color.Transparent;
            this.label6.Font = new System.Drawing.Font("Verdana", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label6.ForeColor = System.Drawing.Color.RoyalBlue;
            this.label6.Location = new System.Drawing.Point(35, 77);
            this.label6.Name = "label6";
            this.label6.Size = new System.Drawing.Size(91, 13);
            this.label6.TabIndex = 181;
            this.label6.Text = "Sub Conta(s)";
            // 
            // label1
            // 
            this.label1.AutoSize = true;
            this.label1.BackColor = System.Drawing.Color.Transparent;
            this.label1.Font = new System.Drawing.Font("Verdana", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label1.ForeColor = System.Drawing.Color.RoyalBlue;
            this.label1.Location = new System.Drawing.Point(35, 27);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(51, 13);
            this.label1.TabIndex = 178;
            this.label1.Text = "Contas";
            // 
            // label7
            // 
            this.label7.AutoSize = true;
            this.label7.BackColor = System.Drawing.Color.Transparent;
            this.label7.Font = new System.Drawing.Font("Verdana", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label7.ForeColor = System.Drawing.Color.Navy;
            this.label7.Location = new System.Drawing.Point(122, 45);
            this.label7.Name = "label7";
            this.label7.Size = new System.Drawing.Size(96, 13);
            this.label7.TabIndex = 191;
            this.label7.Text = "Várias Contas";
            // 
            // label8
            // 
            this.label8.AutoSize = true;
            this.label8.BackColor = System.Drawing.Color.Transparent;
            this.label8.Font = new System.Drawing.Font("Verdana", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label8.ForeColor = System.Drawing.Color.Navy;
            this.label8.Location = new System.Drawing.Point(23, 45);
            this.label8.Name = "label8";
            this.label8.Size = new System.Drawing.Size(77, 13);
            this.label8.TabIndex = 192;
            this.label8.Text = "Uma Conta";
            // 
            // panelPesquisa
            // 
            this.panelPesquisa.BackColor = System.Drawing.Color.White;
            this.panelPesquisa.Controls.Add(this.btnClose);
            this.panelPesquisa.Controls.Add(this.grid31);
            this.panelPesquisa.Controls.Add(this.panel6);
            this.panelPesquisa.Location = new System.Drawing.Point(8, 60);
            this.panelPesquisa.Name = "panelPesquisa";
            this.panelPesquisa.Size = new System.Drawing.Size(431, 466);
            this.panelPesquisa.TabIndex = 193;
            this.panelPesquisa.Visible = false;
            // 
            // panel6
            // 
            this.panel6.BackColor = System.Drawing.Color.Gainsboro;
            this.panel6.Controls.Add(this.btnFiltro);
            this.panel6.Controls.Add(this.txtConta);
            this.panel6.Location = new System.Drawing.Point(3, 18);
            this.panel6.Name = "panel6";
            this.panel6.Size = new System.Drawing.Size(416, 50);
            this.panel6.TabIndex = 160;
            // 
            // panelRelat
            // 
            this.panelRelat.BackColor = System.Drawing.Color.White;
            this.panelRelat.Controls.Add(this.panelContrapartida);
            this.panelRelat.Controls.Add(this.txtPesquisa);
            this.panelRelat.Controls.Add(this.grid32);
            this.panelRelat.Controls.Add(this.panel8);
            this.panelRelat.Location = new System.Drawing.Point(417, 45);
            this.panelRelat.Name = "panelRelat";
            this.panelRelat.Size = new System.Drawing.Size(790, 481);
            this.panelRelat.TabIndex = 194;
            // 
            // panelContrapartida
            // 
            this.panelContrapartida.BackColor = System.Drawing.Color.Gainsboro;
            this.panelContrapartida.Controls.Add(this.label12);
            this.panelContrapartida.Controls.Add(this.lblTotalContra);
            this.panelContrapartida.Controls.Add(this.panel9);
            this.panelContrapartida.Controls.Add(this.grid33);
            this.panelContrapartida.Location = new System.Drawing.Point(63, 91);
            this.panelContrapartida.Name = "panelContrapartida";
            this.panelContrapartida.Size = new System.Drawing.Size(700, 229);
            this.panelContrapartida.TabIndex = 195;
            this.panelContrapartida.Visible = false;
            // 
            // label12
            // 
            this.label12.AutoSize = true;
            this.label12.BackColor = System.Drawing.Color.Transparent;
            this.label12.Font = new System.Drawing.Font("Verdana", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label12.ForeColor = System.Drawing.Color.RoyalBlue;
            this.label12.Location = new System.Drawing.Point(435, 200);
            this.label12.Name = "label12";
            this.label12.Size = new System.Drawing.Size(44, 13);
            this.label12.TabIndex = 184;
            this.label12.Text = "Total:";
            this.label12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            // 
            // lblTotalContra
            // 
            this.lblTotalContra.BackColor = System.Drawing.Color.Transparent;
            this.lblTotalContra.Font = new System.Drawing.Font("Verdana", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.lblTotalContra.ForeColor = System.Drawing.Color.RoyalBlue;
            this.lblTotalContra.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft;
            this.lblTotalContra.Location = new System.Drawing.Point(485, 200);
            this.lblTotalContra.Name = "lblTotalContra";
            this.lblTotalContra.Size = new System.Drawing.Size(200, 16);
            this.lblTotalContra.TabIndex = 183;
            this.lblTotalContra.Text = "total";
            this.lblTotalContra.TextAlign = System.Drawing.ContentAlignment.MiddleRight;
            // 
            // panel9
            // 
            this.panel9.BackColor = System.Drawing.Color.DodgerBlue;
            this.panel9.Controls.Add(this.button_24);
            this.panel9.Controls.Add(this.button_25);
            this.panel9.Controls.Add(this.label11);
            this.panel9.Location = new System.Drawing.Point(0, 0);
            this.panel9.Name = "panel9";
            this.panel9.Size = new System.Drawing.Size(700, 25);
            this.panel9.TabIndex = 182;
            // 
            // label11
            // 
            this.label11.BackColor = System.Drawing.Color.Transparent;
            this.label11.Font = new System.Drawing.Font("Verdana", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label11.ForeColor = System.Drawing.Color.White;
            this.label11.Location = new System.Drawing.Point(3, 4);
            this.label11.Name = "label11";
            this.label11.Size = new System.Drawing.Size(694, 16);
            this.label11.TabIndex = 180;
            this.label11.Text = "Conta";
            this.label11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            // 
            // txtPesquisa
            // 
            this.txtPesquisa.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.txtPesquisa.Location = new System.Drawing.Point(146, 24);
            this.txtPesquisa.Name = "txtPesquisa";
            this.txtPesquisa.Size = new System.Drawing.Size(537, 20);
            this.txtPesquisa.TabIndex = 182;
            this.txtPesquisa.Visible = false;
            this.txtPesquisa.TextChanged += new System.EventHandler(this.txtPesquisa_TextChanged);
            // 
            // panel8
            // 
            this.panel8.BackColor = System.Drawing.Color.DodgerBlue;
            this.panel8.Controls.Add(this.button_22);
            this.panel8.Controls.Add(this.lblConta);
            this.panel8.Location = new System.Drawing.Point(0, 0);
            this.panel8.Name = "panel8";
            this.panel8.Size = new System.Drawing.Size(790, 25);
            this.panel8.TabIndex = 181;
            // 
            // lblConta
            // 
            this.lblConta.BackColor = System.Drawing.Color.Transparent;
            this.lblConta.Font = new System.Drawing.Font("Verdana", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.lblConta.ForeColor = System.Drawing.Color.White;
            this.lblConta.Location = new System.Drawing.Point(3, 4);
            this.lblConta.Name = "lblConta";
            this.lblConta.Size = new System.Drawing.Size(784, 16);
            this.lblConta.TabIndex = 180;
            this.lblConta.Text = "Conta";
            this.lblConta.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            // 
            // rbCompacto
            // 
            this.rbCompacto.AutoSize = true;
            this.rbCompacto.BackColor = System.Drawing.Color.Transparent;
            this.rbCompacto.Font = new System.Drawing.Font("Verdana", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.rbCompacto.ForeColor = System.Drawing.Color.RoyalBlue;
            this.rbCompacto.Location = new System.Drawing.Point(244, 203);
            this.rbCompacto.Name = "rbCompacto";
            this.rbCompacto.Size = new System.Drawing.Size(83, 17);
            this.rbCompacto.TabIndex = 193;
            this.rbCompacto.Text = "Compacto";
            this.toolTip1.SetToolTip(this.rbCompacto, "Exibe o relatório compacto!");
            this.rbCompacto.UseVisualStyleBackColor = false;
            // 
            // Ge_46_00
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.ClientSize = new System.Drawing.Size(1206, 547);
            this.Color2 = System.Drawing.Color.White;
            this.Controls.Add(this.painelVarias);
            this.Controls.Add(this.panelPesquisa);
            this.Controls.Add(this.painelConta);
            this.Controls.Add(this.btnUmaConta);
            this.Controls.Add(this.button_26);
            this.Controls.Add(this.panelRelat);
            this.Controls.Add(this.panel3);
            this.Controls.Add(this.btnRelatorio);
            this.Controls.Add(this.panel2);
            this.Controls.Add(this.label8);
            this.Controls.Add(this.btnVariasContas);
            this.Controls.Add(this.label7);
            this.Controls.Add(this.panel1);
            this.Icon = ((System.Drawing.Icon)(resources.GetObject("$this.Icon")));
            this.MaximizeBox = false;
            this.Name = "Ge_46_00";
            this.Shown += new System.EventHandler(this.Ge_46_00_Shown);
            this.Controls.SetChildIndex(this.panel1, 0);
            this.Controls.SetChildIndex(this.label7, 0);
            this.Controls.SetChildIndex(this.btnVariasContas, 0);
            this.Controls.SetChildIndex(this.label8, 0);
            this.Controls.SetChildIndex(this.panel2, 0);
            this.Controls.SetChildIndex(this.btnRelatorio, 0);
            this.Controls.SetChildIndex(this.panel3, 0);
            this.Controls.SetChildIndex(this.panelRelat, 0);
            this.Controls.SetChildIndex(this.button_26, 0);
            this.Controls.SetChildIndex(this.btnUmaConta, 0);
            this.Controls.SetChildIndex(this.painelConta, 0);
            this.Controls.SetChildIndex(this.panelPesquisa, 0);
            this.Controls.SetChildIndex(this.painelVarias, 0);
            this.Controls.SetChildIndex(this.painelGradiente_Controles, 0);
            this.painelGradiente_Controles.ResumeLayout(false);
            this.painelGradiente_Controles.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.pictureBox_helpControles)).EndInit();
            this.painelConta.ResumeLayout(false);
            this.painelConta.PerformLayout();
            this.panel5.ResumeLayout(false);
            this.panel5.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.dts2)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.dts1)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.grid31)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.ds)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.dsPesquisa)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.dsContraPartida)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.grid32)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.grid33)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.tabelasitensBindingSource)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.dts4)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.correnteBindingSource)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.dts3)).EndInit();
            this.panel3.ResumeLayout(false);
            this.panel3.PerformLayout();
            this.panel2.ResumeLayout(false);
            this.panel2.PerformLayout();
            this.panel1.ResumeLayout(false);
            this.panel1.PerformLayout();
            this.painelVarias.ResumeLayout(false);
            this.painelVarias.PerformLayout();
            this.panel4.ResumeLayout(false);
            this.panel4.PerformLayout();
            this.panelPesquisa.ResumeLayout(false);
            this.panel6.ResumeLayout(false);
            this.panel6.PerformLayout();
            this.panelRelat.ResumeLayout(false);
            this.panelRelat.PerformLayout();
            this.panelContrapartida.ResumeLayout(false);
            this.panelContrapartida.PerformLayout();
            this.panel9.ResumeLayout(false);
            this.panel8.ResumeLayout(false);
            this.ResumeLayout(false);
            this.PerformLayout();
        }

        #endregion
        public Meus_Controles.PainelGradiente painelConta;
        private Meus_Controles.Button_2 button_21;
        private System.Windows.Forms.ToolTip toolTip1;
        private Meus_Controles.Button_2 btnPesquisaConta;
        public System.Windows.Forms.ComboBox combo_sub_conta;
        public dataset.dts2 dts2;
        public System.Windows.Forms.ComboBox combo_conta;
        public dataset.dts1 dts1;
        private System.Windows.Forms.Label label2;
        private System.Windows.Forms.Label label3;
        private Meus_Controles.Button_2 btnVariasContas;
        private Meus_Controles.Button_2 btnUmaConta;
        public Meus_Controles.PainelGradiente painelVarias;
        private System.Data.DataSet ds;
        private System.Data.DataTable dsPesquisa;
        private System.Windows.Forms.BindingSource tabelasitensBindingSource;
        public dataset.dts4 dts4;
        private System.Windows.Forms.BindingSource correnteBindingSource;
        private dataset.dts3 dts3;
        private System.Windows.Forms.CheckBox ckSaldo;
        private System.Windows.Forms.Label label4;
        private System.Windows.Forms.Label label5;
        private System.Windows.Forms.Panel panel3;
        public System.Windows.Forms.DateTimePicker dateFinal;
        private Meus_Controles.Button_2 btnRelatorio;
        private System.Windows.Forms.Panel panel2;
        public System.Windows.Forms.DateTimePicker dateInicial;
        private System.Windows.Forms.Panel panel1;
        private System.Windows.Forms.ListBox ListContas;
        private Meus_Controles.Button_2 btnPadrao;
        private System.Windows.Forms.CheckBox ckTodas;
        private Meus_Controles.Button_2 button_23;
        public System.Windows.Forms.RadioButton radioResumido;
        private System.Windows.Forms.Label label1;
        private System.Windows.Forms.Label label6;
        public System.Windows.Forms.RadioButton radioCompleto;
        private Meus_Controles.Button_2 btnLimparLista;
        public System.Windows.Forms.ComboBox comboSubContasAdd;
        private Meus_Controles.Button_2 btnDelete;
        private Meus_Controles.Button_2 btnAdd;
        public System.Windows.Forms.ComboBox comboContasAdd;
        private Meus_Controles.Button_2 btnPContas;
        private System.Windows.Forms.Label label7;
        private System.Windows.Forms.Label label8;
        private System.Windows.Forms.Panel panel5;
        private System.Windows.Forms.Label label10;
        private System.Windows.Forms.Panel panel4;
        private System.Windows.Forms.Label label9;
        private System.Windows.Forms.Panel panelPesquisa;
        private Meus_Controles.Button_2 btnClose;
        private Meus_Controles.Grid3 grid31;
        private System.Windows.Forms.DataGridViewTextBoxColumn descricao;
        private System.Windows.Forms.DataGridViewTextBoxColumn auxiliar;
        private System.Windows.Forms.Panel panel6;
        private Meus_Controles.Button_2 btnFiltro;
        private System.Windows.Forms.TextBox txtConta;
        private System.Windows.Forms.Panel panelRelat;
        private Meus_Controles.Button_2 button_22;
        private Meus_Controles.Grid3 grid32;
        private System.Windows.Forms.Label lblConta;
        private System.Windows.Forms.Panel panel8;
        private System.Data.DataTable dsContraPartida;
        private System.Data.DataColumn dataColumn1;
        private System.Data.DataColumn dataColumn2;
        private System.Windows.Forms.Panel panelContrapartida;
        private Meus_Controles.Grid3 grid33;
        private Meus_Controles.Button_2 button_24;
        private System.Windows.Forms.Label lblTotalContra;
        private System.Windows.Forms.Panel panel9;
        private Meus_Controles.Button_2 button_25;
        private System.Windows.Forms.Label label11;
        private System.Windows.Forms.Label label12;
        private System.Windows.Forms.DataGridViewTextBoxColumn nomecontaDataGridViewTextBoxColumn;
        private System.Windows.Forms.DataGridViewTextBoxColumn valorDataGridViewTextBoxColumn;
        private System.Windows.Forms.DataGridViewTextBoxColumn dataDataGridViewTextBoxColumn;
        private System.Windows.Forms.DataGridViewTextBoxColumn conta_;
        private System.Windows.Forms.DataGridViewTextBoxColumn complemento;
        private System.Windows.Forms.DataGridViewTextBoxColumn dataGridViewTextBoxColumn1;
        private System.Windows.Forms.DataGridViewTextBoxColumn nome_conta;
        private System.Windows.Forms.DataGridViewButtonColumn valor;
        private System.Windows.Forms.DataGridViewTextBoxColumn nrocomum;
        private System.Windows.Forms.DataGridViewTextBoxColumn id;
        private System.Windows.Forms.TextBox txtPesquisa;
        private Meus_Controles.Button_2 button_26;
        private Meus_Controles.Button_2 btnAddAllContas;
        public System.Windows.Forms.RadioButton rbCompacto;
    }
}
