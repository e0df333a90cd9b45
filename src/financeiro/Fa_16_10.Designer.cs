namespace financeiro
{
    partial class Fa_16_10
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
            System.Windows.Forms.DataGridViewCellStyle dataGridViewCellStyle1 = new System.Windows.Forms.DataGridViewCellStyle();
            System.Windows.Forms.DataGridViewCellStyle dataGridViewCellStyle2 = new System.Windows.Forms.DataGridViewCellStyle();
            System.Windows.Forms.DataGridViewCellStyle dataGridViewCellStyle3 = new System.Windows.Forms.DataGridViewCellStyle();
            System.Windows.Forms.DataGridViewCellStyle dataGridViewCellStyle4 = new System.Windows.Forms.DataGridViewCellStyle();
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(Fa_16_10));
            System.Windows.Forms.DataGridViewCellStyle dataGridViewCellStyle5 = new System.Windows.Forms.DataGridViewCellStyle();
            this.ds = new System.Data.DataSet();
            this.dtPedidos = new System.Data.DataTable();
            this.dataColumn1 = new System.Data.DataColumn();
            this.dataColumn2 = new System.Data.DataColumn();
            this.dataColumn3 = new System.Data.DataColumn();
            this.dataColumn4 = new System.Data.DataColumn();
            this.dataColumn5 = new System.Data.DataColumn();
            this.dataColumn6 = new System.Data.DataColumn();
            this.bsPedidos = new System.Windows.Forms.BindingSource(this.components);
            this.grid33 = new Meus_Controles.Grid3();
            this.dataColumn7 = new System.Data.DataColumn();
            this.btnAcertarPedidos = new Meus_Controles.BotaoGrad2(this.components);
            this.dataColumn8 = new System.Data.DataColumn();
            this.dataColumn9 = new System.Data.DataColumn();
            this.selecionadoDataGridViewCheckBoxColumn = new System.Windows.Forms.DataGridViewCheckBoxColumn();
            this.pedidoDataGridViewTextBoxColumn = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.emissaoDataGridViewTextBoxColumn = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.parcela = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.vencimentoDataGridViewTextBoxColumn = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.valor = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.nomeDataGridViewTextBoxColumn = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.idcxmovDataGridViewTextBoxColumn = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.nrocomumDataGridViewTextBoxColumn = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.ckSelecionarTodos = new System.Windows.Forms.CheckBox();
            ((System.ComponentModel.ISupportInitialize)(this.pic_info)).BeginInit();
            this.panel1.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.ds)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.dtPedidos)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.bsPedidos)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.grid33)).BeginInit();
            this.SuspendLayout();
            // 
            // pic_info
            // 
            this.pic_info.Location = new System.Drawing.Point(886, 347);
            // 
            // panel1
            // 
            this.panel1.Size = new System.Drawing.Size(915, 45);
            // 
            // ds
            // 
            this.ds.DataSetName = "ds";
            this.ds.Tables.AddRange(new System.Data.DataTable[] {
            this.dtPedidos});
            // 
            // dtPedidos
            // 
            this.dtPedidos.Columns.AddRange(new System.Data.DataColumn[] {
            this.dataColumn1,
            this.dataColumn2,
            this.dataColumn3,
            this.dataColumn4,
            this.dataColumn5,
            this.dataColumn6,
            this.dataColumn7,
            this.dataColumn8,
            this.dataColumn9});
            this.dtPedidos.TableName = "dtPedidos";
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
            this.dataColumn3.ColumnName = "id_cx_mov";
            this.dataColumn3.DataType = typeof(int);
            // 
            // dataColumn4
            // 
            this.dataColumn4.ColumnName = "vencimento";
            this.dataColumn4.DataType = typeof(System.DateTime);
            // 
            // dataColumn5
            // 
            this.dataColumn5.ColumnName = "nome";
            // 
            // dataColumn6
            // 
            this.dataColumn6.ColumnName = "nrocomum";
            this.dataColumn6.DataType = typeof(long);
            // 
            // bsPedidos
            // 
            this.bsPedidos.DataMember = "dtPedidos";
            this.bsPedidos.DataSource = this.ds;
            // 
            // grid33
            // 
            this.grid33.AllowUserToAddRows = false;
            this.grid33.AllowUserToDeleteRows = false;
            this.grid33.AlternateRowColor = System.Drawing.Color.AliceBlue;
            dataGridViewCellStyle1.BackColor = System.Drawing.Color.AliceBlue;
            this.grid33.AlternatingRowsDefaultCellStyle = dataGridViewCellStyle1;
            this.grid33.AutoGenerateColumns = false;
            this.grid33.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill;
            this.grid33.BackgroundColor = System.Drawing.Color.White;
            this.grid33.ColumnHeaderCor_Final = System.Drawing.Color.Lavender;
            this.grid33.ColumnHeaderCor_Inicial = System.Drawing.Color.DodgerBlue;
            this.grid33.ColumnHeaderForeColor = System.Drawing.Color.White;
            dataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter;
            dataGridViewCellStyle2.BackColor = System.Drawing.Color.DeepSkyBlue;
            dataGridViewCellStyle2.Font = new System.Drawing.Font("Verdana", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            dataGridViewCellStyle2.ForeColor = System.Drawing.Color.White;
            dataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight;
            dataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText;
            dataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.True;
            this.grid33.ColumnHeadersDefaultCellStyle = dataGridViewCellStyle2;
            this.grid33.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize;
            this.grid33.Columns.AddRange(new System.Windows.Forms.DataGridViewColumn[] {
            this.selecionadoDataGridViewCheckBoxColumn,
            this.pedidoDataGridViewTextBoxColumn,
            this.emissaoDataGridViewTextBoxColumn,
            this.parcela,
            this.vencimentoDataGridViewTextBoxColumn,
            this.valor,
            this.nomeDataGridViewTextBoxColumn,
            this.idcxmovDataGridViewTextBoxColumn,
            this.nrocomumDataGridViewTextBoxColumn});
            this.grid33.colunas_decimais = null;
            this.grid33.colunas_numerico = null;
            this.grid33.DataSource = this.bsPedidos;
            dataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft;
            dataGridViewCellStyle3.BackColor = System.Drawing.Color.White;
            dataGridViewCellStyle3.Font = new System.Drawing.Font("Verdana", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            dataGridViewCellStyle3.ForeColor = System.Drawing.Color.Navy;
            dataGridViewCellStyle3.SelectionBackColor = System.Drawing.Color.DeepSkyBlue;
            dataGridViewCellStyle3.SelectionForeColor = System.Drawing.Color.White;
            dataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.False;
            this.grid33.DefaultCellStyle = dataGridViewCellStyle3;
            this.grid33.EnableHeadersVisualStyles = false;
            this.grid33.GridColor = System.Drawing.Color.DodgerBlue;
            this.grid33.Location = new System.Drawing.Point(12, 78);
            this.grid33.Name = "grid33";
            this.grid33.RowHeaderCor_Final = System.Drawing.Color.DodgerBlue;
            this.grid33.RowHeaderCor_Inicial = System.Drawing.Color.Lavender;
            dataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft;
            dataGridViewCellStyle4.BackColor = System.Drawing.Color.DeepSkyBlue;
            dataGridViewCellStyle4.Font = new System.Drawing.Font("Verdana", 8.25F);
            dataGridViewCellStyle4.ForeColor = System.Drawing.Color.White;
            dataGridViewCellStyle4.SelectionBackColor = System.Drawing.Color.DeepSkyBlue;
            dataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText;
            dataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.True;
            this.grid33.RowHeadersDefaultCellStyle = dataGridViewCellStyle4;
            this.grid33.RowHeadersWidth = 23;
            this.grid33.Size = new System.Drawing.Size(890, 236);
            this.grid33.TabIndex = 332;
            this.grid33.texto_maiusculo = true;
            // 
            // dataColumn7
            // 
            this.dataColumn7.ColumnName = "selecionado";
            this.dataColumn7.DataType = typeof(bool);
            // 
            // btnAcertarPedidos
            // 
            this.btnAcertarPedidos.BackgroundImage = ((System.Drawing.Image)(resources.GetObject("btnAcertarPedidos.BackgroundImage")));
            this.btnAcertarPedidos.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch;
            this.btnAcertarPedidos.CorClique = System.Drawing.Color.LightYellow;
            this.btnAcertarPedidos.CorFim = System.Drawing.Color.DodgerBlue;
            this.btnAcertarPedidos.CorFocus = System.Drawing.Color.DodgerBlue;
            this.btnAcertarPedidos.CorHover = System.Drawing.Color.LightGreen;
            this.btnAcertarPedidos.CorInicio = System.Drawing.Color.DodgerBlue;
            this.btnAcertarPedidos.CorPadrao = System.Drawing.Color.DodgerBlue;
            this.btnAcertarPedidos.Degrade = true;
            this.btnAcertarPedidos.Enabled = false;
            this.btnAcertarPedidos.FlatAppearance.BorderSize = 0;
            this.btnAcertarPedidos.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.btnAcertarPedidos.Font = new System.Drawing.Font("Verdana", 8.25F, System.Drawing.FontStyle.Bold);
            this.btnAcertarPedidos.ForeColor = System.Drawing.Color.White;
            this.btnAcertarPedidos.Image = ((System.Drawing.Image)(resources.GetObject("btnAcertarPedidos.Image")));
            this.btnAcertarPedidos.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft;
            this.btnAcertarPedidos.Location = new System.Drawing.Point(361, 320);
            this.btnAcertarPedidos.Name = "btnAcertarPedidos";
            this.btnAcertarPedidos.Size = new System.Drawing.Size(156, 29);
            this.btnAcertarPedidos.TabIndex = 341;
            this.btnAcertarPedidos.Text = "Acertar Pedidos";
            this.btnAcertarPedidos.TextAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.btnAcertarPedidos.UseVisualStyleBackColor = true;
            this.btnAcertarPedidos.Click += new System.EventHandler(this.btnAcertarPedidos_Click);
            // 
            // dataColumn8
            // 
            this.dataColumn8.ColumnName = "parcela";
            this.dataColumn8.DataType = typeof(short);
            // 
            // dataColumn9
            // 
            this.dataColumn9.ColumnName = "valor";
            this.dataColumn9.DataType = typeof(double);
            // 
            // selecionadoDataGridViewCheckBoxColumn
            // 
            this.selecionadoDataGridViewCheckBoxColumn.DataPropertyName = "selecionado";
            this.selecionadoDataGridViewCheckBoxColumn.FillWeight = 20F;
            this.selecionadoDataGridViewCheckBoxColumn.HeaderText = "";
            this.selecionadoDataGridViewCheckBoxColumn.Name = "selecionadoDataGridViewCheckBoxColumn";
            // 
            // pedidoDataGridViewTextBoxColumn
            // 
            this.pedidoDataGridViewTextBoxColumn.DataPropertyName = "pedido";
            this.pedidoDataGridViewTextBoxColumn.FillWeight = 70F;
            this.pedidoDataGridViewTextBoxColumn.HeaderText = "Pedido";
            this.pedidoDataGridViewTextBoxColumn.Name = "pedidoDataGridViewTextBoxColumn";
            // 
            // emissaoDataGridViewTextBoxColumn
            // 
            this.emissaoDataGridViewTextBoxColumn.DataPropertyName = "emissao";
            this.emissaoDataGridViewTextBoxColumn.HeaderText = "Emissão";
            this.emissaoDataGridViewTextBoxColumn.Name = "emissaoDataGridViewTextBoxColumn";
            // 
            // parcela
            // 
            this.parcela.DataPropertyName = "parcela";
            this.parcela.HeaderText = "Parcela";
            this.parcela.Name = "parcela";
            // 
            // vencimentoDataGridViewTextBoxColumn
            // 
            this.vencimentoDataGridViewTextBoxColumn.DataPropertyName = "vencimento";
            this.vencimentoDataGridViewTextBoxColumn.HeaderText = "Vencimento";
            this.vencimentoDataGridViewTextBoxColumn.Name = "vencimentoDataGridViewTextBoxColumn";
            // 
            // valor
            // 
            this.valor.DataPropertyName = "valor";
            dataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight;
            dataGridViewCellStyle5.Format = "N2";
            dataGridViewCellStyle5.NullValue = null;
            this.valor.DefaultCellStyle = dataGridViewCellStyle5;
            this.valor.HeaderText = "Valor";
            this.valor.Name = "valor";
            // 
            // nomeDataGridViewTextBoxColumn
            // 
            this.nomeDataGridViewTextBoxColumn.DataPropertyName = "nome";
            this.nomeDataGridViewTextBoxColumn.FillWeight = 120F;
            this.nomeDataGridViewTextBoxColumn.HeaderText = "Nome";
            this.nomeDataGridViewTextBoxColumn.Name = "nomeDataGridViewTextBoxColumn";
            // 
            // idcxmovDataGridViewTextBoxColumn
            // 
            this.idcxmovDataGridViewTextBoxColumn.DataPropertyName = "id_cx_mov";
            this.idcxmovDataGridViewTextBoxColumn.HeaderText = "id_cx_mov";
            this.idcxmovDataGridViewTextBoxColumn.Name = "idcxmovDataGridViewTextBoxColumn";
            this.idcxmovDataGridViewTextBoxColumn.Visible = false;
            // 
            // nrocomumDataGridViewTextBoxColumn
            // 
            this.nrocomumDataGridViewTextBoxColumn.DataPropertyName = "nrocomum";
            this.nrocomumDataGridViewTextBoxColumn.HeaderText = "nrocomum";
            this.nrocomumDataGridViewTextBoxColumn.Name = "nrocomumDataGridViewTextBoxColumn";
            this.nrocomumDataGridViewTextBoxColumn.Visible = false;
            // 
            // ckSelecionarTodos
            // 
            this.ckSelecionarTodos.AutoSize = true;
            this.ckSelecionarTodos.Font = new System.Drawing.Font("Verdana", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.ckSelecionarTodos.ForeColor = System.Drawing.Color.RoyalBlue;
            this.ckSelecionarTodos.Location = new System.Drawing.Point(12, 55);
            this.ckSelecionarTodos.Name = "ckSelecionarTodos";
            this.ckSelecionarTodos.Size = new System.Drawing.Size(138, 17);
            this.ckSelecionarTodos.TabIndex = 342;
            this.ckSelecionarTodos.Text = "Selecionar Todos";
            this.ckSelecionarTodos.UseVisualStyleBackColor = true;
            this.ckSelecionarTodos.CheckedChanged += new System.EventHandler(this.ckSelecionarTodos_CheckedChanged);
            // 
            // Fa_16_10
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.ClientSize = new System.Drawing.Size(915, 361);
            this.Controls.Add(this.ckSelecionarTodos);
            this.Controls.Add(this.btnAcertarPedidos);
            this.Controls.Add(this.grid33);
            this.Name = "Fa_16_10";
            this.Controls.SetChildIndex(this.panel1, 0);
            this.Controls.SetChildIndex(this.pic_info, 0);
            this.Controls.SetChildIndex(this.grid33, 0);
            this.Controls.SetChildIndex(this.btnAcertarPedidos, 0);
            this.Controls.SetChildIndex(this.ckSelecionarTodos, 0);
            ((System.ComponentModel.ISupportInitialize)(this.pic_info)).EndInit();
            this.panel1.ResumeLayout(false);
            this.panel1.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.ds)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.dtPedidos)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.bsPedidos)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.grid33)).EndInit();
            this.ResumeLayout(false);
            this.PerformLayout();

        }

        private System.Data.DataSet ds;
        public System.Data.DataTable dtPedidos;
        private System.Data.DataColumn dataColumn1;
        private System.Data.DataColumn dataColumn2;
        private System.Data.DataColumn dataColumn3;
        private System.Data.DataColumn dataColumn4;
        private System.Data.DataColumn dataColumn5;
        private System.Data.DataColumn dataColumn6;
        private System.Windows.Forms.BindingSource bsPedidos;
        private System.Data.DataColumn dataColumn7;
        private Meus_Controles.Grid3 grid33;
        private Meus_Controles.BotaoGrad2 btnAcertarPedidos;
        private System.Data.DataColumn dataColumn8;
        private System.Data.DataColumn dataColumn9;
        private System.Windows.Forms.DataGridViewCheckBoxColumn selecionadoDataGridViewCheckBoxColumn;
        private System.Windows.Forms.DataGridViewTextBoxColumn pedidoDataGridViewTextBoxColumn;
        private System.Windows.Forms.DataGridViewTextBoxColumn emissaoDataGridViewTextBoxColumn;
        private System.Windows.Forms.DataGridViewTextBoxColumn parcela;
        private System.Windows.Forms.DataGridViewTextBoxColumn vencimentoDataGridViewTextBoxColumn;
        private System.Windows.Forms.DataGridViewTextBoxColumn valor;
        private System.Windows.Forms.DataGridViewTextBoxColumn nomeDataGridViewTextBoxColumn;
        private System.Windows.Forms.DataGridViewTextBoxColumn idcxmovDataGridViewTextBoxColumn;
        private System.Windows.Forms.DataGridViewTextBoxColumn nrocomumDataGridViewTextBoxColumn;
        private System.Windows.Forms.CheckBox ckSelecionarTodos;
    }
}
