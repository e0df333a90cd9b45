namespace financeiro
{
    partial class Fi_22_00
    {
        private System.ComponentModel.IContainer components = null;

        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        private void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(Fi_22_00));
            System.Windows.Forms.DataGridViewCellStyle dataGridViewCellStyle1 = new System.Windows.Forms.DataGridViewCellStyle();
            System.Windows.Forms.DataGridViewCellStyle dataGridViewCellStyle2 = new System.Windows.Forms.DataGridViewCellStyle();
            System.Windows.Forms.DataGridViewCellStyle dataGridViewCellStyle3 = new System.Windows.Forms.DataGridViewCellStyle();
            System.Windows.Forms.DataGridViewCellStyle dataGridViewCellStyle4 = new System.Windows.Forms.DataGridViewCellStyle();
            this.label3 = new System.Windows.Forms.Label();
            this.label2 = new System.Windows.Forms.Label();
            this.label_nome = new System.Windows.Forms.Label();
            this.label_cpf_cnpj = new System.Windows.Forms.Label();
            this.label1 = new System.Windows.Forms.Label();
            this.btn_filtrar = new Meus_Controles.Button_2();
            this.ds = new System.Data.DataSet();
            this.arquivo_retorno = new System.Data.DataTable();
            this.dataColumn1 = new System.Data.DataColumn();
            this.dataColumn2 = new System.Data.DataColumn();
            this.dataColumn3 = new System.Data.DataColumn();
            this.dataColumn5 = new System.Data.DataColumn();
            this.dataColumn6 = new System.Data.DataColumn();
            this.dataColumn7 = new System.Data.DataColumn();
            this.dataColumn8 = new System.Data.DataColumn();
            this.dataColumn9 = new System.Data.DataColumn();
            this.dataColumn10 = new System.Data.DataColumn();
            this.dataColumn11 = new System.Data.DataColumn();
            this.dataColumn12 = new System.Data.DataColumn();
            this.dataColumn13 = new System.Data.DataColumn();
            this.dataColumn4 = new System.Data.DataColumn();
            this.dataColumn14 = new System.Data.DataColumn();
            this.dataColumn15 = new System.Data.DataColumn();
            this.dataColumn16 = new System.Data.DataColumn();
            this.dataColumn17 = new System.Data.DataColumn();
            this.dataColumn18 = new System.Data.DataColumn();
            this.openFileDialog1 = new System.Windows.Forms.OpenFileDialog();
            this.label4 = new System.Windows.Forms.Label();
            this.label_nro_remessa = new System.Windows.Forms.Label();
            this.arquivo_retornobindingSource = new System.Windows.Forms.BindingSource(this.components);
            this.grid31 = new Meus_Controles.Grid3();
            this.baixarDataGridViewCheckBoxColumn = new System.Windows.Forms.DataGridViewCheckBoxColumn();
            this.nomeDataGridViewTextBoxColumn = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.vencimentoDataGridViewTextBoxColumn = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.valorDataGridViewTextBoxColumn = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.valorpagoDataGridViewTextBoxColumn = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.tituloDataGridViewTextBoxColumn = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.diversosBindingSource = new System.Windows.Forms.BindingSource(this.components);
            this.label5 = new System.Windows.Forms.Label();
            this.label6 = new System.Windows.Forms.Label();
            this.label7 = new System.Windows.Forms.Label();
            this.label8 = new System.Windows.Forms.Label();
            this.label_ocorrencia = new System.Windows.Forms.Label();
            this.label_valor_pago = new System.Windows.Forms.Label();
            this.label_desconto = new System.Windows.Forms.Label();
            this.label_acrescimo = new System.Windows.Forms.Label();
            this.label10 = new System.Windows.Forms.Label();
            this.txt_total_valor = new Meus_Controles.TextBox_global();
            this.txt_total_pago = new Meus_Controles.TextBox_global();
            this.label11 = new System.Windows.Forms.Label();
            this.checkBox_selecionarTodos = new System.Windows.Forms.CheckBox();
            this.txt_titulos_selecionados = new Meus_Controles.TextBox_global();
            this.label12 = new System.Windows.Forms.Label();
            this.btn_baixar = new Meus_Controles.Button_2();
            this.empresa_parametroBindingSource = new System.Windows.Forms.BindingSource(this.components);
            this.titulosBindingSource = new System.Windows.Forms.BindingSource(this.components);
            this.correnteBindingSource = new System.Windows.Forms.BindingSource(this.components);
            this.contasBindingSource = new System.Windows.Forms.BindingSource(this.components);
            this.panel_baixa = new System.Windows.Forms.Panel();
            this.dateTimePicker1 = new System.Windows.Forms.DateTimePicker();
            this.label16 = new System.Windows.Forms.Label();
            this.txt_complemento = new Meus_Controles.TextBox_global();
            this.btn_concluir = new Meus_Controles.Button_2();
            this.label15 = new System.Windows.Forms.Label();
            this.comboconta = new System.Windows.Forms.ComboBox();
            this.label14 = new System.Windows.Forms.Label();
            this.button1 = new System.Windows.Forms.Button();
            this.panel2 = new System.Windows.Forms.Panel();
            this.label13 = new System.Windows.Forms.Label();
            this.caixa_movimentoBindingSource = new System.Windows.Forms.BindingSource(this.components);
            this.contrapartidaBindingSource = new System.Windows.Forms.BindingSource(this.components);
            this.label17 = new System.Windows.Forms.Label();
            this.label18 = new System.Windows.Forms.Label();
            this.label19 = new System.Windows.Forms.Label();
            this.sispagBindingSource = new System.Windows.Forms.BindingSource(this.components);
            this.dts1 = new dataset.dts1();
            this.dts2 = new dataset.dts2();
            this.dts3 = new dataset.dts3();
            this.dts4 = new dataset.dts4();
            this.painelGradiente_Controles.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.pictureBox_helpControles)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.ds)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.arquivo_retorno)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.arquivo_retornobindingSource)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.grid31)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.diversosBindingSource)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.empresa_parametroBindingSource)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.titulosBindingSource)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.correnteBindingSource)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.contasBindingSource)).BeginInit();
            this.panel_baixa.SuspendLayout();
            this.panel2.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.caixa_movimentoBindingSource)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.contrapartidaBindingSource)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.sispagBindingSource)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.dts1)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.dts2)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.dts3)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.dts4)).BeginInit();
            this.SuspendLayout();
            // 
            // painelGradiente_Controles
            // 
            this.painelGradiente_Controles.Size = new System.Drawing.Size(705, 38);
            // 
            // pictureBox_helpControles
            // 
            this.pictureBox_helpControles.Location = new System.Drawing.Point(663, 1);
            this.pictureBox_helpControles.Click += new System.EventHandler(this.pictureBox_helpControles_Click);
            // 
            // label_Controles
            // 
            this.label_Controles.Size = new System.Drawing.Size(261, 18);
            this.label_Controles.Text = "SISPAG - ARQUIVO RETORNO (A PAGAR)";
            // 
            // checkBox_controles
            // 
            this.checkBox_controles.Location = new System.Drawing.Point(608, 10);
            // 
            // label3
            // 
            this.label3.AutoSize = true;
            this.label3.BackColor = System.Drawing.Color.Transparent;
            this.label3.Font = new System.Drawing.Font("Microsoft Sans Serif", 10F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label3.ForeColor = System.Drawing.Color.Navy;
            this.label3.Location = new System.Drawing.Point(18, 39);
            this.label3.Name = "label3";
            this.label3.Size = new System.Drawing.Size(64, 17);
            this.label3.TabIndex = 58;
            this.label3.Text = "Empresa";
            // 
            // label2
            // 
            this.label2.AutoSize = true;
            this.label2.BackColor = System.Drawing.Color.Transparent;
            this.label2.Font = new System.Drawing.Font("Microsoft Sans Serif", 10F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label2.ForeColor = System.Drawing.Color.Navy;
            this.label2.Location = new System.Drawing.Point(156, 58);
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size(49, 17);
            this.label2.TabIndex = 55;
            this.label2.Text = "NOME";
            // 
            // label_nome
            // 
            this.label_nome.BackColor = System.Drawing.Color.Transparent;
            this.label_nome.Font = new System.Drawing.Font("Microsoft Sans Serif", 10F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label_nome.ForeColor = System.Drawing.Color.RoyalBlue;
            this.label_nome.Location = new System.Drawing.Point(157, 75);
            this.label_nome.Name = "label_nome";
            this.label_nome.Size = new System.Drawing.Size(409, 20);
            this.label_nome.TabIndex = 57;
            this.label_nome.Text = "NOME ";
            // 
            // label_cpf_cnpj
            // 
            this.label_cpf_cnpj.Font = new System.Drawing.Font("Microsoft Sans Serif", 10F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label_cpf_cnpj.ForeColor = System.Drawing.Color.RoyalBlue;
            this.label_cpf_cnpj.Location = new System.Drawing.Point(19, 75);
            this.label_cpf_cnpj.Name = "label_cpf_cnpj";
            this.label_cpf_cnpj.Size = new System.Drawing.Size(128, 20);
            this.label_cpf_cnpj.TabIndex = 56;
            this.label_cpf_cnpj.Text = "CPF/CNPJ";
            // 
            // label1
            // 
            this.label1.AutoSize = true;
            this.label1.BackColor = System.Drawing.Color.Transparent;
            this.label1.Font = new System.Drawing.Font("Microsoft Sans Serif", 10F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label1.ForeColor = System.Drawing.Color.Navy;
            this.label1.Location = new System.Drawing.Point(19, 58);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(73, 17);
            this.label1.TabIndex = 54;
            this.label1.Text = "CPF/CNPJ";
            // 
            // btn_filtrar
            // 
            this.btn_filtrar.AdjustImageLocation = new System.Drawing.Point(0, 0);
            this.btn_filtrar.BackColor = System.Drawing.Color.Transparent;
            this.btn_filtrar.Font = new System.Drawing.Font("Tahoma", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.btn_filtrar.Image = ((System.Drawing.Image)(resources.GetObject("btn_filtrar.Image")));
            this.btn_filtrar.ImageAlign = System.Drawing.ContentAlignment.TopCenter;
            this.btn_filtrar.Location = new System.Drawing.Point(266, 100);
            this.btn_filtrar.Name = "btn_filtrar";
            this.btn_filtrar.PressedButton = false;
            this.btn_filtrar.Size = new System.Drawing.Size(117, 50);
            this.btn_filtrar.TabIndex = 59;
            this.btn_filtrar.Text = "Localizar arquivo";
            this.btn_filtrar.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            this.btn_filtrar.Click += new System.EventHandler(this.btn_filtrar_Click);
            // 
            // ds
            // 
            this.ds.DataSetName = "NewDataSet";
            this.ds.Tables.AddRange(new System.Data.DataTable[] {
            this.arquivo_retorno});
            // 
            // arquivo_retorno
            // 
            this.arquivo_retorno.Columns.AddRange(new System.Data.DataColumn[] {
            this.dataColumn1,
            this.dataColumn2,
            this.dataColumn3,
            this.dataColumn5,
            this.dataColumn6,
            this.dataColumn7,
            this.dataColumn8,
            this.dataColumn9,
            this.dataColumn10,
            this.dataColumn11,
            this.dataColumn12,
            this.dataColumn13,
            this.dataColumn4,
            this.dataColumn14,
            this.dataColumn15,
            this.dataColumn16,
            this.dataColumn17,
            this.dataColumn18});
            this.arquivo_retorno.TableName = "arquivo_retorno";
            // 
            // dataColumn1
            // 
            this.dataColumn1.ColumnName = "nome";
            // 
            // dataColumn2
            // 
            this.dataColumn2.ColumnName = "vencimento";
            this.dataColumn2.DataType = typeof(System.DateTime);
            // 
            // dataColumn3
            // 
            this.dataColumn3.ColumnName = "valor";
            this.dataColumn3.DataType = typeof(double);
            // 
            // dataColumn5
            // 
            this.dataColumn5.ColumnName = "baixar";
            this.dataColumn5.DataType = typeof(bool);
            // 
            // dataColumn6
            // 
            this.dataColumn6.ColumnName = "ocorrencia";
            // 
            // dataColumn7
            // 
            this.dataColumn7.ColumnName = "desconto";
            this.dataColumn7.DataType = typeof(double);
            // 
            // dataColumn8
            // 
            this.dataColumn8.ColumnName = "acrescimo";
            this.dataColumn8.DataType = typeof(double);
            // 
            // dataColumn9
            // 
            this.dataColumn9.ColumnName = "valor_pago";
            this.dataColumn9.DataType = typeof(double);
            // 
            // dataColumn10
            // 
            this.dataColumn10.ColumnName = "valor_liquido";
            this.dataColumn10.DataType = typeof(double);
            // 
            // dataColumn11
            // 
            this.dataColumn11.ColumnName = "baixado";
            this.dataColumn11.DataType = typeof(bool);
            // 
            // dataColumn12
            // 
            this.dataColumn12.ColumnName = "titulo_localizado";
            this.dataColumn12.DataType = typeof(bool);
            // 
            // dataColumn13
            // 
            this.dataColumn13.ColumnName = "titulo";
            this.dataColumn13.DataType = typeof(int);
            // 
            // dataColumn4
            // 
            this.dataColumn4.ColumnName = "pode_baixar";
            this.dataColumn4.DataType = typeof(bool);
            // 
            // dataColumn14
            // 
            this.dataColumn14.ColumnName = "banco";
            // 
            // dataColumn15
            // 
            this.dataColumn15.ColumnName = "agencia";
            // 
            // dataColumn16
            // 
            this.dataColumn16.ColumnName = "conta";
            // 
            // dataColumn17
            // 
            this.dataColumn17.ColumnName = "pendente";
            this.dataColumn17.DataType = typeof(bool);
            // 
            // dataColumn18
            // 
            this.dataColumn18.ColumnName = "retorno_erro";
            this.dataColumn18.DataType = typeof(bool);
            // 
            // openFileDialog1
            // 
            this.openFileDialog1.FileName = "openFileDialog1";
            // 
            // label4
            // 
            this.label4.AutoSize = true;
            this.label4.BackColor = System.Drawing.Color.Transparent;
            this.label4.Font = new System.Drawing.Font("Microsoft Sans Serif", 10F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label4.ForeColor = System.Drawing.Color.Navy;
            this.label4.Location = new System.Drawing.Point(596, 40);
            this.label4.Name = "label4";
            this.label4.Size = new System.Drawing.Size(85, 17);
            this.label4.TabIndex = 60;
            this.label4.Text = "Identificador";
            // 
            // label_nro_remessa
            // 
            this.label_nro_remessa.BackColor = System.Drawing.Color.Transparent;
            this.label_nro_remessa.Font = new System.Drawing.Font("Microsoft Sans Serif", 11F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label_nro_remessa.ForeColor = System.Drawing.Color.Green;
            this.label_nro_remessa.Location = new System.Drawing.Point(610, 65);
            this.label_nro_remessa.Name = "label_nro_remessa";
            this.label_nro_remessa.Size = new System.Drawing.Size(68, 20);
            this.label_nro_remessa.TabIndex = 61;
            this.label_nro_remessa.Text = "0";
            // 
            // arquivo_retornobindingSource
            // 
            this.arquivo_retornobindingSource.DataMember = "arquivo_retorno";
            this.arquivo_retornobindingSource.DataSource = this.ds;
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
            this.baixarDataGridViewCheckBoxColumn,
            this.nomeDataGridViewTextBoxColumn,
            this.vencimentoDataGridViewTextBoxColumn,
            this.valorDataGridViewTextBoxColumn,
            this.valorpagoDataGridViewTextBoxColumn,
            this.tituloDataGridViewTextBoxColumn});
            this.grid31.DataSource = this.arquivo_retornobindingSource;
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
            this.grid31.Location = new System.Drawing.Point(6, 155);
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
            this.grid31.Size = new System.Drawing.Size(689, 198);
            this.grid31.TabIndex = 62;
            this.grid31.texto_maiusculo = true;
            this.grid31.CellContentClick += new System.Windows.Forms.DataGridViewCellEventHandler(this.grid31_CellContentClick);
            // 
            // baixarDataGridViewCheckBoxColumn
            // 
            this.baixarDataGridViewCheckBoxColumn.DataPropertyName = "baixar";
            this.baixarDataGridViewCheckBoxColumn.HeaderText = "";
            this.baixarDataGridViewCheckBoxColumn.Name = "baixarDataGridViewCheckBoxColumn";
            this.baixarDataGridViewCheckBoxColumn.Width = 40;
            // 
            // nomeDataGridViewTextBoxColumn
            // 
            this.nomeDataGridViewTextBoxColumn.DataPropertyName = "nome";
            this.nomeDataGridViewTextBoxColumn.HeaderText = "Nome";
            this.nomeDataGridViewTextBoxColumn.Name = "nomeDataGridViewTextBoxColumn";
            this.nomeDataGridViewTextBoxColumn.ReadOnly = true;
            this.nomeDataGridViewTextBoxColumn.Width = 250;
            // 
            // vencimentoDataGridViewTextBoxColumn
            // 
            this.vencimentoDataGridViewTextBoxColumn.DataPropertyName = "vencimento";
            this.vencimentoDataGridViewTextBoxColumn.HeaderText = "Vencimento";
            this.vencimentoDataGridViewTextBoxColumn.Name = "vencimentoDataGridViewTextBoxColumn";
            this.vencimentoDataGridViewTextBoxColumn.ReadOnly = true;
            // 
            // valorDataGridViewTextBoxColumn
            // 
            this.valorDataGridViewTextBoxColumn.DataPropertyName = "valor";
            this.valorDataGridViewTextBoxColumn.HeaderText = "Valor";
            this.valorDataGridViewTextBoxColumn.Name = "valorDataGridViewTextBoxColumn";
            this.valorDataGridViewTextBoxColumn.ReadOnly = true;
            // 
            // valorpagoDataGridViewTextBoxColumn
            // 
            this.valorpagoDataGridViewTextBoxColumn.DataPropertyName = "valor_pago";
            this.valorpagoDataGridViewTextBoxColumn.HeaderText = "V. Pagam.";
            this.valorpagoDataGridViewTextBoxColumn.Name = "valorpagoDataGridViewTextBoxColumn";
            this.valorpagoDataGridViewTextBoxColumn.ReadOnly = true;
            // 
            // tituloDataGridViewTextBoxColumn
            // 
            this.tituloDataGridViewTextBoxColumn.DataPropertyName = "titulo";
            this.tituloDataGridViewTextBoxColumn.HeaderText = "Título";
            this.tituloDataGridViewTextBoxColumn.Name = "tituloDataGridViewTextBoxColumn";
            this.tituloDataGridViewTextBoxColumn.ReadOnly = true;
            // 
            // diversosBindingSource
            // 
            this.diversosBindingSource.DataMember = "diversos";
            this.diversosBindingSource.DataSource = this.dts2;
            // 
            // label5
            // 
            this.label5.AutoSize = true;
            this.label5.BackColor = System.Drawing.Color.Transparent;
            this.label5.Font = new System.Drawing.Font("Microsoft Sans Serif", 9F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label5.ForeColor = System.Drawing.Color.Navy;
            this.label5.Location = new System.Drawing.Point(12, 403);
            this.label5.Name = "label5";
            this.label5.Size = new System.Drawing.Size(109, 15);
            this.label5.TabIndex = 63;
            this.label5.Text = "Motivo Ocorrência:";
            // 
            // label6
            // 
            this.label6.AutoSize = true;
            this.label6.BackColor = System.Drawing.Color.Transparent;
            this.label6.Font = new System.Drawing.Font("Microsoft Sans Serif", 9F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label6.ForeColor = System.Drawing.Color.Navy;
            this.label6.Location = new System.Drawing.Point(12, 441);
            this.label6.Name = "label6";
            this.label6.Size = new System.Drawing.Size(127, 15);
            this.label6.TabIndex = 64;
            this.label6.Text = "Acréscimo:....................";
            // 
            // label7
            // 
            this.label7.AutoSize = true;
            this.label7.BackColor = System.Drawing.Color.Transparent;
            this.label7.Font = new System.Drawing.Font("Microsoft Sans Serif", 9F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label7.ForeColor = System.Drawing.Color.Navy;
            this.label7.Location = new System.Drawing.Point(12, 462);
            this.label7.Name = "label7";
            this.label7.Size = new System.Drawing.Size(128, 15);
            this.label7.TabIndex = 65;
            this.label7.Text = "Desconto:......................";
            // 
            // label8
            // 
            this.label8.AutoSize = true;
            this.label8.BackColor = System.Drawing.Color.Transparent;
            this.label8.Font = new System.Drawing.Font("Microsoft Sans Serif", 9F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label8.ForeColor = System.Drawing.Color.Navy;
            this.label8.Location = new System.Drawing.Point(12, 484);
            this.label8.Name = "label8";
            this.label8.Size = new System.Drawing.Size(138, 15);
            this.label8.TabIndex = 66;
            this.label8.Text = "Valor Pagamento:...........";
            // 
            // label_ocorrencia
            // 
            this.label_ocorrencia.BackColor = System.Drawing.Color.Transparent;
            this.label_ocorrencia.DataBindings.Add(new System.Windows.Forms.Binding("Text", this.arquivo_retornobindingSource, "ocorrencia", true));
            this.label_ocorrencia.Font = new System.Drawing.Font("Microsoft Sans Serif", 9F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label_ocorrencia.ForeColor = System.Drawing.Color.Red;
            this.label_ocorrencia.Location = new System.Drawing.Point(122, 403);
            this.label_ocorrencia.Name = "label_ocorrencia";
            this.label_ocorrencia.Size = new System.Drawing.Size(563, 34);
            this.label_ocorrencia.TabIndex = 68;
            this.label_ocorrencia.Text = "ocorrencia";
            // 
            // label_valor_pago
            // 
            this.label_valor_pago.AutoSize = true;
            this.label_valor_pago.BackColor = System.Drawing.Color.Transparent;
            this.label_valor_pago.DataBindings.Add(new System.Windows.Forms.Binding("Text", this.arquivo_retornobindingSource, "valor_pago", true));
            this.label_valor_pago.Font = new System.Drawing.Font("Microsoft Sans Serif", 9F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label_valor_pago.ForeColor = System.Drawing.Color.RoyalBlue;
            this.label_valor_pago.Location = new System.Drawing.Point(134, 484);
            this.label_valor_pago.Name = "label_valor_pago";
            this.label_valor_pago.Size = new System.Drawing.Size(35, 15);
            this.label_valor_pago.TabIndex = 71;
            this.label_valor_pago.Text = "0,00";
            // 
            // label_desconto
            // 
            this.label_desconto.AutoSize = true;
            this.label_desconto.BackColor = System.Drawing.Color.Transparent;
            this.label_desconto.DataBindings.Add(new System.Windows.Forms.Binding("Text", this.arquivo_retornobindingSource, "desconto", true));
            this.label_desconto.Font = new System.Drawing.Font("Microsoft Sans Serif", 9F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label_desconto.ForeColor = System.Drawing.Color.RoyalBlue;
            this.label_desconto.Location = new System.Drawing.Point(134, 462);
            this.label_desconto.Name = "label_desconto";
            this.label_desconto.Size = new System.Drawing.Size(35, 15);
            this.label_desconto.TabIndex = 70;
            this.label_desconto.Text = "0,00";
            // 
            // label_acrescimo
            // 
            this.label_acrescimo.AutoSize = true;
            this.label_acrescimo.BackColor = System.Drawing.Color.Transparent;
            this.label_acrescimo.DataBindings.Add(new System.Windows.Forms.Binding("Text", this.arquivo_retornobindingSource, "acrescimo", true));
            this.label_acrescimo.Font = new System.Drawing.Font("Microsoft Sans Serif", 9F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label_acrescimo.ForeColor = System.Drawing.Color.RoyalBlue;
            this.label_acrescimo.Location = new System.Drawing.Point(134, 441);
            this.label_acrescimo.Name = "label_acrescimo";
            this.label_acrescimo.Size = new System.Drawing.Size(35, 15);
            this.label_acrescimo.TabIndex = 69;
            this.label_acrescimo.Text = "0,00";
            // 
            // label10
            // 
            this.label10.AutoSize = true;
            this.label10.BackColor = System.Drawing.Color.Transparent;
            this.label10.Font = new System.Drawing.Font("Microsoft Sans Serif", 9F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label10.ForeColor = System.Drawing.Color.Navy;
            this.label10.Location = new System.Drawing.Point(283, 365);
            this.label10.Name = "label10";
            this.label10.Size = new System.Drawing.Size(66, 15);
            this.label10.TabIndex = 73;
            this.label10.Text = "Total valor:";
            // 
            // txt_total_valor
            // 
            this.txt_total_valor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.txt_total_valor.Enabled = false;
            this.txt_total_valor.Font = new System.Drawing.Font("Verdana", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.txt_total_valor.ForeColor = System.Drawing.Color.Navy;
            this.txt_total_valor.Location = new System.Drawing.Point(348, 363);
            this.txt_total_valor.Name = "txt_total_valor";
            this.txt_total_valor.Size = new System.Drawing.Size(100, 21);
            this.txt_total_valor.TabIndex = 74;
            // 
            // txt_total_pago
            // 
            this.txt_total_pago.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.txt_total_pago.Enabled = false;
            this.txt_total_pago.Font = new System.Drawing.Font("Verdana", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.txt_total_pago.ForeColor = System.Drawing.Color.Navy;
            this.txt_total_pago.Location = new System.Drawing.Point(582, 363);
            this.txt_total_pago.Name = "txt_total_pago";
            this.txt_total_pago.Size = new System.Drawing.Size(100, 21);
            this.txt_total_pago.TabIndex = 76;
            // 
            // label11
            // 
            this.label11.AutoSize = true;
            this.label11.BackColor = System.Drawing.Color.Transparent;
            this.label11.Font = new System.Drawing.Font("Microsoft Sans Serif", 9F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label11.ForeColor = System.Drawing.Color.Navy;
            this.label11.Location = new System.Drawing.Point(484, 365);
            this.label11.Name = "label11";
            this.label11.Size = new System.Drawing.Size(97, 15);
            this.label11.TabIndex = 75;
            this.label11.Text = "Total valor pago:";
            // 
            // checkBox_selecionarTodos
            // 
            this.checkBox_selecionarTodos.AutoSize = true;
            this.checkBox_selecionarTodos.ForeColor = System.Drawing.Color.RoyalBlue;
            this.checkBox_selecionarTodos.Location = new System.Drawing.Point(11, 133);
            this.checkBox_selecionarTodos.Name = "checkBox_selecionarTodos";
            this.checkBox_selecionarTodos.Size = new System.Drawing.Size(105, 17);
            this.checkBox_selecionarTodos.TabIndex = 77;
            this.checkBox_selecionarTodos.Text = "Selecionar todos";
            this.checkBox_selecionarTodos.UseVisualStyleBackColor = true;
            this.checkBox_selecionarTodos.Click += new System.EventHandler(this.checkBox_selecionarTodos_Click);
            // 
            // txt_titulos_selecionados
            // 
            this.txt_titulos_selecionados.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.txt_titulos_selecionados.Enabled = false;
            this.txt_titulos_selecionados.Font = new System.Drawing.Font("Verdana", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.txt_titulos_selecionados.ForeColor = System.Drawing.Color.Navy;
            this.txt_titulos_selecionados.Location = new System.Drawing.Point(139, 363);
            this.txt_titulos_selecionados.Name = "txt_titulos_selecionados";
            this.txt_titulos_selecionados.Size = new System.Drawing.Size(100, 21);
            this.txt_titulos_selecionados.TabIndex = 79;
            // 
            // label12
            // 
            this.label12.AutoSize = true;
            this.label12.BackColor = System.Drawing.Color.Transparent;
            this.label12.Font = new System.Drawing.Font("Microsoft Sans Serif", 9F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label12.ForeColor = System.Drawing.Color.Navy;
            this.label12.Location = new System.Drawing.Point(16, 365);
            this.label12.Name = "label12";
            this.label12.Size = new System.Drawing.Size(122, 15);
            this.label12.TabIndex = 78;
            this.label12.Text = "Títulos selecionados:";
            // 
            // btn_baixar
            // 
            this.btn_baixar.AdjustImageLocation = new System.Drawing.Point(0, 0);
            this.btn_baixar.BackColor = System.Drawing.Color.Transparent;
            this.btn_baixar.Enabled = false;
            this.btn_baixar.Font = new System.Drawing.Font("Tahoma", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.btn_baixar.ForeColor = System.Drawing.Color.Green;
            this.btn_baixar.Image = ((System.Drawing.Image)(resources.GetObject("btn_baixar.Image")));
            this.btn_baixar.ImageAlign = System.Drawing.ContentAlignment.TopCenter;
            this.btn_baixar.Location = new System.Drawing.Point(568, 435);
            this.btn_baixar.Name = "btn_baixar";
            this.btn_baixar.PressedButton = false;
            this.btn_baixar.Size = new System.Drawing.Size(90, 53);
            this.btn_baixar.TabIndex = 80;
            this.btn_baixar.Text = "Baixar";
            this.btn_baixar.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            this.btn_baixar.Click += new System.EventHandler(this.btn_baixar_Click);
            // 
            // empresa_parametroBindingSource
            // 
            this.empresa_parametroBindingSource.DataMember = "empresa_parametro";
            this.empresa_parametroBindingSource.DataSource = this.dts3;
            // 
            // titulosBindingSource
            // 
            this.titulosBindingSource.DataMember = "titulos";
            this.titulosBindingSource.DataSource = this.dts4;
            // 
            // correnteBindingSource
            // 
            this.correnteBindingSource.DataMember = "corrente";
            this.correnteBindingSource.DataSource = this.dts1;
            // 
            // contasBindingSource
            // 
            this.contasBindingSource.DataMember = "contas";
            this.contasBindingSource.DataSource = this.dts1;
            // 
            // panel_baixa
            // 
            this.panel_baixa.BackColor = System.Drawing.Color.White;
            this.panel_baixa.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel_baixa.Controls.Add(this.dateTimePicker1);
            this.panel_baixa.Controls.Add(this.label16);
            this.panel_baixa.Controls.Add(this.txt_complemento);
            this.panel_baixa.Controls.Add(this.btn_concluir);
            this.panel_baixa.Controls.Add(this.label15);
            this.panel_baixa.Controls.Add(this.comboconta);
            this.panel_baixa.Controls.Add(this.label14);
            this.panel_baixa.Controls.Add(this.button1);
            this.panel_baixa.Controls.Add(this.panel2);
            this.panel_baixa.Location = new System.Drawing.Point(116, 208);
            this.panel_baixa.Name = "panel_baixa";
            this.panel_baixa.Size = new System.Drawing.Size(471, 189);
            this.panel_baixa.TabIndex = 81;
            this.panel_baixa.Visible = false;
            // 
            // dateTimePicker1
            // 
            this.dateTimePicker1.CustomFormat = "";
            this.dateTimePicker1.Font = new System.Drawing.Font("Verdana", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.dateTimePicker1.Format = System.Windows.Forms.DateTimePickerFormat.Short;
            this.dateTimePicker1.Location = new System.Drawing.Point(354, 52);
            this.dateTimePicker1.Name = "dateTimePicker1";
            this.dateTimePicker1.Size = new System.Drawing.Size(112, 21);
            this.dateTimePicker1.TabIndex = 40;
            // 
            // label16
            // 
            this.label16.AutoSize = true;
            this.label16.BackColor = System.Drawing.Color.Transparent;
            this.label16.Font = new System.Drawing.Font("Verdana", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label16.ForeColor = System.Drawing.Color.RoyalBlue;
            this.label16.Location = new System.Drawing.Point(349, 35);
            this.label16.Name = "label16";
            this.label16.Size = new System.Drawing.Size(37, 13);
            this.label16.TabIndex = 41;
            this.label16.Text = "Data";
            // 
            // txt_complemento
            // 
            this.txt_complemento.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.txt_complemento.Font = new System.Drawing.Font("Verdana", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.txt_complemento.ForeColor = System.Drawing.Color.Navy;
            this.txt_complemento.Location = new System.Drawing.Point(11, 111);
            this.txt_complemento.MaxLength = 50;
            this.txt_complemento.Name = "txt_complemento";
            this.txt_complemento.Size = new System.Drawing.Size(455, 21);
            this.txt_complemento.TabIndex = 37;
            // 
            // btn_concluir
            // 
            this.btn_concluir.AdjustImageLocation = new System.Drawing.Point(0, 0);
            this.btn_concluir.BackColor = System.Drawing.Color.Transparent;
            this.btn_concluir.Font = new System.Drawing.Font("Tahoma", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.btn_concluir.ForeColor = System.Drawing.Color.Navy;
            this.btn_concluir.Location = new System.Drawing.Point(197, 150);
            this.btn_concluir.Name = "btn_concluir";
            this.btn_concluir.PressedButton = false;
            this.btn_concluir.Size = new System.Drawing.Size(75, 25);
            this.btn_concluir.TabIndex = 39;
            this.btn_concluir.Text = "Concluir";
            this.btn_concluir.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            this.btn_concluir.Click += new System.EventHandler(this.btn_concluir_Click);
            // 
            // label15
            // 
            this.label15.AutoSize = true;
            this.label15.BackColor = System.Drawing.Color.Transparent;
            this.label15.Font = new System.Drawing.Font("Verdana", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label15.ForeColor = System.Drawing.Color.RoyalBlue;
            this.label15.Location = new System.Drawing.Point(8, 94);
            this.label15.Name = "label15";
            this.label15.Size = new System.Drawing.Size(156, 13);
            this.label15.TabIndex = 38;
            this.label15.Text = "Complemento da baixa";
            // 
            // comboconta
            // 
            this.comboconta.DataSource = this.dts1;
            this.comboconta.DisplayMember = "contas.descricao";
            this.comboconta.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.comboconta.ForeColor = System.Drawing.Color.Navy;
            this.comboconta.FormattingEnabled = true;
            this.comboconta.Location = new System.Drawing.Point(8, 52);
            this.comboconta.Name = "comboconta";
            this.comboconta.Size = new System.Drawing.Size(340, 21);
            this.comboconta.TabIndex = 35;
            this.comboconta.ValueMember = "contas.auxiliar";
            // 
            // label14
            // 
            this.label14.AutoSize = true;
            this.label14.BackColor = System.Drawing.Color.Transparent;
            this.label14.Font = new System.Drawing.Font("Verdana", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label14.ForeColor = System.Drawing.Color.RoyalBlue;
            this.label14.Location = new System.Drawing.Point(8, 36);
            this.label14.Name = "label14";
            this.label14.Size = new System.Drawing.Size(56, 13);
            this.label14.TabIndex = 36;
            this.label14.Text = "Destino";
            // 
            // button1
            // 
            this.button1.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.button1.ForeColor = System.Drawing.Color.Red;
            this.button1.Location = new System.Drawing.Point(444, 2);
            this.button1.Name = "button1";
            this.button1.Size = new System.Drawing.Size(21, 20);
            this.button1.TabIndex = 1;
            this.button1.Text = "X";
            this.button1.UseVisualStyleBackColor = true;
            this.button1.Click += new System.EventHandler(this.button1_Click);
            // 
            // panel2
            // 
            this.panel2.BackColor = System.Drawing.Color.RoyalBlue;
            this.panel2.Controls.Add(this.label13);
            this.panel2.ForeColor = System.Drawing.Color.White;
            this.panel2.Location = new System.Drawing.Point(-2, 0);
            this.panel2.Name = "panel2";
            this.panel2.Size = new System.Drawing.Size(472, 26);
            this.panel2.TabIndex = 0;
            // 
            // label13
            // 
            this.label13.AutoSize = true;
            this.label13.Font = new System.Drawing.Font("Microsoft Sans Serif", 10F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label13.Location = new System.Drawing.Point(151, 4);
            this.label13.Name = "label13";
            this.label13.Size = new System.Drawing.Size(170, 17);
            this.label13.TabIndex = 0;
            this.label13.Text = "Destino da(s) Baixa(s)";
            // 
            // caixa_movimentoBindingSource
            // 
            this.caixa_movimentoBindingSource.DataMember = "caixa_movimento";
            this.caixa_movimentoBindingSource.DataSource = this.dts1;
            // 
            // contrapartidaBindingSource
            // 
            this.contrapartidaBindingSource.DataMember = "contrapartida";
            this.contrapartidaBindingSource.DataSource = this.dts1;
            // 
            // label17
            // 
            this.label17.AutoSize = true;
            this.label17.BackColor = System.Drawing.Color.Transparent;
            this.label17.ForeColor = System.Drawing.Color.Yellow;
            this.label17.Location = new System.Drawing.Point(481, 101);
            this.label17.Name = "label17";
            this.label17.Size = new System.Drawing.Size(170, 13);
            this.label17.TabIndex = 82;
            this.label17.Text = "* Amarelo - Títulos não localizados";
            // 
            // label18
            // 
            this.label18.AutoSize = true;
            this.label18.BackColor = System.Drawing.Color.Transparent;
            this.label18.ForeColor = System.Drawing.Color.IndianRed;
            this.label18.Location = new System.Drawing.Point(482, 119);
            this.label18.Name = "label18";
            this.label18.Size = new System.Drawing.Size(156, 13);
            this.label18.TabIndex = 83;
            this.label18.Text = "* Vermelho - Títulos já baixados";
            // 
            // label19
            // 
            this.label19.AutoSize = true;
            this.label19.BackColor = System.Drawing.Color.Transparent;
            this.label19.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(192)))), ((int)(((byte)(0)))));
            this.label19.Location = new System.Drawing.Point(482, 138);
            this.label19.Name = "label19";
            this.label19.Size = new System.Drawing.Size(213, 13);
            this.label19.TabIndex = 85;
            this.label19.Text = "* Verde - Títulos que já podem ser baixados";
            // 
            // sispagBindingSource
            // 
            this.sispagBindingSource.DataMember = "sispag";
            this.sispagBindingSource.DataSource = this.dts4;
            // 
            // dts1
            // 
            this.dts1.DataSetName = "dts1";
            this.dts1.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema;
            // 
            // dts2
            // 
            this.dts2.DataSetName = "dts2";
            this.dts2.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema;
            // 
            // dts3
            // 
            this.dts3.DataSetName = "dts3";
            this.dts3.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema;
            // 
            // dts4
            // 
            this.dts4.DataSetName = "dts4";
            this.dts4.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema;
            // 
            // Fi_22_00
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.ClientSize = new System.Drawing.Size(702, 517);
            this.Controls.Add(this.label19);
            this.Controls.Add(this.label18);
            this.Controls.Add(this.label17);
            this.Controls.Add(this.panel_baixa);
            this.Controls.Add(this.btn_baixar);
            this.Controls.Add(this.txt_titulos_selecionados);
            this.Controls.Add(this.label12);
            this.Controls.Add(this.checkBox_selecionarTodos);
            this.Controls.Add(this.txt_total_pago);
            this.Controls.Add(this.label11);
            this.Controls.Add(this.txt_total_valor);
            this.Controls.Add(this.label10);
            this.Controls.Add(this.label_valor_pago);
            this.Controls.Add(this.label_desconto);
            this.Controls.Add(this.label_acrescimo);
            this.Controls.Add(this.label_ocorrencia);
            this.Controls.Add(this.label8);
            this.Controls.Add(this.label7);
            this.Controls.Add(this.label6);
            this.Controls.Add(this.label5);
            this.Controls.Add(this.grid31);
            this.Controls.Add(this.label_nro_remessa);
            this.Controls.Add(this.label4);
            this.Controls.Add(this.btn_filtrar);
            this.Controls.Add(this.label3);
            this.Controls.Add(this.label2);
            this.Controls.Add(this.label_nome);
            this.Controls.Add(this.label_cpf_cnpj);
            this.Controls.Add(this.label1);
            this.Name = "Fi_22_00";
            this.Load += new System.EventHandler(this.Fi_22_00_Shown);
            this.Controls.SetChildIndex(this.label1, 0);
            this.Controls.SetChildIndex(this.label_cpf_cnpj, 0);
            this.Controls.SetChildIndex(this.label_nome, 0);
            this.Controls.SetChildIndex(this.label2, 0);
            this.Controls.SetChildIndex(this.label3, 0);
            this.Controls.SetChildIndex(this.btn_filtrar, 0);
            this.Controls.SetChildIndex(this.label4, 0);
            this.Controls.SetChildIndex(this.label_nro_remessa, 0);
            this.Controls.SetChildIndex(this.grid31, 0);
            this.Controls.SetChildIndex(this.label5, 0);
            this.Controls.SetChildIndex(this.label6, 0);
            this.Controls.SetChildIndex(this.label7, 0);
            this.Controls.SetChildIndex(this.label8, 0);
            this.Controls.SetChildIndex(this.label_ocorrencia, 0);
            this.Controls.SetChildIndex(this.label_acrescimo, 0);
            this.Controls.SetChildIndex(this.label_desconto, 0);
            this.Controls.SetChildIndex(this.label_valor_pago, 0);
            this.Controls.SetChildIndex(this.painelGradiente_Controles, 0);
            this.Controls.SetChildIndex(this.label10, 0);
            this.Controls.SetChildIndex(this.txt_total_valor, 0);
            this.Controls.SetChildIndex(this.label11, 0);
            this.Controls.SetChildIndex(this.txt_total_pago, 0);
            this.Controls.SetChildIndex(this.checkBox_selecionarTodos, 0);
            this.Controls.SetChildIndex(this.label12, 0);
            this.Controls.SetChildIndex(this.txt_titulos_selecionados, 0);
            this.Controls.SetChildIndex(this.btn_baixar, 0);
            this.Controls.SetChildIndex(this.panel_baixa, 0);
            this.Controls.SetChildIndex(this.label17, 0);
            this.Controls.SetChildIndex(this.label18, 0);
            this.Controls.SetChildIndex(this.label19, 0);
            this.painelGradiente_Controles.ResumeLayout(false);
            this.painelGradiente_Controles.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.pictureBox_helpControles)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.ds)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.arquivo_retorno)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.arquivo_retornobindingSource)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.grid31)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.diversosBindingSource)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.empresa_parametroBindingSource)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.titulosBindingSource)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.correnteBindingSource)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.contasBindingSource)).EndInit();
            this.panel_baixa.ResumeLayout(false);
            this.panel_baixa.PerformLayout();
            this.panel2.ResumeLayout(false);
            this.panel2.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.caixa_movimentoBindingSource)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.contrapartidaBindingSource)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.sispagBindingSource)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.dts1)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.dts2)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.dts3)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.dts4)).EndInit();
            this.ResumeLayout(false);
            this.PerformLayout();

        }

        private System.Windows.Forms.Label label3;
        private System.Windows.Forms.Label label2;
        private System.Windows.Forms.Label label_nome;
        private System.Windows.Forms.Label label_cpf_cnpj;
        private System.Windows.Forms.Label label1;
        private Meus_Controles.Button_2 btn_filtrar;
        private System.Data.DataSet ds;
        private System.Data.DataTable arquivo_retorno;
        private System.Data.DataColumn dataColumn1;
        private System.Data.DataColumn dataColumn2;
        private System.Data.DataColumn dataColumn3;
        private System.Data.DataColumn dataColumn5;
        private System.Data.DataColumn dataColumn6;
        private System.Data.DataColumn dataColumn7;
        private System.Data.DataColumn dataColumn8;
        private System.Data.DataColumn dataColumn9;
        private System.Data.DataColumn dataColumn10;
        private System.Data.DataColumn dataColumn11;
        private System.Data.DataColumn dataColumn12;
        private System.Data.DataColumn dataColumn13;
        private System.Windows.Forms.OpenFileDialog openFileDialog1;
        private System.Windows.Forms.Label label4;
        private System.Windows.Forms.Label label_nro_remessa;
        private System.Windows.Forms.BindingSource arquivo_retornobindingSource;
        private Meus_Controles.Grid3 grid31;
        private System.Windows.Forms.BindingSource diversosBindingSource;
        private System.Windows.Forms.Label label5;
        private System.Windows.Forms.Label label6;
        private System.Windows.Forms.Label label7;
        private System.Windows.Forms.Label label8;
        private System.Windows.Forms.Label label_ocorrencia;
        private System.Windows.Forms.Label label_valor_pago;
        private System.Windows.Forms.Label label_desconto;
        private System.Windows.Forms.Label label_acrescimo;
        private System.Windows.Forms.Label label10;
        private Meus_Controles.TextBox_global txt_total_valor;
        private Meus_Controles.TextBox_global txt_total_pago;
        private System.Windows.Forms.Label label11;
        private System.Windows.Forms.CheckBox checkBox_selecionarTodos;
        private Meus_Controles.TextBox_global txt_titulos_selecionados;
        private System.Windows.Forms.Label label12;
        private Meus_Controles.Button_2 btn_baixar;
        private System.Windows.Forms.BindingSource empresa_parametroBindingSource;
        private System.Windows.Forms.BindingSource titulosBindingSource;
        private System.Windows.Forms.BindingSource correnteBindingSource;
        private System.Windows.Forms.BindingSource contasBindingSource;
        private System.Windows.Forms.Panel panel_baixa;
        private System.Windows.Forms.Panel panel2;
        private System.Windows.Forms.Label label13;
        private System.Windows.Forms.Button button1;
        private Meus_Controles.TextBox_global txt_complemento;
        private System.Windows.Forms.ComboBox comboconta;
        private System.Windows.Forms.Label label14;
        private Meus_Controles.Button_2 btn_concluir;
        private System.Windows.Forms.Label label15;
        public System.Windows.Forms.DateTimePicker dateTimePicker1;
        private System.Windows.Forms.Label label16;
        private System.Windows.Forms.BindingSource caixa_movimentoBindingSource;
        private System.Windows.Forms.BindingSource contrapartidaBindingSource;
        private System.Windows.Forms.Label label17;
        private System.Windows.Forms.Label label18;
        private System.Data.DataColumn dataColumn4;
        private System.Windows.Forms.Label label19;
        private System.Windows.Forms.BindingSource sispagBindingSource;
        private System.Data.DataColumn dataColumn14;
        private System.Data.DataColumn dataColumn15;
        private System.Data.DataColumn dataColumn16;
        private System.Data.DataColumn dataColumn17;
        private System.Data.DataColumn dataColumn18;
        private System.Windows.Forms.DataGridViewCheckBoxColumn baixarDataGridViewCheckBoxColumn;
        private System.Windows.Forms.DataGridViewTextBoxColumn nomeDataGridViewTextBoxColumn;
        private System.Windows.Forms.DataGridViewTextBoxColumn vencimentoDataGridViewTextBoxColumn;
        private System.Windows.Forms.DataGridViewTextBoxColumn valorDataGridViewTextBoxColumn;
        private System.Windows.Forms.DataGridViewTextBoxColumn valorpagoDataGridViewTextBoxColumn;
        private System.Windows.Forms.DataGridViewTextBoxColumn tituloDataGridViewTextBoxColumn;
        private dataset.dts1 dts1;
        private dataset.dts2 dts2;
        private dataset.dts3 dts3;
        private dataset.dts4 dts4;
    }
}
