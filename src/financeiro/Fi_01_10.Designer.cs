namespace financeiro

{
    partial class Fi_01_10
    {
        /// <summary>
        /// Variável de designer necessária.
        /// </summary>
        private System.ComponentModel.IContainer components = null;

        /// <summary>
        /// Limpar os recursos que estão sendo usados.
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
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(financeiro.Fi_01_10));
            System.Windows.Forms.DataGridViewCellStyle dataGridViewCellStyle4 = new System.Windows.Forms.DataGridViewCellStyle();
            System.Windows.Forms.DataGridViewCellStyle dataGridViewCellStyle1 = new System.Windows.Forms.DataGridViewCellStyle();
            System.Windows.Forms.DataGridViewCellStyle dataGridViewCellStyle2 = new System.Windows.Forms.DataGridViewCellStyle();
            System.Windows.Forms.DataGridViewCellStyle dataGridViewCellStyle5 = new System.Windows.Forms.DataGridViewCellStyle();
            System.Windows.Forms.DataGridViewCellStyle dataGridViewCellStyle6 = new System.Windows.Forms.DataGridViewCellStyle();
            System.Windows.Forms.DataGridViewCellStyle dataGridViewCellStyle7 = new System.Windows.Forms.DataGridViewCellStyle();
            System.Windows.Forms.DataGridViewCellStyle dataGridViewCellStyle14 = new System.Windows.Forms.DataGridViewCellStyle();
            System.Windows.Forms.DataGridViewCellStyle dataGridViewCellStyle15 = new System.Windows.Forms.DataGridViewCellStyle();
            System.Windows.Forms.DataGridViewCellStyle dataGridViewCellStyle16 = new System.Windows.Forms.DataGridViewCellStyle();
            System.Windows.Forms.DataGridViewCellStyle dataGridViewCellStyle17 = new System.Windows.Forms.DataGridViewCellStyle();
            System.Windows.Forms.DataGridViewCellStyle dataGridViewCellStyle18 = new System.Windows.Forms.DataGridViewCellStyle();
            System.Windows.Forms.DataGridViewCellStyle dataGridViewCellStyle19 = new System.Windows.Forms.DataGridViewCellStyle();
            System.Windows.Forms.DataGridViewCellStyle dataGridViewCellStyle20 = new System.Windows.Forms.DataGridViewCellStyle();
            System.Windows.Forms.DataGridViewCellStyle dataGridViewCellStyle3 = new System.Windows.Forms.DataGridViewCellStyle();
            System.Windows.Forms.DataGridViewCellStyle dataGridViewCellStyle8 = new System.Windows.Forms.DataGridViewCellStyle();
            this.grid31 = new Meus_Controles.Grid3();
            this.data_baixa = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.tipo_historico = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.nome_conta = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.complemento_baixa = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.total = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.valor_baixa = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.juro = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.desconto = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.forma_pagto = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.valor_titulo = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.cheque = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.conta = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.agencia = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.banco = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.label1 = new System.Windows.Forms.Label();
            this.pnAbaixoEMin = new System.Windows.Forms.Panel();
            this.label6 = new System.Windows.Forms.Label();
            this.pnEstNeg = new System.Windows.Forms.Panel();
            this.painelGradiente_Controles.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.pictureBox_helpControles)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.grid31)).BeginInit();
            this.SuspendLayout();
            // 
            // painelGradiente_Controles
            // 
            this.painelGradiente_Controles.BackgroundImage = ((System.Drawing.Image)(resources.GetObject("painelGradiente_Controles.BackgroundImage")));
            this.painelGradiente_Controles.Controls.Add(this.label1);
            this.painelGradiente_Controles.Controls.Add(this.pnAbaixoEMin);
            this.painelGradiente_Controles.Controls.Add(this.label6);
            this.painelGradiente_Controles.Controls.Add(this.pnEstNeg);
            this.painelGradiente_Controles.CorFim = System.Drawing.Color.DodgerBlue;
            this.painelGradiente_Controles.Dock = System.Windows.Forms.DockStyle.Top;
            this.painelGradiente_Controles.Location = new System.Drawing.Point(0, 0);
            this.painelGradiente_Controles.Size = new System.Drawing.Size(984, 38);
            this.painelGradiente_Controles.Controls.SetChildIndex(this.label_Controles, 0);
            this.painelGradiente_Controles.Controls.SetChildIndex(this.checkBox_controles, 0);
            this.painelGradiente_Controles.Controls.SetChildIndex(this.pictureBox_helpControles, 0);
            this.painelGradiente_Controles.Controls.SetChildIndex(this.pnEstNeg, 0);
            this.painelGradiente_Controles.Controls.SetChildIndex(this.label6, 0);
            this.painelGradiente_Controles.Controls.SetChildIndex(this.pnAbaixoEMin, 0);
            this.painelGradiente_Controles.Controls.SetChildIndex(this.label1, 0);
            // 
            // pictureBox_helpControles
            // 
            this.pictureBox_helpControles.Visible = false;
            // 
            // label_Controles
            // 
            this.label_Controles.Size = new System.Drawing.Size(121, 18);
            this.label_Controles.Text = "BAIXA DO TÍTULO";
            // 
            // checkBox_controles
            // 
            this.checkBox_controles.Visible = false;
            // 
            // grid31
            // 
            this.grid31.AllowUserToAddRows = false;
            this.grid31.AllowUserToDeleteRows = false;
            this.grid31.AlternateRowColor = System.Drawing.Color.AliceBlue;
            dataGridViewCellStyle4.BackColor = System.Drawing.Color.AliceBlue;
            this.grid31.AlternatingRowsDefaultCellStyle = dataGridViewCellStyle4;
            this.grid31.BackgroundColor = System.Drawing.Color.White;
            this.grid31.BorderStyle = System.Windows.Forms.BorderStyle.None;
            this.grid31.ColumnHeaderCor_Final = System.Drawing.Color.Lavender;
            this.grid31.ColumnHeaderCor_Inicial = System.Drawing.Color.DodgerBlue;
            this.grid31.ColumnHeaderForeColor = System.Drawing.Color.White;
            dataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter;
            dataGridViewCellStyle1.BackColor = System.Drawing.Color.DeepSkyBlue;
            dataGridViewCellStyle1.Font = new System.Drawing.Font("Verdana", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            dataGridViewCellStyle1.ForeColor = System.Drawing.Color.White;
            dataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight;
            dataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText;
            dataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.False;
            this.grid31.ColumnHeadersDefaultCellStyle = dataGridViewCellStyle1;
            this.grid31.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize;
            this.grid31.Columns.AddRange(new System.Windows.Forms.DataGridViewColumn[] {
            this.data_baixa,
            this.tipo_historico,
            this.nome_conta,
            this.complemento_baixa,
            this.total,
            this.valor_baixa,
            this.juro,
            this.desconto,
            this.forma_pagto,
            this.valor_titulo,
            this.cheque,
            this.conta,
            this.agencia,
            this.banco});
            this.grid31.colunas_decimais = null;
            this.grid31.colunas_numerico = null;
            dataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft;
            dataGridViewCellStyle2.BackColor = System.Drawing.Color.White;
            dataGridViewCellStyle2.Font = new System.Drawing.Font("Verdana", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            dataGridViewCellStyle2.ForeColor = System.Drawing.Color.Navy;
            dataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.DeepSkyBlue;
            dataGridViewCellStyle2.SelectionForeColor = System.Drawing.Color.White;
            dataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.False;
            this.grid31.DefaultCellStyle = dataGridViewCellStyle2;
            this.grid31.EnableHeadersVisualStyles = false;
            this.grid31.GridColor = System.Drawing.Color.DodgerBlue;
            this.grid31.Location = new System.Drawing.Point(12, 44);
            this.grid31.Name = "grid31";
            this.grid31.RowHeaderCor_Final = System.Drawing.Color.DodgerBlue;
            this.grid31.RowHeaderCor_Inicial = System.Drawing.Color.Lavender;
            dataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft;
            dataGridViewCellStyle5.BackColor = System.Drawing.Color.DeepSkyBlue;
            dataGridViewCellStyle5.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            dataGridViewCellStyle5.ForeColor = System.Drawing.Color.White;
            dataGridViewCellStyle5.SelectionBackColor = System.Drawing.Color.DeepSkyBlue;
            dataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText;
            dataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.True;
            this.grid31.RowHeadersDefaultCellStyle = dataGridViewCellStyle5;
            this.grid31.RowHeadersWidth = 23;
            this.grid31.Size = new System.Drawing.Size(960, 174);
            this.grid31.TabIndex = 1;
            this.grid31.texto_maiusculo = true;
            this.grid31.ColumnHeaderMouseClick += new System.Windows.Forms.DataGridViewCellMouseEventHandler(this.grid31_ColumnHeaderMouseClick);
            this.grid31.Scroll += new System.Windows.Forms.ScrollEventHandler(this.grid31_Scroll);
            // 
            // data_baixa
            // 
            this.data_baixa.DataPropertyName = "data";
            dataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter;
            dataGridViewCellStyle6.Format = "d";
            dataGridViewCellStyle6.NullValue = null;
            this.data_baixa.DefaultCellStyle = dataGridViewCellStyle6;
            this.data_baixa.HeaderText = "Data Baixa";
            this.data_baixa.Name = "data_baixa";
            this.data_baixa.ReadOnly = true;
            // 
            // tipo_historico
            // 
            this.tipo_historico.DataPropertyName = "tipo_historico";
            this.tipo_historico.HeaderText = "Tipo";
            this.tipo_historico.Name = "tipo_historico";
            // 
            // nome_conta
            // 
            this.nome_conta.DataPropertyName = "conta_origem";
            this.nome_conta.HeaderText = "Conta Origem/Destino";
            this.nome_conta.Name = "nome_conta";
            this.nome_conta.ReadOnly = true;
            this.nome_conta.Width = 250;
            // 
            // complemento_baixa
            // 
            this.complemento_baixa.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells;
            this.complemento_baixa.DataPropertyName = "complemento";
            this.complemento_baixa.HeaderText = "Complemento";
            this.complemento_baixa.Name = "complemento_baixa";
            this.complemento_baixa.ReadOnly = true;
            this.complemento_baixa.Width = 121;
            // 
            // total
            // 
            this.total.DataPropertyName = "total";
            dataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter;
            dataGridViewCellStyle7.Format = "N2";
            dataGridViewCellStyle7.NullValue = null;
            this.total.DefaultCellStyle = dataGridViewCellStyle7;
            this.total.HeaderText = "Total";
            this.total.Name = "total";
            this.total.ReadOnly = true;
            // 
            // valor_baixa
            // 
            this.valor_baixa.DataPropertyName = "valor";
            dataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter;
            dataGridViewCellStyle14.Format = "N2";
            dataGridViewCellStyle14.NullValue = null;
            this.valor_baixa.DefaultCellStyle = dataGridViewCellStyle14;
            this.valor_baixa.HeaderText = "Valor baixado";
            this.valor_baixa.Name = "valor_baixa";
            this.valor_baixa.ReadOnly = true;
            this.valor_baixa.Width = 120;
            // 
            // juro
            // 
            this.juro.DataPropertyName = "juro";
            dataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter;
            dataGridViewCellStyle15.Format = "N2";
            dataGridViewCellStyle15.NullValue = "0";
            this.juro.DefaultCellStyle = dataGridViewCellStyle15;
            this.juro.HeaderText = "Juros";
            this.juro.Name = "juro";
            this.juro.ReadOnly = true;
            // 
            // desconto
            // 
            this.desconto.DataPropertyName = "desconto";
            dataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter;
            dataGridViewCellStyle16.Format = "N2";
            dataGridViewCellStyle16.NullValue = "0";
            this.desconto.DefaultCellStyle = dataGridViewCellStyle16;
            this.desconto.HeaderText = "Desconto";
            this.desconto.Name = "desconto";
            this.desconto.ReadOnly = true;
            // 
            // forma_pagto
            // 
            this.forma_pagto.DataPropertyName = "forma_pagto";
            dataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter;
            this.forma_pagto.DefaultCellStyle = dataGridViewCellStyle17;
            this.forma_pagto.HeaderText = "Forma de pagamento";
            this.forma_pagto.Name = "forma_pagto";
            this.forma_pagto.ReadOnly = true;
            this.forma_pagto.Width = 250;
            // 
            // valor_titulo
            // 
            this.valor_titulo.DataPropertyName = "valor_titulo";
            dataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter;
            dataGridViewCellStyle18.Format = "N2";
            dataGridViewCellStyle18.NullValue = null;
            this.valor_titulo.DefaultCellStyle = dataGridViewCellStyle18;
            this.valor_titulo.HeaderText = "Valor título";
            this.valor_titulo.Name = "valor_titulo";
            this.valor_titulo.ReadOnly = true;
            this.valor_titulo.Width = 120;
            // 
            // cheque
            // 
            this.cheque.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells;
            this.cheque.DataPropertyName = "cheque";
            dataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter;
            dataGridViewCellStyle19.Format = "N0";
            dataGridViewCellStyle19.NullValue = "0";
            this.cheque.DefaultCellStyle = dataGridViewCellStyle19;
            this.cheque.HeaderText = "Cheque";
            this.cheque.Name = "cheque";
            this.cheque.ReadOnly = true;
            this.cheque.Width = 80;
            // 
            // conta
            // 
            this.conta.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells;
            this.conta.DataPropertyName = "conta";
            dataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter;
            dataGridViewCellStyle20.Format = "N0";
            dataGridViewCellStyle20.NullValue = "0";
            this.conta.DefaultCellStyle = dataGridViewCellStyle20;
            this.conta.HeaderText = "Conta";
            this.conta.Name = "conta";
            this.conta.ReadOnly = true;
            this.conta.Width = 69;
            // 
            // agencia
            // 
            this.agencia.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells;
            this.agencia.DataPropertyName = "agencia";
            dataGridViewCellStyle3.Format = "N0";
            dataGridViewCellStyle3.NullValue = "0";
            this.agencia.DefaultCellStyle = dataGridViewCellStyle3;
            this.agencia.HeaderText = "Agencia";
            this.agencia.Name = "agencia";
            this.agencia.ReadOnly = true;
            this.agencia.Width = 84;
            // 
            // banco
            // 
            this.banco.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells;
            this.banco.DataPropertyName = "banco";
            dataGridViewCellStyle8.Format = "N0";
            dataGridViewCellStyle8.NullValue = "0";
            this.banco.DefaultCellStyle = dataGridViewCellStyle8;
            this.banco.HeaderText = "Banco";
            this.banco.Name = "banco";
            this.banco.ReadOnly = true;
            this.banco.Width = 71;
            // 
            // label1
            // 
            this.label1.AutoSize = true;
            this.label1.BackColor = System.Drawing.Color.Transparent;
            this.label1.Font = new System.Drawing.Font("Verdana", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label1.ForeColor = System.Drawing.Color.White;
            this.label1.Location = new System.Drawing.Point(736, 11);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(71, 13);
            this.label1.TabIndex = 197;
            this.label1.Text = "Pagamento";
            // 
            // pnAbaixoEMin
            // 
            this.pnAbaixoEMin.BackColor = System.Drawing.Color.Red;
            this.pnAbaixoEMin.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.pnAbaixoEMin.Cursor = System.Windows.Forms.Cursors.Hand;
            this.pnAbaixoEMin.Location = new System.Drawing.Point(715, 8);
            this.pnAbaixoEMin.Name = "pnAbaixoEMin";
            this.pnAbaixoEMin.Size = new System.Drawing.Size(19, 18);
            this.pnAbaixoEMin.TabIndex = 198;
            // 
            // label6
            // 
            this.label6.AutoSize = true;
            this.label6.BackColor = System.Drawing.Color.Transparent;
            this.label6.Font = new System.Drawing.Font("Verdana", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label6.ForeColor = System.Drawing.Color.White;
            this.label6.Location = new System.Drawing.Point(849, 11);
            this.label6.Name = "label6";
            this.label6.Size = new System.Drawing.Size(81, 13);
            this.label6.TabIndex = 199;
            this.label6.Text = "Recebimento";
            // 
            // pnEstNeg
            // 
            this.pnEstNeg.BackColor = System.Drawing.Color.Green;
            this.pnEstNeg.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.pnEstNeg.Cursor = System.Windows.Forms.Cursors.Hand;
            this.pnEstNeg.Location = new System.Drawing.Point(827, 8);
            this.pnEstNeg.Name = "pnEstNeg";
            this.pnEstNeg.Size = new System.Drawing.Size(19, 18);
            this.pnEstNeg.TabIndex = 200;
            // 
            // Fi_01_10
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.ClientSize = new System.Drawing.Size(984, 235);
            this.Color2 = System.Drawing.Color.White;
            this.Controls.Add(this.grid31);
            this.Name = "Fi_01_10";
            this.FormClosing += new System.Windows.Forms.FormClosingEventHandler(this.Fi_01_10_FormClosing);
            this.Shown += new System.EventHandler(this.Fi_01_10_Shown);
            this.Controls.SetChildIndex(this.painelGradiente_Controles, 0);
            this.Controls.SetChildIndex(this.grid31, 0);
            this.painelGradiente_Controles.ResumeLayout(false);
            this.painelGradiente_Controles.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.pictureBox_helpControles)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.grid31)).EndInit();
            this.ResumeLayout(false);

        }

        #endregion

        private Meus_Controles.Grid3 grid31;
        private System.Windows.Forms.DataGridViewTextBoxColumn data_baixa;
        private System.Windows.Forms.DataGridViewTextBoxColumn tipo_historico;
        private System.Windows.Forms.DataGridViewTextBoxColumn nome_conta;
        private System.Windows.Forms.DataGridViewTextBoxColumn complemento_baixa;
        private System.Windows.Forms.DataGridViewTextBoxColumn total;
        private System.Windows.Forms.DataGridViewTextBoxColumn valor_baixa;
        private System.Windows.Forms.DataGridViewTextBoxColumn juro;
        private System.Windows.Forms.DataGridViewTextBoxColumn desconto;
        private System.Windows.Forms.DataGridViewTextBoxColumn forma_pagto;
        private System.Windows.Forms.DataGridViewTextBoxColumn valor_titulo;
        private System.Windows.Forms.DataGridViewTextBoxColumn cheque;
        private System.Windows.Forms.DataGridViewTextBoxColumn conta;
        private System.Windows.Forms.DataGridViewTextBoxColumn agencia;
        private System.Windows.Forms.DataGridViewTextBoxColumn banco;
        private System.Windows.Forms.Label label1;
        private System.Windows.Forms.Panel pnAbaixoEMin;
        private System.Windows.Forms.Label label6;
        private System.Windows.Forms.Panel pnEstNeg;
    }
}
