using System;
using System.Collections.Generic;
using System.Data;
using System.Drawing;
using System.Windows.Forms;

namespace financeiro
{
    partial class Ge_39_00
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

        #region Component Designer generated code

        /// <summary>
        /// Required method for Designer support - do not modify
        /// the contents of this method with the code editor.
        /// </summary>
        private void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(Ge_39_00));
            System.Windows.Forms.DataGridViewCellStyle dataGridViewCellStyle1 = new System.Windows.Forms.DataGridViewCellStyle();
            System.Windows.Forms.DataGridViewCellStyle dataGridViewCellStyle2 = new System.Windows.Forms.DataGridViewCellStyle();
            System.Windows.Forms.DataGridViewCellStyle dataGridViewCellStyle3 = new System.Windows.Forms.DataGridViewCellStyle();
            System.Windows.Forms.DataGridViewCellStyle dataGridViewCellStyle4 = new System.Windows.Forms.DataGridViewCellStyle();
            this.ds = new System.Data.DataSet();
            this.SituacaoConta = new System.Data.DataTable();
            this.dataColumn5 = new System.Data.DataColumn();
            this.dataColumn6 = new System.Data.DataColumn();
            this.GrupoContas = new System.Data.DataTable();
            this.dataColumn7 = new System.Data.DataColumn();
            this.dataColumn8 = new System.Data.DataColumn();
            this.dts1 = new dataset.dts1();
            this.dts4 = new dataset.dts4();
            this.contasBindingSource = new System.Windows.Forms.BindingSource(this.components);
            this.grid1 = new Meus_Controles.Grid3();
            this.tipoDataGridViewTextBoxColumn = new System.Windows.Forms.DataGridViewComboBoxColumn();
            this.filhoDataGridViewTextBoxColumn = new System.Windows.Forms.DataGridViewComboBoxColumn();
            this.descricao = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.auxiliar = new System.Windows.Forms.DataGridViewButtonColumn();
            this.subcontaDataGridViewCheckBoxColumn = new System.Windows.Forms.DataGridViewCheckBoxColumn();
            this.titulosDataGridViewCheckBoxColumn = new System.Windows.Forms.DataGridViewCheckBoxColumn();
            this.situacao = new System.Windows.Forms.DataGridViewComboBoxColumn();
            this.grupo = new System.Windows.Forms.DataGridViewComboBoxColumn();
            this.financeiro = new System.Windows.Forms.DataGridViewCheckBoxColumn();
            this.excluir = new System.Windows.Forms.DataGridViewImageColumn();
            this.limpar = new System.Windows.Forms.DataGridViewImageColumn();
            this.panel1 = new System.Windows.Forms.Panel();
            this.radioReceber = new System.Windows.Forms.RadioButton();
            this.panel2 = new System.Windows.Forms.Panel();
            this.radioPagar = new System.Windows.Forms.RadioButton();
            this.panel3 = new System.Windows.Forms.Panel();
            this.radioOutras = new System.Windows.Forms.RadioButton();
            this.panel4 = new System.Windows.Forms.Panel();
            this.radioBancos = new System.Windows.Forms.RadioButton();
            this.lblReceber = new System.Windows.Forms.Label();
            this.lblPagar = new System.Windows.Forms.Label();
            this.lblOutras = new System.Windows.Forms.Label();
            this.lblBancos = new System.Windows.Forms.Label();
            this.panel5 = new System.Windows.Forms.Panel();
            this.panel10 = new System.Windows.Forms.Panel();
            this.radioDespesas = new System.Windows.Forms.RadioButton();
            this.panel9 = new System.Windows.Forms.Panel();
            this.radioReceitas = new System.Windows.Forms.RadioButton();
            this.lblDespesas = new System.Windows.Forms.Label();
            this.lblReceitas = new System.Windows.Forms.Label();
            this.txtFiltrar = new Meus_Controles.TextBox_global();
            this.label5 = new System.Windows.Forms.Label();
            this.radioTodos = new System.Windows.Forms.RadioButton();
            this.btnFiltra = new Meus_Controles.Button_2();
            this.panelCodigo = new System.Windows.Forms.Panel();
            this.btnSalvar = new Meus_Controles.BotaoGrad2(this.components);
            this.lblMensagem = new System.Windows.Forms.Label();
            this.txtAuxiliar = new System.Windows.Forms.MaskedTextBox();
            this.panel7 = new System.Windows.Forms.Panel();
            this.btnFechar = new System.Windows.Forms.PictureBox();
            this.label7 = new System.Windows.Forms.Label();
            this.label12 = new System.Windows.Forms.Label();
            this.lblAuxiliar = new System.Windows.Forms.Label();
            this.label4 = new System.Windows.Forms.Label();
            this.label3 = new System.Windows.Forms.Label();
            this.lblNomeConta = new System.Windows.Forms.Label();
            this.label2 = new System.Windows.Forms.Label();
            this.label1 = new System.Windows.Forms.Label();
            this.timer = new System.Windows.Forms.Timer(this.components);
            this.dts3 = new dataset.dts3();
            this.panelCriaConta = new System.Windows.Forms.Panel();
            this.comboGrupo = new System.Windows.Forms.ComboBox();
            this.grupoBindingSource = new System.Windows.Forms.BindingSource(this.components);
            this.comboSituacao = new System.Windows.Forms.ComboBox();
            this.situacaoBindingSource = new System.Windows.Forms.BindingSource(this.components);
            this.comboSintetica = new System.Windows.Forms.ComboBox();
            this.contaSinteticaBindingSource = new System.Windows.Forms.BindingSource(this.components);
            this.btnInserir = new Meus_Controles.BotaoGrad2(this.components);
            this.txtNovoCodigo = new System.Windows.Forms.MaskedTextBox();
            this.txtDescricao = new Meus_Controles.TextBox_global();
            this.label14 = new System.Windows.Forms.Label();
            this.label13 = new System.Windows.Forms.Label();
            this.checkTi = new System.Windows.Forms.CheckBox();
            this.checkSub = new System.Windows.Forms.CheckBox();
            this.label11 = new System.Windows.Forms.Label();
            this.lblAdicionar_mensagem = new System.Windows.Forms.Label();
            this.panel8 = new System.Windows.Forms.Panel();
            this.btnFechaCriaConta = new System.Windows.Forms.PictureBox();
            this.Insi = new System.Windows.Forms.Label();
            this.label9 = new System.Windows.Forms.Label();
            this.panel6 = new System.Windows.Forms.Panel();
            this.comboEspelho = new System.Windows.Forms.ComboBox();
            this.contasEspelhoBindingSource = new System.Windows.Forms.BindingSource(this.components);
            this.panelRadioFiltro = new System.Windows.Forms.Panel();
            this.radioNovaBancos = new System.Windows.Forms.RadioButton();
            this.radioNovaTodos = new System.Windows.Forms.RadioButton();
            this.radioNovaReceitas = new System.Windows.Forms.RadioButton();
            this.radioNovaReceber = new System.Windows.Forms.RadioButton();
            this.radioNovaDespesas = new System.Windows.Forms.RadioButton();
            this.radioNovaPagar = new System.Windows.Forms.RadioButton();
            this.radioNovaOutras = new System.Windows.Forms.RadioButton();
            this.label10 = new System.Windows.Forms.Label();
            this.ckEspelho = new System.Windows.Forms.CheckBox();
            this.label8 = new System.Windows.Forms.Label();
            this.label6 = new System.Windows.Forms.Label();
            this.label16 = new System.Windows.Forms.Label();
            this.pnelCliente = new System.Windows.Forms.Panel();
            this.txtCgc = new Meus_Controles.mascara_validar_campos();
            this.label18 = new System.Windows.Forms.Label();
            this.panel12 = new System.Windows.Forms.Panel();
            this.label15 = new System.Windows.Forms.Label();
            this.label17 = new System.Windows.Forms.Label();
            this.lblNomeCliente = new System.Windows.Forms.Label();
            this.btnAtualizar = new Meus_Controles.BotaoGrad2(this.components);
            this.btnAdd = new Meus_Controles.BotaoGrad2(this.components);
            this.panel11 = new System.Windows.Forms.Panel();
            this.pnPainelTopo = new System.Windows.Forms.Panel();
            this.pnBotoesInf = new System.Windows.Forms.Panel();
            this.painelGradiente_Controles.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.pictureBox_helpControles)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.ds)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.SituacaoConta)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.GrupoContas)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.dts1)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.dts4)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.contasBindingSource)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.grid1)).BeginInit();
            this.panel1.SuspendLayout();
            this.panel2.SuspendLayout();
            this.panel3.SuspendLayout();
            this.panel4.SuspendLayout();
            this.panel5.SuspendLayout();
            this.panel10.SuspendLayout();
            this.panel9.SuspendLayout();
            this.panelCodigo.SuspendLayout();
            this.panel7.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.btnFechar)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.dts3)).BeginInit();
            this.panelCriaConta.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.grupoBindingSource)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.situacaoBindingSource)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.contaSinteticaBindingSource)).BeginInit();
            this.panel8.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.btnFechaCriaConta)).BeginInit();
            this.panel6.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.contasEspelhoBindingSource)).BeginInit();
            this.panelRadioFiltro.SuspendLayout();
            this.pnelCliente.SuspendLayout();
            this.panel12.SuspendLayout();
            this.panel11.SuspendLayout();
            this.pnPainelTopo.SuspendLayout();
            this.pnBotoesInf.SuspendLayout();
            this.SuspendLayout();
            // 
            // painelGradiente_Controles
            // 
            this.painelGradiente_Controles.BackgroundImage = ((System.Drawing.Image)(resources.GetObject("painelGradiente_Controles.BackgroundImage")));
            this.painelGradiente_Controles.Controls.Add(this.lblNomeCliente);
            this.painelGradiente_Controles.CorFim = System.Drawing.Color.DodgerBlue;
            this.painelGradiente_Controles.Dock = System.Windows.Forms.DockStyle.Top;
            this.painelGradiente_Controles.Location = new System.Drawing.Point(0, 0);
            this.painelGradiente_Controles.Size = new System.Drawing.Size(1038, 38);
            this.painelGradiente_Controles.Controls.SetChildIndex(this.pictureBox_helpControles, 0);
            this.painelGradiente_Controles.Controls.SetChildIndex(this.checkBox_controles, 0);
            this.painelGradiente_Controles.Controls.SetChildIndex(this.label_Controles, 0);
            this.painelGradiente_Controles.Controls.SetChildIndex(this.lblNomeCliente, 0);
            // 
            // pictureBox_helpControles
            // 
            this.pictureBox_helpControles.Location = new System.Drawing.Point(998, 2);
            this.pictureBox_helpControles.Visible = false;
            // 
            // label_Controles
            // 
            this.label_Controles.Size = new System.Drawing.Size(201, 18);
            this.label_Controles.Text = "PLANO DE CONTAS ANALÍTICO";
            // 
            // checkBox_controles
            // 
            this.checkBox_controles.Location = new System.Drawing.Point(943, 11);
            this.checkBox_controles.Visible = false;
            // 
            // ds
            // 
            this.ds.DataSetName = "NewDataSet";
            this.ds.Tables.AddRange(new System.Data.DataTable[] {
            this.SituacaoConta,
            this.GrupoContas});
            // 
            // SituacaoConta
            // 
            this.SituacaoConta.Columns.AddRange(new System.Data.DataColumn[] {
            this.dataColumn5,
            this.dataColumn6});
            this.SituacaoConta.TableName = "SituacaoConta";
            // 
            // dataColumn5
            // 
            this.dataColumn5.ColumnName = "item";
            this.dataColumn5.DataType = typeof(int);
            // 
            // dataColumn6
            // 
            this.dataColumn6.ColumnName = "descricao";
            // 
            // GrupoContas
            // 
            this.GrupoContas.Columns.AddRange(new System.Data.DataColumn[] {
            this.dataColumn7,
            this.dataColumn8});
            this.GrupoContas.TableName = "GrupoContas";
            // 
            // dataColumn7
            // 
            this.dataColumn7.ColumnName = "item";
            this.dataColumn7.DataType = typeof(int);
            // 
            // dataColumn8
            // 
            this.dataColumn8.ColumnName = "descricao";
            // 
            // dts1
            // 
            this.dts1.DataSetName = "dts1";
            this.dts1.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema;
            // 
            // dts4
            // 
            this.dts4.DataSetName = "dts4";
            this.dts4.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema;
            // 
            // contasBindingSource
            // 
            this.contasBindingSource.DataMember = "contas";
            this.contasBindingSource.DataSource = this.dts1;
            // 
            // grid1
            // 
            this.grid1.AllowUserToAddRows = false;
            this.grid1.AllowUserToDeleteRows = false;
            this.grid1.AlternateRowColor = System.Drawing.Color.AliceBlue;
            dataGridViewCellStyle1.BackColor = System.Drawing.Color.AliceBlue;
            this.grid1.AlternatingRowsDefaultCellStyle = dataGridViewCellStyle1;
            this.grid1.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom)
            | System.Windows.Forms.AnchorStyles.Left)
            | System.Windows.Forms.AnchorStyles.Right)));
            this.grid1.AutoGenerateColumns = false;
            this.grid1.BackgroundColor = System.Drawing.Color.White;
            this.grid1.BorderStyle = System.Windows.Forms.BorderStyle.None;
            this.grid1.ColumnHeaderCor_Final = System.Drawing.Color.Lavender;
            this.grid1.ColumnHeaderCor_Inicial = System.Drawing.Color.DodgerBlue;
            this.grid1.ColumnHeaderForeColor = System.Drawing.Color.White;
            dataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter;
            dataGridViewCellStyle2.BackColor = System.Drawing.Color.DeepSkyBlue;
            dataGridViewCellStyle2.Font = new System.Drawing.Font("Verdana", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            dataGridViewCellStyle2.ForeColor = System.Drawing.Color.White;
            dataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight;
            dataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText;
            dataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.True;
            this.grid1.ColumnHeadersDefaultCellStyle = dataGridViewCellStyle2;
            this.grid1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize;
            this.grid1.Columns.AddRange(new System.Windows.Forms.DataGridViewColumn[] {
            this.tipoDataGridViewTextBoxColumn,
            this.filhoDataGridViewTextBoxColumn,
            this.descricao,
            this.auxiliar,
            this.subcontaDataGridViewCheckBoxColumn,
            this.titulosDataGridViewCheckBoxColumn,
            this.situacao,
            this.grupo,
            this.financeiro,
            this.excluir,
            this.limpar});
            this.grid1.colunas_decimais = null;
            this.grid1.colunas_numerico = null;
            this.grid1.Cursor = System.Windows.Forms.Cursors.Default;
            this.grid1.DataSource = this.contasBindingSource;
            dataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft;
            dataGridViewCellStyle3.BackColor = System.Drawing.Color.White;
            dataGridViewCellStyle3.Font = new System.Drawing.Font("Verdana", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            dataGridViewCellStyle3.ForeColor = System.Drawing.Color.Navy;
            dataGridViewCellStyle3.SelectionBackColor = System.Drawing.Color.DeepSkyBlue;
            dataGridViewCellStyle3.SelectionForeColor = System.Drawing.Color.White;
            dataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.False;
            this.grid1.DefaultCellStyle = dataGridViewCellStyle3;
            this.grid1.EnableHeadersVisualStyles = false;
            this.grid1.GridColor = System.Drawing.Color.DodgerBlue;
            this.grid1.Location = new System.Drawing.Point(18, 128);
            this.grid1.Max_de_linhas = 10;
            this.grid1.Name = "grid1";
            this.grid1.RowHeaderCor_Final = System.Drawing.Color.DodgerBlue;
            this.grid1.RowHeaderCor_Inicial = System.Drawing.Color.Lavender;
            dataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft;
            dataGridViewCellStyle4.BackColor = System.Drawing.Color.DeepSkyBlue;
            dataGridViewCellStyle4.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            dataGridViewCellStyle4.ForeColor = System.Drawing.Color.White;
            dataGridViewCellStyle4.SelectionBackColor = System.Drawing.Color.DeepSkyBlue;
            dataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText;
            dataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.True;
            this.grid1.RowHeadersDefaultCellStyle = dataGridViewCellStyle4;
            this.grid1.RowHeadersWidth = 23;
            this.grid1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect;
            this.grid1.Size = new System.Drawing.Size(1015, 266);
            this.grid1.TabIndex = 4;
            this.grid1.texto_maiusculo = true;
            this.grid1.CellContentClick += new System.Windows.Forms.DataGridViewCellEventHandler(this.grid1_CellContentClick);
            this.grid1.ColumnHeaderMouseClick += new System.Windows.Forms.DataGridViewCellMouseEventHandler(this.grid1_ColumnHeaderMouseClick);
            this.grid1.DataError += new System.Windows.Forms.DataGridViewDataErrorEventHandler(this.grid1_DataError);
            // 
            // tipoDataGridViewTextBoxColumn
            // 
            this.tipoDataGridViewTextBoxColumn.DataPropertyName = "tipo";
            this.tipoDataGridViewTextBoxColumn.DataSource = this.dts4;
            this.tipoDataGridViewTextBoxColumn.DisplayMember = "tabelasitens.descricao";
            this.tipoDataGridViewTextBoxColumn.HeaderText = "Tipo da Conta";
            this.tipoDataGridViewTextBoxColumn.Name = "tipoDataGridViewTextBoxColumn";
            this.tipoDataGridViewTextBoxColumn.Resizable = System.Windows.Forms.DataGridViewTriState.True;
            this.tipoDataGridViewTextBoxColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic;
            this.tipoDataGridViewTextBoxColumn.ToolTipText = "Selecione o tipo de conta à qual  pertence...";
            this.tipoDataGridViewTextBoxColumn.ValueMember = "tabelasitens.item";
            this.tipoDataGridViewTextBoxColumn.Visible = false;
            this.tipoDataGridViewTextBoxColumn.Width = 130;
            // 
            // filhoDataGridViewTextBoxColumn
            // 
            this.filhoDataGridViewTextBoxColumn.DataPropertyName = "filho";
            this.filhoDataGridViewTextBoxColumn.DataSource = this.dts4;
            this.filhoDataGridViewTextBoxColumn.DisplayMember = "plano.descricao";
            this.filhoDataGridViewTextBoxColumn.HeaderText = "Plano Contas Sintético";
            this.filhoDataGridViewTextBoxColumn.Name = "filhoDataGridViewTextBoxColumn";
            this.filhoDataGridViewTextBoxColumn.Resizable = System.Windows.Forms.DataGridViewTriState.True;
            this.filhoDataGridViewTextBoxColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic;
            this.filhoDataGridViewTextBoxColumn.ToolTipText = "Selecione o Plano Conta Sintético à qual a conta pertence";
            this.filhoDataGridViewTextBoxColumn.ValueMember = "plano.record_id";
            this.filhoDataGridViewTextBoxColumn.Width = 200;
            // 
            // descricao
            // 
            this.descricao.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill;
            this.descricao.DataPropertyName = "descricao";
            this.descricao.HeaderText = "Descrição da conta Analitica";
            this.descricao.MaxInputLength = 50;
            this.descricao.Name = "descricao";
            this.descricao.ToolTipText = "Digite a conta de sua preferência";
            // 
            // auxiliar
            // 
            this.auxiliar.DataPropertyName = "auxiliar";
            this.auxiliar.FillWeight = 120F;
            this.auxiliar.HeaderText = "Código";
            this.auxiliar.Name = "auxiliar";
            this.auxiliar.Resizable = System.Windows.Forms.DataGridViewTriState.True;
            this.auxiliar.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic;
            this.auxiliar.ToolTipText = "Digite o código reduzido da conta";
            this.auxiliar.Width = 50;
            // 
            // subcontaDataGridViewCheckBoxColumn
            // 
            this.subcontaDataGridViewCheckBoxColumn.DataPropertyName = "sub_conta";
            this.subcontaDataGridViewCheckBoxColumn.HeaderText = "SC";
            this.subcontaDataGridViewCheckBoxColumn.Name = "subcontaDataGridViewCheckBoxColumn";
            this.subcontaDataGridViewCheckBoxColumn.ToolTipText = "click no campo se  a conta tiver contas auxiliares.";
            this.subcontaDataGridViewCheckBoxColumn.Width = 30;
            // 
            // titulosDataGridViewCheckBoxColumn
            // 
            this.titulosDataGridViewCheckBoxColumn.DataPropertyName = "titulos";
            this.titulosDataGridViewCheckBoxColumn.HeaderText = "TI";
            this.titulosDataGridViewCheckBoxColumn.Name = "titulosDataGridViewCheckBoxColumn";
            this.titulosDataGridViewCheckBoxColumn.ToolTipText = "Click na coluna se a conta tiver tíulos a receber ou pagar.";
            this.titulosDataGridViewCheckBoxColumn.Width = 30;
            // 
            // situacao
            // 
            this.situacao.DataPropertyName = "situacao";
            this.situacao.DataSource = this.ds;
            this.situacao.DisplayMember = "SituacaoConta.descricao";
            this.situacao.DisplayStyle = System.Windows.Forms.DataGridViewComboBoxDisplayStyle.Nothing;
            this.situacao.HeaderText = "Situação";
            this.situacao.Name = "situacao";
            this.situacao.Resizable = System.Windows.Forms.DataGridViewTriState.True;
            this.situacao.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic;
            this.situacao.ToolTipText = "Selecione se a conta  a Receber, Pagar ou Outras,  ou seja nenhuma das duas.";
            this.situacao.ValueMember = "SituacaoConta.item";
            this.situacao.Width = 80;
            // 
            // grupo
            // 
            this.grupo.DataPropertyName = "grupo";
            this.grupo.DataSource = this.ds;
            this.grupo.DisplayMember = "GrupoContas.descricao";
            this.grupo.DisplayStyle = System.Windows.Forms.DataGridViewComboBoxDisplayStyle.Nothing;
            this.grupo.HeaderText = "Grupo";
            this.grupo.Name = "grupo";
            this.grupo.Resizable = System.Windows.Forms.DataGridViewTriState.True;
            this.grupo.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic;
            this.grupo.ToolTipText = "Selecione o grupo ao qual a conta pertence.";
            this.grupo.ValueMember = "GrupoContas.item";
            this.grupo.Width = 90;
            // 
            // financeiro
            // 
            this.financeiro.DataPropertyName = "financeiro";
            this.financeiro.HeaderText = "FI";
            this.financeiro.Name = "financeiro";
            this.financeiro.ToolTipText = "Indica se esta conta lançara o título antes de fechar o caixa";
            this.financeiro.Width = 50;
            // 
            // excluir
            // 
            this.excluir.HeaderText = "Excluir";
            this.excluir.Image = ((System.Drawing.Image)(resources.GetObject("excluir.Image")));
            this.excluir.Name = "excluir";
            this.excluir.Width = 70;
            // 
            // limpar
            // 
            this.limpar.HeaderText = "Zerar Mov.";
            this.limpar.Image = ((System.Drawing.Image)(resources.GetObject("limpar.Image")));
            this.limpar.Name = "limpar";
            this.limpar.Resizable = System.Windows.Forms.DataGridViewTriState.True;
            this.limpar.Visible = false;
            // 
            // panel1
            // 
            this.panel1.BackColor = System.Drawing.Color.LightGreen;
            this.panel1.Controls.Add(this.radioReceber);
            this.panel1.Location = new System.Drawing.Point(11, 55);
            this.panel1.Name = "panel1";
            this.panel1.Size = new System.Drawing.Size(22, 23);
            this.panel1.TabIndex = 5;
            // 
            // radioReceber
            // 
            this.radioReceber.AutoSize = true;
            this.radioReceber.BackColor = System.Drawing.Color.Transparent;
            this.radioReceber.Cursor = System.Windows.Forms.Cursors.Hand;
            this.radioReceber.Location = new System.Drawing.Point(5, 5);
            this.radioReceber.Name = "radioReceber";
            this.radioReceber.Size = new System.Drawing.Size(14, 13);
            this.radioReceber.TabIndex = 8;
            this.radioReceber.TabStop = true;
            this.radioReceber.UseVisualStyleBackColor = false;
            this.radioReceber.CheckedChanged += new System.EventHandler(this.radioReceber_CheckedChanged);
            // 
            // panel2
            // 
            this.panel2.BackColor = System.Drawing.Color.IndianRed;
            this.panel2.Controls.Add(this.radioPagar);
            this.panel2.Location = new System.Drawing.Point(115, 55);
            this.panel2.Name = "panel2";
            this.panel2.Size = new System.Drawing.Size(22, 23);
            this.panel2.TabIndex = 6;
            // 
            // radioPagar
            // 
            this.radioPagar.AutoSize = true;
            this.radioPagar.BackColor = System.Drawing.Color.Transparent;
            this.radioPagar.Cursor = System.Windows.Forms.Cursors.Hand;
            this.radioPagar.Location = new System.Drawing.Point(5, 5);
            this.radioPagar.Name = "radioPagar";
            this.radioPagar.Size = new System.Drawing.Size(14, 13);
            this.radioPagar.TabIndex = 9;
            this.radioPagar.TabStop = true;
            this.radioPagar.UseVisualStyleBackColor = false;
            this.radioPagar.CheckedChanged += new System.EventHandler(this.radioPagar_CheckedChanged);
            // 
            // panel3
            // 
            this.panel3.BackColor = System.Drawing.Color.LightSkyBlue;
            this.panel3.Controls.Add(this.radioOutras);
            this.panel3.Location = new System.Drawing.Point(207, 55);
            this.panel3.Name = "panel3";
            this.panel3.Size = new System.Drawing.Size(22, 23);
            this.panel3.TabIndex = 6;
            // 
            // radioOutras
            // 
            this.radioOutras.AutoSize = true;
            this.radioOutras.BackColor = System.Drawing.Color.Transparent;
            this.radioOutras.Cursor = System.Windows.Forms.Cursors.Hand;
            this.radioOutras.Location = new System.Drawing.Point(5, 5);
            this.radioOutras.Name = "radioOutras";
            this.radioOutras.Size = new System.Drawing.Size(14, 13);
            this.radioOutras.TabIndex = 10;
            this.radioOutras.TabStop = true;
            this.radioOutras.UseVisualStyleBackColor = false;
            this.radioOutras.CheckedChanged += new System.EventHandler(this.radioOutras_CheckedChanged);
            // 
            // panel4
            // 
            this.panel4.BackColor = System.Drawing.Color.LightYellow;
            this.panel4.Controls.Add(this.radioBancos);
            this.panel4.Location = new System.Drawing.Point(491, 55);
            this.panel4.Name = "panel4";
            this.panel4.Size = new System.Drawing.Size(22, 23);
            this.panel4.TabIndex = 6;
            // 
            // radioBancos
            // 
            this.radioBancos.AutoSize = true;
            this.radioBancos.BackColor = System.Drawing.Color.Transparent;
            this.radioBancos.Cursor = System.Windows.Forms.Cursors.Hand;
            this.radioBancos.Location = new System.Drawing.Point(5, 5);
            this.radioBancos.Name = "radioBancos";
            this.radioBancos.Size = new System.Drawing.Size(14, 13);
            this.radioBancos.TabIndex = 9;
            this.radioBancos.TabStop = true;
            this.radioBancos.UseVisualStyleBackColor = false;
            this.radioBancos.CheckedChanged += new System.EventHandler(this.radioBancos_CheckedChanged);
            // 
            // lblReceber
            // 
            this.lblReceber.AutoSize = true;
            this.lblReceber.BackColor = System.Drawing.Color.Transparent;
            this.lblReceber.Cursor = System.Windows.Forms.Cursors.Hand;
            this.lblReceber.Font = new System.Drawing.Font("Verdana", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.lblReceber.ForeColor = System.Drawing.Color.DodgerBlue;
            this.lblReceber.Location = new System.Drawing.Point(36, 60);
            this.lblReceber.Name = "lblReceber";
            this.lblReceber.Size = new System.Drawing.Size(66, 13);
            this.lblReceber.TabIndex = 7;
            this.lblReceber.Text = "À Receber";
            this.lblReceber.Click += new System.EventHandler(this.lblReceber_Click);
            // 
            // lblPagar
            // 
            this.lblPagar.AutoSize = true;
            this.lblPagar.BackColor = System.Drawing.Color.Transparent;
            this.lblPagar.Cursor = System.Windows.Forms.Cursors.Hand;
            this.lblPagar.Font = new System.Drawing.Font("Verdana", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.lblPagar.ForeColor = System.Drawing.Color.DodgerBlue;
            this.lblPagar.Location = new System.Drawing.Point(143, 60);
            this.lblPagar.Name = "lblPagar";
            this.lblPagar.Size = new System.Drawing.Size(52, 13);
            this.lblPagar.TabIndex = 8;
            this.lblPagar.Text = "À Pagar";
            this.lblPagar.Click += new System.EventHandler(this.lblPagar_Click);
            // 
            // lblOutras
            // 
            this.lblOutras.AutoSize = true;
            this.lblOutras.BackColor = System.Drawing.Color.Transparent;
            this.lblOutras.Cursor = System.Windows.Forms.Cursors.Hand;
            this.lblOutras.Font = new System.Drawing.Font("Verdana", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.lblOutras.ForeColor = System.Drawing.Color.DodgerBlue;
            this.lblOutras.Location = new System.Drawing.Point(235, 60);
            this.lblOutras.Name = "lblOutras";
            this.lblOutras.Size = new System.Drawing.Size(45, 13);
            this.lblOutras.TabIndex = 9;
            this.lblOutras.Text = "Outras";
            this.lblOutras.Click += new System.EventHandler(this.lblOutras_Click);
            // 
            // lblBancos
            // 
            this.lblBancos.AutoSize = true;
            this.lblBancos.BackColor = System.Drawing.Color.Transparent;
            this.lblBancos.Cursor = System.Windows.Forms.Cursors.Hand;
            this.lblBancos.Font = new System.Drawing.Font("Verdana", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.lblBancos.ForeColor = System.Drawing.Color.DodgerBlue;
            this.lblBancos.Location = new System.Drawing.Point(519, 60);
            this.lblBancos.Name = "lblBancos";
            this.lblBancos.Size = new System.Drawing.Size(48, 13);
            this.lblBancos.TabIndex = 10;
            this.lblBancos.Text = "Bancos";
            this.lblBancos.Click += new System.EventHandler(this.lblBancos_Click);
            // 
            // panel5
            // 
            this.panel5.BackColor = System.Drawing.Color.Gainsboro;
            this.panel5.Controls.Add(this.panel10);
            this.panel5.Controls.Add(this.panel9);
            this.panel5.Controls.Add(this.lblDespesas);
            this.panel5.Controls.Add(this.lblReceitas);
            this.panel5.Controls.Add(this.txtFiltrar);
            this.panel5.Controls.Add(this.label5);
            this.panel5.Controls.Add(this.radioTodos);
            this.panel5.Controls.Add(this.panel4);
            this.panel5.Controls.Add(this.lblBancos);
            this.panel5.Controls.Add(this.btnFiltra);
            this.panel5.Controls.Add(this.panel1);
            this.panel5.Controls.Add(this.lblOutras);
            this.panel5.Controls.Add(this.panel2);
            this.panel5.Controls.Add(this.lblPagar);
            this.panel5.Controls.Add(this.panel3);
            this.panel5.Controls.Add(this.lblReceber);
            this.panel5.Location = new System.Drawing.Point(3, 4);
            this.panel5.Name = "panel5";
            this.panel5.Size = new System.Drawing.Size(645, 92);
            this.panel5.TabIndex = 7;
            // 
            // panel10
            // 
            this.panel10.BackColor = System.Drawing.Color.DarkGray;
            this.panel10.Controls.Add(this.radioDespesas);
            this.panel10.Location = new System.Drawing.Point(296, 55);
            this.panel10.Name = "panel10";
            this.panel10.Size = new System.Drawing.Size(22, 23);
            this.panel10.TabIndex = 10;
            // 
            // radioDespesas
            // 
            this.radioDespesas.AutoSize = true;
            this.radioDespesas.BackColor = System.Drawing.Color.Transparent;
            this.radioDespesas.Cursor = System.Windows.Forms.Cursors.Hand;
            this.radioDespesas.Location = new System.Drawing.Point(5, 5);
            this.radioDespesas.Name = "radioDespesas";
            this.radioDespesas.Size = new System.Drawing.Size(14, 13);
            this.radioDespesas.TabIndex = 8;
            this.radioDespesas.TabStop = true;
            this.radioDespesas.UseVisualStyleBackColor = false;
            this.radioDespesas.CheckedChanged += new System.EventHandler(this.radioDespesas_CheckedChanged);
            // 
            // panel9
            // 
            this.panel9.BackColor = System.Drawing.Color.CornflowerBlue;
            this.panel9.Controls.Add(this.radioReceitas);
            this.panel9.Location = new System.Drawing.Point(399, 55);
            this.panel9.Name = "panel9";
            this.panel9.Size = new System.Drawing.Size(22, 23);
            this.panel9.TabIndex = 12;
            // 
            // radioReceitas
            // 
            this.radioReceitas.AutoSize = true;
            this.radioReceitas.BackColor = System.Drawing.Color.Transparent;
            this.radioReceitas.Cursor = System.Windows.Forms.Cursors.Hand;
            this.radioReceitas.Location = new System.Drawing.Point(5, 5);
            this.radioReceitas.Name = "radioReceitas";
            this.radioReceitas.Size = new System.Drawing.Size(14, 13);
            this.radioReceitas.TabIndex = 8;
            this.radioReceitas.TabStop = true;
            this.radioReceitas.UseVisualStyleBackColor = false;
            this.radioReceitas.CheckedChanged += new System.EventHandler(this.radioReceitas_CheckedChanged);
            // 
            // lblDespesas
            // 
            this.lblDespesas.AutoSize = true;
            this.lblDespesas.BackColor = System.Drawing.Color.Transparent;
            this.lblDespesas.Cursor = System.Windows.Forms.Cursors.Hand;
            this.lblDespesas.Font = new System.Drawing.Font("Verdana", 8.25F);
            this.lblDespesas.ForeColor = System.Drawing.Color.DodgerBlue;
            this.lblDespesas.Location = new System.Drawing.Point(324, 60);
            this.lblDespesas.Name = "lblDespesas";
            this.lblDespesas.Size = new System.Drawing.Size(62, 13);
            this.lblDespesas.TabIndex = 11;
            this.lblDespesas.Text = "Despesas";
            this.lblDespesas.Click += new System.EventHandler(this.lblDespesas_Click);
            // 
            // lblReceitas
            // 
            this.lblReceitas.AutoSize = true;
            this.lblReceitas.BackColor = System.Drawing.Color.Transparent;
            this.lblReceitas.Cursor = System.Windows.Forms.Cursors.Hand;
            this.lblReceitas.Font = new System.Drawing.Font("Verdana", 8.25F);
            this.lblReceitas.ForeColor = System.Drawing.Color.DodgerBlue;
            this.lblReceitas.Location = new System.Drawing.Point(427, 60);
            this.lblReceitas.Name = "lblReceitas";
            this.lblReceitas.Size = new System.Drawing.Size(55, 13);
            this.lblReceitas.TabIndex = 13;
            this.lblReceitas.Text = "Receitas";
            this.lblReceitas.Click += new System.EventHandler(this.lblReceitas_Click);
            // 
            // txtFiltrar
            // 
            this.txtFiltrar.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.txtFiltrar.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper;
            this.txtFiltrar.Cor_padrao = System.Drawing.SystemColors.Window;
            this.txtFiltrar.Font = new System.Drawing.Font("Verdana", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.txtFiltrar.ForeColor = System.Drawing.Color.Navy;
            this.txtFiltrar.Location = new System.Drawing.Point(95, 21);
            this.txtFiltrar.Name = "txtFiltrar";
            this.txtFiltrar.Size = new System.Drawing.Size(420, 21);
            this.txtFiltrar.TabIndex = 10;
            this.txtFiltrar.PreviewKeyDown += new System.Windows.Forms.PreviewKeyDownEventHandler(this.txtFiltrar_PreviewKeyDown);
            this.txtFiltrar.Validating += new System.ComponentModel.CancelEventHandler(this.txtFiltrar_Validating);
            // 
            // label5
            // 
            this.label5.AutoSize = true;
            this.label5.BackColor = System.Drawing.Color.Transparent;
            this.label5.Font = new System.Drawing.Font("Verdana", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label5.ForeColor = System.Drawing.Color.DodgerBlue;
            this.label5.Location = new System.Drawing.Point(92, 5);
            this.label5.Name = "label5";
            this.label5.Size = new System.Drawing.Size(144, 13);
            this.label5.TabIndex = 11;
            this.label5.Text = "Filtrar conta pelo nome:";
            // 
            // radioTodos
            // 
            this.radioTodos.AutoSize = true;
            this.radioTodos.BackColor = System.Drawing.Color.Transparent;
            this.radioTodos.Checked = true;
            this.radioTodos.Cursor = System.Windows.Forms.Cursors.Hand;
            this.radioTodos.Font = new System.Drawing.Font("Verdana", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.radioTodos.ForeColor = System.Drawing.Color.DodgerBlue;
            this.radioTodos.Location = new System.Drawing.Point(581, 58);
            this.radioTodos.Name = "radioTodos";
            this.radioTodos.Size = new System.Drawing.Size(58, 17);
            this.radioTodos.TabIndex = 10;
            this.radioTodos.TabStop = true;
            this.radioTodos.Text = "Todos";
            this.radioTodos.UseVisualStyleBackColor = false;
            this.radioTodos.CheckedChanged += new System.EventHandler(this.radioTodos_CheckedChanged);
            // 
            // btnFiltra
            // 
            this.btnFiltra.AdjustImageLocation = new System.Drawing.Point(0, 0);
            this.btnFiltra.BackColor = System.Drawing.Color.Transparent;
            this.btnFiltra.Font = new System.Drawing.Font("Tahoma", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.btnFiltra.Image = ((System.Drawing.Image)(resources.GetObject("btnFiltra.Image")));
            this.btnFiltra.Location = new System.Drawing.Point(521, 18);
            this.btnFiltra.Name = "btnFiltra";
            this.btnFiltra.PressedButton = false;
            this.btnFiltra.Size = new System.Drawing.Size(29, 25);
            this.btnFiltra.TabIndex = 9;
            this.btnFiltra.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            this.btnFiltra.Click += new System.EventHandler(this.btnFiltra_Click);
            // 
            // panelCodigo
            // 
            this.panelCodigo.BackColor = System.Drawing.SystemColors.Control;
            this.panelCodigo.Controls.Add(this.btnSalvar);
            this.panelCodigo.Controls.Add(this.lblMensagem);
            this.panelCodigo.Controls.Add(this.txtAuxiliar);
            this.panelCodigo.Controls.Add(this.panel7);
            this.panelCodigo.Controls.Add(this.lblAuxiliar);
            this.panelCodigo.Controls.Add(this.label4);
            this.panelCodigo.Controls.Add(this.label3);
            this.panelCodigo.Controls.Add(this.lblNomeConta);
            this.panelCodigo.Controls.Add(this.label2);
            this.panelCodigo.Controls.Add(this.label1);
            this.panelCodigo.Location = new System.Drawing.Point(311, 156);
            this.panelCodigo.Name = "panelCodigo";
            this.panelCodigo.Size = new System.Drawing.Size(416, 141);
            this.panelCodigo.TabIndex = 8;
            this.panelCodigo.Visible = false;
            // 
            // btnSalvar
            // 
            this.btnSalvar.BackgroundImage = ((System.Drawing.Image)(resources.GetObject("btnSalvar.BackgroundImage")));
            this.btnSalvar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch;
            this.btnSalvar.CorClique = System.Drawing.Color.Gold;
            this.btnSalvar.CorFim = System.Drawing.Color.DodgerBlue;
            this.btnSalvar.CorFocus = System.Drawing.Color.Bisque;
            this.btnSalvar.CorHover = System.Drawing.Color.FromArgb(((int)(((byte)(128)))), ((int)(((byte)(255)))), ((int)(((byte)(128)))));
            this.btnSalvar.CorInicio = System.Drawing.Color.DodgerBlue;
            this.btnSalvar.CorPadrao = System.Drawing.Color.DodgerBlue;
            this.btnSalvar.Cursor = System.Windows.Forms.Cursors.Hand;
            this.btnSalvar.Degrade = true;
            this.btnSalvar.Enabled = false;
            this.btnSalvar.FlatAppearance.BorderColor = System.Drawing.Color.White;
            this.btnSalvar.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.btnSalvar.Font = new System.Drawing.Font("Verdana", 8.25F);
            this.btnSalvar.ForeColor = System.Drawing.Color.White;
            this.btnSalvar.Image = ((System.Drawing.Image)(resources.GetObject("btnSalvar.Image")));
            this.btnSalvar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft;
            this.btnSalvar.Location = new System.Drawing.Point(165, 106);
            this.btnSalvar.Name = "btnSalvar";
            this.btnSalvar.Size = new System.Drawing.Size(84, 25);
            this.btnSalvar.TabIndex = 38;
            this.btnSalvar.Text = "Salvar";
            this.btnSalvar.TextAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.btnSalvar.UseVisualStyleBackColor = true;
            this.btnSalvar.Click += new System.EventHandler(this.btnSalvar_Click);
            // 
            // lblMensagem
            // 
            this.lblMensagem.AutoSize = true;
            this.lblMensagem.BackColor = System.Drawing.Color.Transparent;
            this.lblMensagem.Font = new System.Drawing.Font("Verdana", 7F);
            this.lblMensagem.ForeColor = System.Drawing.Color.Maroon;
            this.lblMensagem.Location = new System.Drawing.Point(288, 82);
            this.lblMensagem.Name = "lblMensagem";
            this.lblMensagem.Size = new System.Drawing.Size(0, 12);
            this.lblMensagem.TabIndex = 17;
            // 
            // txtAuxiliar
            // 
            this.txtAuxiliar.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.txtAuxiliar.Font = new System.Drawing.Font("Verdana", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.txtAuxiliar.ForeColor = System.Drawing.Color.Navy;
            this.txtAuxiliar.Location = new System.Drawing.Point(125, 79);
            this.txtAuxiliar.Mask = "000000000000";
            this.txtAuxiliar.Name = "txtAuxiliar";
            this.txtAuxiliar.Size = new System.Drawing.Size(155, 21);
            this.txtAuxiliar.TabIndex = 21;
            this.txtAuxiliar.TextAlign = System.Windows.Forms.HorizontalAlignment.Center;
            this.txtAuxiliar.TextChanged += new System.EventHandler(this.txtAuxiliar_TextChanged);
            this.txtAuxiliar.Validating += new System.ComponentModel.CancelEventHandler(this.maskedTextBox1_Validating);
            // 
            // panel7
            // 
            this.panel7.BackColor = System.Drawing.Color.DodgerBlue;
            this.panel7.Controls.Add(this.btnFechar);
            this.panel7.Controls.Add(this.label7);
            this.panel7.Controls.Add(this.label12);
            this.panel7.Location = new System.Drawing.Point(0, 0);
            this.panel7.Name = "panel7";
            this.panel7.Size = new System.Drawing.Size(416, 21);
            this.panel7.TabIndex = 19;
            // 
            // btnFechar
            // 
            this.btnFechar.Image = ((System.Drawing.Image)(resources.GetObject("btnFechar.Image")));
            this.btnFechar.Location = new System.Drawing.Point(399, 3);
            this.btnFechar.Name = "btnFechar";
            this.btnFechar.Size = new System.Drawing.Size(14, 14);
            this.btnFechar.TabIndex = 9;
            this.btnFechar.TabStop = false;
            this.btnFechar.Click += new System.EventHandler(this.btnFechar_Click);
            // 
            // label7
            // 
            this.label7.AutoSize = true;
            this.label7.BackColor = System.Drawing.Color.Transparent;
            this.label7.Font = new System.Drawing.Font("Verdana", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label7.ForeColor = System.Drawing.Color.White;
            this.label7.Location = new System.Drawing.Point(137, 4);
            this.label7.Name = "label7";
            this.label7.Size = new System.Drawing.Size(143, 13);
            this.label7.TabIndex = 14;
            this.label7.Text = "Alterar Código da conta";
            // 
            // label12
            // 
            this.label12.AutoSize = true;
            this.label12.BackColor = System.Drawing.Color.Transparent;
            this.label12.Font = new System.Drawing.Font("Verdana", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label12.ForeColor = System.Drawing.Color.Navy;
            this.label12.Location = new System.Drawing.Point(12, 6);
            this.label12.Name = "label12";
            this.label12.Size = new System.Drawing.Size(0, 13);
            this.label12.TabIndex = 11;
            // 
            // lblAuxiliar
            // 
            this.lblAuxiliar.AutoSize = true;
            this.lblAuxiliar.BackColor = System.Drawing.Color.Transparent;
            this.lblAuxiliar.Font = new System.Drawing.Font("Verdana", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.lblAuxiliar.ForeColor = System.Drawing.Color.DodgerBlue;
            this.lblAuxiliar.Location = new System.Drawing.Point(122, 56);
            this.lblAuxiliar.Name = "lblAuxiliar";
            this.lblAuxiliar.Size = new System.Drawing.Size(79, 13);
            this.lblAuxiliar.TabIndex = 17;
            this.lblAuxiliar.Text = "codigo conta";
            // 
            // label4
            // 
            this.label4.AutoSize = true;
            this.label4.BackColor = System.Drawing.Color.Transparent;
            this.label4.Font = new System.Drawing.Font("Verdana", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label4.ForeColor = System.Drawing.Color.Maroon;
            this.label4.Location = new System.Drawing.Point(34, 79);
            this.label4.Name = "label4";
            this.label4.Size = new System.Drawing.Size(85, 13);
            this.label4.TabIndex = 16;
            this.label4.Text = "Novo Código:";
            // 
            // label3
            // 
            this.label3.AutoSize = true;
            this.label3.BackColor = System.Drawing.Color.Transparent;
            this.label3.Font = new System.Drawing.Font("Verdana", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label3.ForeColor = System.Drawing.Color.Maroon;
            this.label3.Location = new System.Drawing.Point(11, 56);
            this.label3.Name = "label3";
            this.label3.Size = new System.Drawing.Size(108, 13);
            this.label3.TabIndex = 15;
            this.label3.Text = "Código da Conta:";
            // 
            // lblNomeConta
            // 
            this.lblNomeConta.AutoSize = true;
            this.lblNomeConta.BackColor = System.Drawing.Color.Transparent;
            this.lblNomeConta.Font = new System.Drawing.Font("Verdana", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.lblNomeConta.ForeColor = System.Drawing.Color.DodgerBlue;
            this.lblNomeConta.Location = new System.Drawing.Point(122, 32);
            this.lblNomeConta.Name = "lblNomeConta";
            this.lblNomeConta.Size = new System.Drawing.Size(74, 13);
            this.lblNomeConta.TabIndex = 14;
            this.lblNomeConta.Text = "nome conta";
            // 
            // label2
            // 
            this.label2.AutoSize = true;
            this.label2.BackColor = System.Drawing.Color.Transparent;
            this.label2.Font = new System.Drawing.Font("Verdana", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label2.ForeColor = System.Drawing.Color.Maroon;
            this.label2.Location = new System.Drawing.Point(18, 32);
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size(101, 13);
            this.label2.TabIndex = 13;
            this.label2.Text = "Nome da Conta:";
            // 
            // label1
            // 
            this.label1.AutoSize = true;
            this.label1.BackColor = System.Drawing.Color.Transparent;
            this.label1.Font = new System.Drawing.Font("Verdana", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label1.ForeColor = System.Drawing.Color.Navy;
            this.label1.Location = new System.Drawing.Point(12, 6);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(0, 13);
            this.label1.TabIndex = 11;
            // 
            // timer
            // 
            this.timer.Tick += new System.EventHandler(this.timer_Tick);
            // 
            // dts3
            // 
            this.dts3.DataSetName = "dts3";
            this.dts3.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema;
            // 
            // panelCriaConta
            // 
            this.panelCriaConta.BackColor = System.Drawing.Color.Gainsboro;
            this.panelCriaConta.Controls.Add(this.comboGrupo);
            this.panelCriaConta.Controls.Add(this.comboSituacao);
            this.panelCriaConta.Controls.Add(this.comboSintetica);
            this.panelCriaConta.Controls.Add(this.btnInserir);
            this.panelCriaConta.Controls.Add(this.txtNovoCodigo);
            this.panelCriaConta.Controls.Add(this.txtDescricao);
            this.panelCriaConta.Controls.Add(this.label14);
            this.panelCriaConta.Controls.Add(this.label13);
            this.panelCriaConta.Controls.Add(this.checkTi);
            this.panelCriaConta.Controls.Add(this.checkSub);
            this.panelCriaConta.Controls.Add(this.label11);
            this.panelCriaConta.Controls.Add(this.lblAdicionar_mensagem);
            this.panelCriaConta.Controls.Add(this.panel8);
            this.panelCriaConta.Controls.Add(this.panel6);
            this.panelCriaConta.Controls.Add(this.label8);
            this.panelCriaConta.Controls.Add(this.label6);
            this.panelCriaConta.Controls.Add(this.label16);
            this.panelCriaConta.Location = new System.Drawing.Point(245, 74);
            this.panelCriaConta.Name = "panelCriaConta";
            this.panelCriaConta.Size = new System.Drawing.Size(619, 335);
            this.panelCriaConta.TabIndex = 22;
            this.panelCriaConta.Visible = false;
            // 
            // comboGrupo
            // 
            this.comboGrupo.DataSource = this.grupoBindingSource;
            this.comboGrupo.DisplayMember = "descricao";
            this.comboGrupo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.comboGrupo.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.comboGrupo.Font = new System.Drawing.Font("Verdana", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.comboGrupo.ForeColor = System.Drawing.Color.RoyalBlue;
            this.comboGrupo.FormattingEnabled = true;
            this.comboGrupo.Location = new System.Drawing.Point(467, 227);
            this.comboGrupo.Name = "comboGrupo";
            this.comboGrupo.Size = new System.Drawing.Size(140, 21);
            this.comboGrupo.TabIndex = 33;
            this.comboGrupo.ValueMember = "item";
            // 
            // grupoBindingSource
            // 
            this.grupoBindingSource.DataMember = "tabelasitens";
            this.grupoBindingSource.DataSource = this.dts4;
            // 
            // comboSituacao
            // 
            this.comboSituacao.DataSource = this.situacaoBindingSource;
            this.comboSituacao.DisplayMember = "descricao";
            this.comboSituacao.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.comboSituacao.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.comboSituacao.Font = new System.Drawing.Font("Verdana", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.comboSituacao.ForeColor = System.Drawing.Color.RoyalBlue;
            this.comboSituacao.FormattingEnabled = true;
            this.comboSituacao.Location = new System.Drawing.Point(315, 227);
            this.comboSituacao.Name = "comboSituacao";
            this.comboSituacao.Size = new System.Drawing.Size(140, 21);
            this.comboSituacao.TabIndex = 32;
            this.comboSituacao.ValueMember = "item";
            this.comboSituacao.SelectedIndexChanged += new System.EventHandler(this.comboSituacao_SelectedIndexChanged);
            // 
            // situacaoBindingSource
            // 
            this.situacaoBindingSource.DataMember = "tabelasitens";
            this.situacaoBindingSource.DataSource = this.dts4;
            // 
            // comboSintetica
            // 
            this.comboSintetica.DataSource = this.contaSinteticaBindingSource;
            this.comboSintetica.DisplayMember = "descricao";
            this.comboSintetica.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.comboSintetica.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.comboSintetica.Font = new System.Drawing.Font("Verdana", 6.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.comboSintetica.ForeColor = System.Drawing.Color.RoyalBlue;
            this.comboSintetica.FormattingEnabled = true;
            this.comboSintetica.Location = new System.Drawing.Point(8, 227);
            this.comboSintetica.Name = "comboSintetica";
            this.comboSintetica.Size = new System.Drawing.Size(297, 20);
            this.comboSintetica.TabIndex = 27;
            this.comboSintetica.ValueMember = "record_id";
            // 
            // contaSinteticaBindingSource
            // 
            this.contaSinteticaBindingSource.DataMember = "plano";
            this.contaSinteticaBindingSource.DataSource = this.dts4;
            // 
            // btnInserir
            // 
            this.btnInserir.BackgroundImage = ((System.Drawing.Image)(resources.GetObject("btnInserir.BackgroundImage")));
            this.btnInserir.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch;
            this.btnInserir.CorClique = System.Drawing.Color.Gold;
            this.btnInserir.CorFim = System.Drawing.Color.DodgerBlue;
            this.btnInserir.CorFocus = System.Drawing.Color.Bisque;
            this.btnInserir.CorHover = System.Drawing.Color.FromArgb(((int)(((byte)(128)))), ((int)(((byte)(255)))), ((int)(((byte)(128)))));
            this.btnInserir.CorInicio = System.Drawing.Color.DodgerBlue;
            this.btnInserir.CorPadrao = System.Drawing.Color.DodgerBlue;
            this.btnInserir.Cursor = System.Windows.Forms.Cursors.Hand;
            this.btnInserir.Degrade = true;
            this.btnInserir.FlatAppearance.BorderColor = System.Drawing.Color.White;
            this.btnInserir.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.btnInserir.Font = new System.Drawing.Font("Verdana", 8.25F);
            this.btnInserir.ForeColor = System.Drawing.Color.White;
            this.btnInserir.Image = ((System.Drawing.Image)(resources.GetObject("btnInserir.Image")));
            this.btnInserir.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft;
            this.btnInserir.Location = new System.Drawing.Point(241, 291);
            this.btnInserir.Name = "btnInserir";
            this.btnInserir.Size = new System.Drawing.Size(84, 34);
            this.btnInserir.TabIndex = 36;
            this.btnInserir.Text = "Inserir";
            this.btnInserir.TextAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.btnInserir.UseVisualStyleBackColor = true;
            this.btnInserir.Click += new System.EventHandler(this.btnInserir_Click);
            // 
            // txtNovoCodigo
            // 
            this.txtNovoCodigo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.txtNovoCodigo.Font = new System.Drawing.Font("Verdana", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.txtNovoCodigo.ForeColor = System.Drawing.Color.Navy;
            this.txtNovoCodigo.Location = new System.Drawing.Point(171, 140);
            this.txtNovoCodigo.Mask = "000000000000";
            this.txtNovoCodigo.Name = "txtNovoCodigo";
            this.txtNovoCodigo.Size = new System.Drawing.Size(178, 21);
            this.txtNovoCodigo.TabIndex = 24;
            this.txtNovoCodigo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center;
            this.txtNovoCodigo.TextChanged += new System.EventHandler(this.txtNovoCodigo_TextChanged);
            this.txtNovoCodigo.PreviewKeyDown += new System.Windows.Forms.PreviewKeyDownEventHandler(this.txtNovoCodigo_PreviewKeyDown);
            this.txtNovoCodigo.Validating += new System.ComponentModel.CancelEventHandler(this.txtNovoCodigo_Validating);
            // 
            // txtDescricao
            // 
            this.txtDescricao.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.txtDescricao.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper;
            this.txtDescricao.Cor_padrao = System.Drawing.SystemColors.Window;
            this.txtDescricao.Font = new System.Drawing.Font("Verdana", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.txtDescricao.ForeColor = System.Drawing.Color.Navy;
            this.txtDescricao.Location = new System.Drawing.Point(171, 172);
            this.txtDescricao.Name = "txtDescricao";
            this.txtDescricao.Size = new System.Drawing.Size(391, 21);
            this.txtDescricao.TabIndex = 21;
            // 
            // label14
            // 
            this.label14.AutoSize = true;
            this.label14.BackColor = System.Drawing.Color.Transparent;
            this.label14.Font = new System.Drawing.Font("Verdana", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label14.ForeColor = System.Drawing.Color.Maroon;
            this.label14.Location = new System.Drawing.Point(464, 211);
            this.label14.Name = "label14";
            this.label14.Size = new System.Drawing.Size(47, 13);
            this.label14.TabIndex = 35;
            this.label14.Text = "Grupo:";
            // 
            // label13
            // 
            this.label13.AutoSize = true;
            this.label13.BackColor = System.Drawing.Color.Transparent;
            this.label13.Font = new System.Drawing.Font("Verdana", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label13.ForeColor = System.Drawing.Color.Maroon;
            this.label13.Location = new System.Drawing.Point(312, 211);
            this.label13.Name = "label13";
            this.label13.Size = new System.Drawing.Size(61, 13);
            this.label13.TabIndex = 34;
            this.label13.Text = "Situação:";
            // 
            // checkTi
            // 
            this.checkTi.AutoSize = true;
            this.checkTi.Font = new System.Drawing.Font("Verdana", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.checkTi.ForeColor = System.Drawing.Color.RoyalBlue;
            this.checkTi.Location = new System.Drawing.Point(309, 260);
            this.checkTi.Name = "checkTi";
            this.checkTi.Size = new System.Drawing.Size(121, 17);
            this.checkTi.TabIndex = 31;
            this.checkTi.Text = "Gera Titulos (TI)";
            this.checkTi.UseVisualStyleBackColor = true;
            // 
            // checkSub
            // 
            this.checkSub.AutoSize = true;
            this.checkSub.Font = new System.Drawing.Font("Verdana", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.checkSub.ForeColor = System.Drawing.Color.RoyalBlue;
            this.checkSub.Location = new System.Drawing.Point(137, 260);
            this.checkSub.Name = "checkSub";
            this.checkSub.Size = new System.Drawing.Size(158, 17);
            this.checkSub.TabIndex = 30;
            this.checkSub.Text = "Possui Sub-Conta (SC)";
            this.checkSub.UseVisualStyleBackColor = true;
            // 
            // label11
            // 
            this.label11.AutoSize = true;
            this.label11.BackColor = System.Drawing.Color.Transparent;
            this.label11.Font = new System.Drawing.Font("Verdana", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label11.ForeColor = System.Drawing.Color.Maroon;
            this.label11.Location = new System.Drawing.Point(22, 211);
            this.label11.Name = "label11";
            this.label11.Size = new System.Drawing.Size(99, 13);
            this.label11.TabIndex = 28;
            this.label11.Text = "Conta Sintética:";
            // 
            // lblAdicionar_mensagem
            // 
            this.lblAdicionar_mensagem.AutoSize = true;
            this.lblAdicionar_mensagem.BackColor = System.Drawing.Color.Transparent;
            this.lblAdicionar_mensagem.Font = new System.Drawing.Font("Verdana", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.lblAdicionar_mensagem.ForeColor = System.Drawing.Color.Maroon;
            this.lblAdicionar_mensagem.Location = new System.Drawing.Point(355, 148);
            this.lblAdicionar_mensagem.Name = "lblAdicionar_mensagem";
            this.lblAdicionar_mensagem.Size = new System.Drawing.Size(19, 13);
            this.lblAdicionar_mensagem.TabIndex = 27;
            this.lblAdicionar_mensagem.Text = "...";
            // 
            // panel8
            // 
            this.panel8.BackColor = System.Drawing.Color.DodgerBlue;
            this.panel8.Controls.Add(this.btnFechaCriaConta);
            this.panel8.Controls.Add(this.Insi);
            this.panel8.Controls.Add(this.label9);
            this.panel8.Location = new System.Drawing.Point(0, 0);
            this.panel8.Name = "panel8";
            this.panel8.Size = new System.Drawing.Size(622, 21);
            this.panel8.TabIndex = 19;
            // 
            // btnFechaCriaConta
            // 
            this.btnFechaCriaConta.Image = ((System.Drawing.Image)(resources.GetObject("btnFechaCriaConta.Image")));
            this.btnFechaCriaConta.Location = new System.Drawing.Point(598, 3);
            this.btnFechaCriaConta.Name = "btnFechaCriaConta";
            this.btnFechaCriaConta.Size = new System.Drawing.Size(17, 14);
            this.btnFechaCriaConta.TabIndex = 9;
            this.btnFechaCriaConta.TabStop = false;
            this.btnFechaCriaConta.Click += new System.EventHandler(this.btnFechaCriaConta_Click);
            // 
            // Insi
            // 
            this.Insi.AutoSize = true;
            this.Insi.BackColor = System.Drawing.Color.Transparent;
            this.Insi.Font = new System.Drawing.Font("Verdana", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.Insi.ForeColor = System.Drawing.Color.White;
            this.Insi.Location = new System.Drawing.Point(208, 4);
            this.Insi.Name = "Insi";
            this.Insi.Size = new System.Drawing.Size(132, 13);
            this.Insi.TabIndex = 14;
            this.Insi.Text = "Adicionar nova conta:";
            // 
            // label9
            // 
            this.label9.AutoSize = true;
            this.label9.BackColor = System.Drawing.Color.Transparent;
            this.label9.Font = new System.Drawing.Font("Verdana", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label9.ForeColor = System.Drawing.Color.Navy;
            this.label9.Location = new System.Drawing.Point(12, 6);
            this.label9.Name = "label9";
            this.label9.Size = new System.Drawing.Size(0, 13);
            this.label9.TabIndex = 11;
            // 
            // panel6
            // 
            this.panel6.BackColor = System.Drawing.Color.White;
            this.panel6.Controls.Add(this.comboEspelho);
            this.panel6.Controls.Add(this.panelRadioFiltro);
            this.panel6.Controls.Add(this.label10);
            this.panel6.Controls.Add(this.ckEspelho);
            this.panel6.Location = new System.Drawing.Point(36, 19);
            this.panel6.Name = "panel6";
            this.panel6.Size = new System.Drawing.Size(548, 100);
            this.panel6.TabIndex = 27;
            // 
            // comboEspelho
            // 
            this.comboEspelho.DataSource = this.contasEspelhoBindingSource;
            this.comboEspelho.DisplayMember = "descricao";
            this.comboEspelho.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.comboEspelho.Enabled = false;
            this.comboEspelho.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.comboEspelho.Font = new System.Drawing.Font("Verdana", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.comboEspelho.ForeColor = System.Drawing.Color.RoyalBlue;
            this.comboEspelho.FormattingEnabled = true;
            this.comboEspelho.Location = new System.Drawing.Point(122, 66);
            this.comboEspelho.Name = "comboEspelho";
            this.comboEspelho.Size = new System.Drawing.Size(396, 21);
            this.comboEspelho.TabIndex = 20;
            this.comboEspelho.ValueMember = "auxiliar";
            this.comboEspelho.SelectedIndexChanged += new System.EventHandler(this.comboEspelho_SelectedIndexChanged);
            // 
            // contasEspelhoBindingSource
            // 
            this.contasEspelhoBindingSource.DataMember = "contas";
            this.contasEspelhoBindingSource.DataSource = this.dts1;
            // 
            // panelRadioFiltro
            // 
            this.panelRadioFiltro.BackColor = System.Drawing.Color.DodgerBlue;
            this.panelRadioFiltro.Controls.Add(this.radioNovaBancos);
            this.panelRadioFiltro.Controls.Add(this.radioNovaTodos);
            this.panelRadioFiltro.Controls.Add(this.radioNovaReceitas);
            this.panelRadioFiltro.Controls.Add(this.radioNovaReceber);
            this.panelRadioFiltro.Controls.Add(this.radioNovaDespesas);
            this.panelRadioFiltro.Controls.Add(this.radioNovaPagar);
            this.panelRadioFiltro.Controls.Add(this.radioNovaOutras);
            this.panelRadioFiltro.Enabled = false;
            this.panelRadioFiltro.Location = new System.Drawing.Point(0, 4);
            this.panelRadioFiltro.Name = "panelRadioFiltro";
            this.panelRadioFiltro.Size = new System.Drawing.Size(548, 34);
            this.panelRadioFiltro.TabIndex = 28;
            // 
            // radioNovaBancos
            // 
            this.radioNovaBancos.AutoSize = true;
            this.radioNovaBancos.BackColor = System.Drawing.Color.Transparent;
            this.radioNovaBancos.Cursor = System.Windows.Forms.Cursors.Hand;
            this.radioNovaBancos.Font = new System.Drawing.Font("Verdana", 6.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.radioNovaBancos.ForeColor = System.Drawing.Color.White;
            this.radioNovaBancos.Location = new System.Drawing.Point(417, 8);
            this.radioNovaBancos.Name = "radioNovaBancos";
            this.radioNovaBancos.Size = new System.Drawing.Size(60, 16);
            this.radioNovaBancos.TabIndex = 33;
            this.radioNovaBancos.Text = "Bancos";
            this.radioNovaBancos.UseVisualStyleBackColor = false;
            this.radioNovaBancos.Click += new System.EventHandler(this.radioNovaReceber_Click);
            // 
            // radioNovaTodos
            // 
            this.radioNovaTodos.AutoSize = true;
            this.radioNovaTodos.BackColor = System.Drawing.Color.Transparent;
            this.radioNovaTodos.Checked = true;
            this.radioNovaTodos.Cursor = System.Windows.Forms.Cursors.Hand;
            this.radioNovaTodos.Font = new System.Drawing.Font("Verdana", 6.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.radioNovaTodos.ForeColor = System.Drawing.Color.White;
            this.radioNovaTodos.Location = new System.Drawing.Point(491, 7);
            this.radioNovaTodos.Name = "radioNovaTodos";
            this.radioNovaTodos.Size = new System.Drawing.Size(53, 16);
            this.radioNovaTodos.TabIndex = 27;
            this.radioNovaTodos.TabStop = true;
            this.radioNovaTodos.Text = "Todos";
            this.radioNovaTodos.UseVisualStyleBackColor = false;
            this.radioNovaTodos.Click += new System.EventHandler(this.radioNovaReceber_Click);
            // 
            // radioNovaReceitas
            // 
            this.radioNovaReceitas.AutoSize = true;
            this.radioNovaReceitas.BackColor = System.Drawing.Color.Transparent;
            this.radioNovaReceitas.Cursor = System.Windows.Forms.Cursors.Hand;
            this.radioNovaReceitas.Font = new System.Drawing.Font("Verdana", 6.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.radioNovaReceitas.ForeColor = System.Drawing.Color.White;
            this.radioNovaReceitas.Location = new System.Drawing.Point(336, 7);
            this.radioNovaReceitas.Name = "radioNovaReceitas";
            this.radioNovaReceitas.Size = new System.Drawing.Size(67, 16);
            this.radioNovaReceitas.TabIndex = 32;
            this.radioNovaReceitas.Text = "Receitas";
            this.radioNovaReceitas.UseVisualStyleBackColor = false;
            this.radioNovaReceitas.Click += new System.EventHandler(this.radioNovaReceber_Click);
            // 
            // radioNovaReceber
            // 
            this.radioNovaReceber.AutoSize = true;
            this.radioNovaReceber.BackColor = System.Drawing.Color.Transparent;
            this.radioNovaReceber.Cursor = System.Windows.Forms.Cursors.Hand;
            this.radioNovaReceber.Font = new System.Drawing.Font("Verdana", 6.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.radioNovaReceber.ForeColor = System.Drawing.Color.White;
            this.radioNovaReceber.Location = new System.Drawing.Point(11, 8);
            this.radioNovaReceber.Name = "radioNovaReceber";
            this.radioNovaReceber.Size = new System.Drawing.Size(75, 16);
            this.radioNovaReceber.TabIndex = 28;
            this.radioNovaReceber.Text = "À Receber";
            this.radioNovaReceber.UseVisualStyleBackColor = false;
            this.radioNovaReceber.Click += new System.EventHandler(this.radioNovaReceber_Click);
            // 
            // radioNovaDespesas
            // 
            this.radioNovaDespesas.AutoSize = true;
            this.radioNovaDespesas.BackColor = System.Drawing.Color.Transparent;
            this.radioNovaDespesas.Cursor = System.Windows.Forms.Cursors.Hand;
            this.radioNovaDespesas.Font = new System.Drawing.Font("Verdana", 6.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.radioNovaDespesas.ForeColor = System.Drawing.Color.White;
            this.radioNovaDespesas.Location = new System.Drawing.Point(249, 7);
            this.radioNovaDespesas.Name = "radioNovaDespesas";
            this.radioNovaDespesas.Size = new System.Drawing.Size(73, 16);
            this.radioNovaDespesas.TabIndex = 31;
            this.radioNovaDespesas.Text = "Despesas";
            this.radioNovaDespesas.UseVisualStyleBackColor = false;
            this.radioNovaDespesas.Click += new System.EventHandler(this.radioNovaReceber_Click);
            // 
            // radioNovaPagar
            // 
            this.radioNovaPagar.AutoSize = true;
            this.radioNovaPagar.BackColor = System.Drawing.Color.Transparent;
            this.radioNovaPagar.Cursor = System.Windows.Forms.Cursors.Hand;
            this.radioNovaPagar.Font = new System.Drawing.Font("Verdana", 6.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.radioNovaPagar.ForeColor = System.Drawing.Color.White;
            this.radioNovaPagar.Location = new System.Drawing.Point(100, 7);
            this.radioNovaPagar.Name = "radioNovaPagar";
            this.radioNovaPagar.Size = new System.Drawing.Size(63, 16);
            this.radioNovaPagar.TabIndex = 29;
            this.radioNovaPagar.Text = "À Pagar";
            this.radioNovaPagar.UseVisualStyleBackColor = false;
            this.radioNovaPagar.Click += new System.EventHandler(this.radioNovaReceber_Click);
            // 
            // radioNovaOutras
            // 
            this.radioNovaOutras.AutoSize = true;
            this.radioNovaOutras.BackColor = System.Drawing.Color.Transparent;
            this.radioNovaOutras.Cursor = System.Windows.Forms.Cursors.Hand;
            this.radioNovaOutras.Font = new System.Drawing.Font("Verdana", 6.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.radioNovaOutras.ForeColor = System.Drawing.Color.White;
            this.radioNovaOutras.Location = new System.Drawing.Point(177, 7);
            this.radioNovaOutras.Name = "radioNovaOutras";
            this.radioNovaOutras.Size = new System.Drawing.Size(58, 16);
            this.radioNovaOutras.TabIndex = 30;
            this.radioNovaOutras.Text = "Outras";
            this.radioNovaOutras.UseVisualStyleBackColor = false;
            this.radioNovaOutras.Click += new System.EventHandler(this.radioNovaReceber_Click);
            // 
            // label10
            // 
            this.label10.AutoSize = true;
            this.label10.BackColor = System.Drawing.Color.Transparent;
            this.label10.Font = new System.Drawing.Font("Verdana", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label10.ForeColor = System.Drawing.Color.Maroon;
            this.label10.Location = new System.Drawing.Point(22, 69);
            this.label10.Name = "label10";
            this.label10.Size = new System.Drawing.Size(94, 13);
            this.label10.TabIndex = 26;
            this.label10.Text = "Conta Espelho:";
            // 
            // ckEspelho
            // 
            this.ckEspelho.AutoSize = true;
            this.ckEspelho.Font = new System.Drawing.Font("Verdana", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.ckEspelho.ForeColor = System.Drawing.Color.RoyalBlue;
            this.ckEspelho.Location = new System.Drawing.Point(122, 42);
            this.ckEspelho.Name = "ckEspelho";
            this.ckEspelho.Size = new System.Drawing.Size(171, 17);
            this.ckEspelho.TabIndex = 25;
            this.ckEspelho.Text = "Espelhar dados da conta:";
            this.ckEspelho.UseVisualStyleBackColor = true;
            this.ckEspelho.Click += new System.EventHandler(this.ckEspelho_Click);
            // 
            // label8
            // 
            this.label8.AutoSize = true;
            this.label8.BackColor = System.Drawing.Color.Transparent;
            this.label8.Font = new System.Drawing.Font("Verdana", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label8.ForeColor = System.Drawing.Color.Maroon;
            this.label8.Location = new System.Drawing.Point(168, 122);
            this.label8.Name = "label8";
            this.label8.Size = new System.Drawing.Size(314, 13);
            this.label8.TabIndex = 23;
            this.label8.Text = "Código Auxiliar para integração com a Contabilidade:";
            // 
            // label6
            // 
            this.label6.AutoSize = true;
            this.label6.BackColor = System.Drawing.Color.Transparent;
            this.label6.Font = new System.Drawing.Font("Verdana", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label6.ForeColor = System.Drawing.Color.Maroon;
            this.label6.Location = new System.Drawing.Point(70, 180);
            this.label6.Name = "label6";
            this.label6.Size = new System.Drawing.Size(101, 13);
            this.label6.TabIndex = 22;
            this.label6.Text = "Nome da Conta:";
            // 
            // label16
            // 
            this.label16.AutoSize = true;
            this.label16.BackColor = System.Drawing.Color.Transparent;
            this.label16.Font = new System.Drawing.Font("Verdana", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label16.ForeColor = System.Drawing.Color.Navy;
            this.label16.Location = new System.Drawing.Point(12, 6);
            this.label16.Name = "label16";
            this.label16.Size = new System.Drawing.Size(0, 13);
            this.label16.TabIndex = 11;
            // 
            // pnelCliente
            // 
            this.pnelCliente.BackColor = System.Drawing.Color.Gainsboro;
            this.pnelCliente.Controls.Add(this.txtCgc);
            this.pnelCliente.Controls.Add(this.label18);
            this.pnelCliente.Controls.Add(this.panel12);
            this.pnelCliente.Location = new System.Drawing.Point(653, 3);
            this.pnelCliente.Name = "pnelCliente";
            this.pnelCliente.Size = new System.Drawing.Size(178, 93);
            this.pnelCliente.TabIndex = 24;
            this.pnelCliente.Visible = false;
            // 
            // txtCgc
            // 
            this.txtCgc.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.txtCgc.Culture = new System.Globalization.CultureInfo("en-US");
            this.txtCgc.Font = new System.Drawing.Font("Verdana", 8.25F);
            this.txtCgc.ForeColor = System.Drawing.Color.Navy;
            this.txtCgc.Location = new System.Drawing.Point(25, 48);
            this.txtCgc.Name = "txtCgc";
            this.txtCgc.Prench_obrigatorio = false;
            this.txtCgc.Size = new System.Drawing.Size(129, 21);
            this.txtCgc.TabIndex = 3;
            this.txtCgc.Tipo = Meus_Controles.mascara_validar_campos.TipoValida.CNPJ_CPF;
            this.txtCgc.Valor = "A";
            this.txtCgc.Validating += new System.ComponentModel.CancelEventHandler(this.txtCgc_Validating);
            // 
            // label18
            // 
            this.label18.AutoSize = true;
            this.label18.BackColor = System.Drawing.Color.Transparent;
            this.label18.Font = new System.Drawing.Font("Verdana", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label18.ForeColor = System.Drawing.Color.DodgerBlue;
            this.label18.Location = new System.Drawing.Point(22, 30);
            this.label18.Name = "label18";
            this.label18.Size = new System.Drawing.Size(107, 13);
            this.label18.TabIndex = 25;
            this.label18.Text = "CPF/CNPJ Cliente";
            // 
            // panel12
            // 
            this.panel12.BackColor = System.Drawing.Color.DodgerBlue;
            this.panel12.Controls.Add(this.label15);
            this.panel12.Controls.Add(this.label17);
            this.panel12.Location = new System.Drawing.Point(0, 0);
            this.panel12.Name = "panel12";
            this.panel12.Size = new System.Drawing.Size(178, 21);
            this.panel12.TabIndex = 25;
            // 
            // label15
            // 
            this.label15.AutoSize = true;
            this.label15.BackColor = System.Drawing.Color.Transparent;
            this.label15.Font = new System.Drawing.Font("Verdana", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label15.ForeColor = System.Drawing.Color.White;
            this.label15.Location = new System.Drawing.Point(34, 4);
            this.label15.Name = "label15";
            this.label15.Size = new System.Drawing.Size(111, 13);
            this.label15.TabIndex = 14;
            this.label15.Text = "Contas do cliente:";
            // 
            // label17
            // 
            this.label17.AutoSize = true;
            this.label17.BackColor = System.Drawing.Color.Transparent;
            this.label17.Font = new System.Drawing.Font("Verdana", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label17.ForeColor = System.Drawing.Color.Navy;
            this.label17.Location = new System.Drawing.Point(12, 6);
            this.label17.Name = "label17";
            this.label17.Size = new System.Drawing.Size(0, 13);
            this.label17.TabIndex = 11;
            // 
            // lblNomeCliente
            // 
            this.lblNomeCliente.AutoSize = true;
            this.lblNomeCliente.BackColor = System.Drawing.Color.Transparent;
            this.lblNomeCliente.Font = new System.Drawing.Font("Verdana", 12F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.lblNomeCliente.ForeColor = System.Drawing.Color.Navy;
            this.lblNomeCliente.Location = new System.Drawing.Point(288, 11);
            this.lblNomeCliente.Name = "lblNomeCliente";
            this.lblNomeCliente.Size = new System.Drawing.Size(26, 18);
            this.lblNomeCliente.TabIndex = 12;
            this.lblNomeCliente.Text = "...";
            // 
            // btnAtualizar
            // 
            this.btnAtualizar.BackgroundImage = ((System.Drawing.Image)(resources.GetObject("btnAtualizar.BackgroundImage")));
            this.btnAtualizar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch;
            this.btnAtualizar.CorClique = System.Drawing.Color.Gold;
            this.btnAtualizar.CorFim = System.Drawing.Color.DodgerBlue;
            this.btnAtualizar.CorFocus = System.Drawing.Color.Bisque;
            this.btnAtualizar.CorHover = System.Drawing.Color.FromArgb(((int)(((byte)(128)))), ((int)(((byte)(255)))), ((int)(((byte)(128)))));
            this.btnAtualizar.CorInicio = System.Drawing.Color.DodgerBlue;
            this.btnAtualizar.CorPadrao = System.Drawing.Color.DodgerBlue;
            this.btnAtualizar.Cursor = System.Windows.Forms.Cursors.Hand;
            this.btnAtualizar.Degrade = true;
            this.btnAtualizar.FlatAppearance.BorderColor = System.Drawing.Color.White;
            this.btnAtualizar.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.btnAtualizar.Font = new System.Drawing.Font("Verdana", 8.25F);
            this.btnAtualizar.ForeColor = System.Drawing.Color.White;
            this.btnAtualizar.Image = ((System.Drawing.Image)(resources.GetObject("btnAtualizar.Image")));
            this.btnAtualizar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft;
            this.btnAtualizar.Location = new System.Drawing.Point(165, 3);
            this.btnAtualizar.Name = "btnAtualizar";
            this.btnAtualizar.Size = new System.Drawing.Size(84, 39);
            this.btnAtualizar.TabIndex = 37;
            this.btnAtualizar.Text = "Salvar";
            this.btnAtualizar.TextAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.btnAtualizar.UseVisualStyleBackColor = true;
            this.btnAtualizar.Click += new System.EventHandler(this.btnAtualizar_Click);
            // 
            // btnAdd
            // 
            this.btnAdd.BackgroundImage = ((System.Drawing.Image)(resources.GetObject("btnAdd.BackgroundImage")));
            this.btnAdd.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch;
            this.btnAdd.CorClique = System.Drawing.Color.Gold;
            this.btnAdd.CorFim = System.Drawing.Color.DodgerBlue;
            this.btnAdd.CorFocus = System.Drawing.Color.Bisque;
            this.btnAdd.CorHover = System.Drawing.Color.FromArgb(((int)(((byte)(128)))), ((int)(((byte)(255)))), ((int)(((byte)(128)))));
            this.btnAdd.CorInicio = System.Drawing.Color.DodgerBlue;
            this.btnAdd.CorPadrao = System.Drawing.Color.DodgerBlue;
            this.btnAdd.Cursor = System.Windows.Forms.Cursors.Hand;
            this.btnAdd.Degrade = true;
            this.btnAdd.FlatAppearance.BorderColor = System.Drawing.Color.White;
            this.btnAdd.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.btnAdd.Font = new System.Drawing.Font("Verdana", 8.25F);
            this.btnAdd.ForeColor = System.Drawing.Color.White;
            this.btnAdd.Image = ((System.Drawing.Image)(resources.GetObject("btnAdd.Image")));
            this.btnAdd.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft;
            this.btnAdd.Location = new System.Drawing.Point(3, 3);
            this.btnAdd.Name = "btnAdd";
            this.btnAdd.Size = new System.Drawing.Size(148, 39);
            this.btnAdd.TabIndex = 38;
            this.btnAdd.Text = "Adicionar Conta";
            this.btnAdd.TextAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.btnAdd.UseVisualStyleBackColor = true;
            this.btnAdd.Click += new System.EventHandler(this.btnAdd_Click);
            // 
            // panel11
            // 
            this.panel11.BackColor = System.Drawing.Color.Transparent;
            this.panel11.Controls.Add(this.pnBotoesInf);
            this.panel11.Dock = System.Windows.Forms.DockStyle.Bottom;
            this.panel11.Location = new System.Drawing.Point(0, 427);
            this.panel11.Name = "panel11";
            this.panel11.Size = new System.Drawing.Size(1038, 51);
            this.panel11.TabIndex = 39;
            // 
            // pnPainelTopo
            // 
            this.pnPainelTopo.BackColor = System.Drawing.Color.Transparent;
            this.pnPainelTopo.Controls.Add(this.panel5);
            this.pnPainelTopo.Controls.Add(this.pnelCliente);
            this.pnPainelTopo.Location = new System.Drawing.Point(113, 40);
            this.pnPainelTopo.Name = "pnPainelTopo";
            this.pnPainelTopo.Size = new System.Drawing.Size(841, 100);
            this.pnPainelTopo.TabIndex = 40;
            // 
            // pnBotoesInf
            // 
            this.pnBotoesInf.BackColor = System.Drawing.Color.Transparent;
            this.pnBotoesInf.Controls.Add(this.btnAdd);
            this.pnBotoesInf.Controls.Add(this.btnAtualizar);
            this.pnBotoesInf.Location = new System.Drawing.Point(354, 3);
            this.pnBotoesInf.Name = "pnBotoesInf";
            this.pnBotoesInf.Size = new System.Drawing.Size(264, 51);
            this.pnBotoesInf.TabIndex = 39;
            // 
            // Ge_39_00
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.ClientSize = new System.Drawing.Size(1038, 478);
            this.Color2 = System.Drawing.Color.White;
            this.Controls.Add(this.panel11);
            this.Controls.Add(this.panelCriaConta);
            this.Controls.Add(this.panelCodigo);
            this.Controls.Add(this.grid1);
            this.Controls.Add(this.pnPainelTopo);
            this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Sizable;
            this.Icon = ((System.Drawing.Icon)(resources.GetObject("$this.Icon")));
            this.Name = "Ge_39_00";
            this.StartPosition = System.Windows.Forms.FormStartPosition.Manual;
            this.Shown += new System.EventHandler(this.Ge_39_00_Shown);
            this.Resize += new System.EventHandler(this.Ge_39_00_Resize);
            this.Controls.SetChildIndex(this.pnPainelTopo, 0);
            this.Controls.SetChildIndex(this.grid1, 0);
            this.Controls.SetChildIndex(this.panelCodigo, 0);
            this.Controls.SetChildIndex(this.panelCriaConta, 0);
            this.Controls.SetChildIndex(this.panel11, 0);
            this.Controls.SetChildIndex(this.painelGradiente_Controles, 0);
            this.painelGradiente_Controles.ResumeLayout(false);
            this.painelGradiente_Controles.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.pictureBox_helpControles)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.ds)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.SituacaoConta)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.GrupoContas)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.dts1)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.dts4)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.contasBindingSource)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.grid1)).EndInit();
            this.panel1.ResumeLayout(false);
            this.panel1.PerformLayout();
            this.panel2.ResumeLayout(false);
            this.panel2.PerformLayout();
            this.panel3.ResumeLayout(false);
            this.panel3.PerformLayout();
            this.panel4.ResumeLayout(false);
            this.panel4.PerformLayout();
            this.panel5.ResumeLayout(false);
            this.panel5.PerformLayout();
            this.panel10.ResumeLayout(false);
            this.panel10.PerformLayout();
            this.panel9.ResumeLayout(false);
            this.panel9.PerformLayout();
            this.panelCodigo.ResumeLayout(false);
            this.panelCodigo.PerformLayout();
            this.panel7.ResumeLayout(false);
            this.panel7.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.btnFechar)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.dts3)).EndInit();
            this.panelCriaConta.ResumeLayout(false);
            this.panelCriaConta.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.grupoBindingSource)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.situacaoBindingSource)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.contaSinteticaBindingSource)).EndInit();
            this.panel8.ResumeLayout(false);
            this.panel8.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.btnFechaCriaConta)).EndInit();
            this.panel6.ResumeLayout(false);
            this.panel6.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.contasEspelhoBindingSource)).EndInit();
            this.panelRadioFiltro.ResumeLayout(false);
            this.panelRadioFiltro.PerformLayout();
            this.pnelCliente.ResumeLayout(false);
            this.pnelCliente.PerformLayout();
            this.panel12.ResumeLayout(false);
            this.panel12.PerformLayout();
            this.panel11.ResumeLayout(false);
            this.pnPainelTopo.ResumeLayout(false);
            this.pnBotoesInf.ResumeLayout(false);
            this.ResumeLayout(false);

        }

        #endregion

        private DataSet ds;
        private DataTable SituacaoConta;
        private DataColumn dataColumn5;
        private DataColumn dataColumn6;
        private DataTable GrupoContas;
        private DataColumn dataColumn7;
        private DataColumn dataColumn8;
        private dataset.dts1 dts1;
        private dataset.dts4 dts4;
        private Panel panel1;
        private Panel panel2;
        private Panel panel3;
        private RadioButton radioReceber;
        private RadioButton radioPagar;
        private Meus_Controles.Grid3 grid1;
        private BindingSource contasBindingSource;
        private Panel panel4;
        private RadioButton radioOutras;
        private RadioButton radioBancos;
        private Panel panel5;
        private RadioButton radioTodos;
        private Meus_Controles.Button_2 btnFiltra;
        private Label lblReceber;
        private Label lblPagar;
        private Label lblOutras;
        private Label lblBancos;
        private Meus_Controles.TextBox_global txtFiltrar;
        private Label label5;
        private Panel panelCodigo;
        private Panel panel7;
        private PictureBox btnFechar;
        private Label label7;
        private Label label12;
        private Label lblAuxiliar;
        private Label label4;
        private Label label3;
        private Label lblNomeConta;
        private Label label2;
        private Label label1;
        private MaskedTextBox txtAuxiliar;
        private Label lblMensagem;
        private Timer timer;
        private dataset.dts3 dts3;
        private Panel panelCriaConta;
        private Label label10;
        private CheckBox ckEspelho;
        private MaskedTextBox txtNovoCodigo;
        private Label label8;
        private Label label6;
        private Meus_Controles.TextBox_global txtDescricao;
        private ComboBox comboEspelho;
        private Panel panel8;
        private PictureBox btnFechaCriaConta;
        private Label Insi;
        private Label label9;
        private Label label16;
        private BindingSource contasEspelhoBindingSource;
        private Panel panel6;
        private Label lblAdicionar_mensagem;
        private RadioButton radioNovaBancos;
        private RadioButton radioNovaReceitas;
        private RadioButton radioNovaDespesas;
        private RadioButton radioNovaOutras;
        private RadioButton radioNovaPagar;
        private RadioButton radioNovaReceber;
        private RadioButton radioNovaTodos;
        private Panel panelRadioFiltro;
        private Panel panel10;
        private RadioButton radioDespesas;
        private Panel panel9;
        private RadioButton radioReceitas;
        private Label lblDespesas;
        private Label lblReceitas;
        private ComboBox comboGrupo;
        private BindingSource contaSinteticaBindingSource;
        private ComboBox comboSituacao;
        private CheckBox checkTi;
        private CheckBox checkSub;
        private ComboBox comboSintetica;
        private Label label11;
        private BindingSource situacaoBindingSource;
        private BindingSource grupoBindingSource;
        private Label label14;
        private Label label13;
        private Panel pnelCliente;
        private Panel panel12;
        private Label label15;
        private Label label17;
        public Meus_Controles.mascara_validar_campos txtCgc;
        private Label lblNomeCliente;
        private Label label18;
        public Meus_Controles.BotaoGrad2 btnInserir;
        public Meus_Controles.BotaoGrad2 btnAtualizar;
        public Meus_Controles.BotaoGrad2 btnAdd;
        public Meus_Controles.BotaoGrad2 btnSalvar;
        private DataGridViewComboBoxColumn tipoDataGridViewTextBoxColumn;
        private DataGridViewComboBoxColumn filhoDataGridViewTextBoxColumn;
        private DataGridViewTextBoxColumn descricao;
        private DataGridViewButtonColumn auxiliar;
        private DataGridViewCheckBoxColumn subcontaDataGridViewCheckBoxColumn;
        private DataGridViewCheckBoxColumn titulosDataGridViewCheckBoxColumn;
        private DataGridViewComboBoxColumn situacao;
        private DataGridViewComboBoxColumn grupo;
        private DataGridViewCheckBoxColumn financeiro;
        private DataGridViewImageColumn excluir;
        private DataGridViewImageColumn limpar;
        private Panel panel11;
        private Panel pnPainelTopo;
        private Panel pnBotoesInf;
    }
}
