namespace financeiro
{
    partial class Ge_23_03_1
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
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(Ge_23_03_1));
            this.panel4 = new System.Windows.Forms.Panel();
            this.label3 = new System.Windows.Forms.Label();
            this.painelGradiente2 = new Meus_Controles.PainelGradiente(this.components);
            this.btnRemoverCliente = new Meus_Controles.BotaoGrad2(this.components);
            this.btnCliente = new Meus_Controles.BotaoGrad2(this.components);
            this.txtCliente = new System.Windows.Forms.TextBox();
            this.txtCgcCic = new Meus_Controles.mascara_validar_campos();
            this.label12 = new System.Windows.Forms.Label();
            this.label13 = new System.Windows.Forms.Label();
            this.btnImportarArquivo = new Meus_Controles.BotaoGrad2(this.components);
            this.panel2 = new System.Windows.Forms.Panel();
            this.label1 = new System.Windows.Forms.Label();
            this.painelGradiente1 = new Meus_Controles.PainelGradiente(this.components);
            this.btnRemoverVendedor = new Meus_Controles.BotaoGrad2(this.components);
            this.btnVendedor = new Meus_Controles.BotaoGrad2(this.components);
            this.txtVendedor = new System.Windows.Forms.TextBox();
            this.txtNVendedor = new Meus_Controles.mascara_validar_campos();
            this.label2 = new System.Windows.Forms.Label();
            this.label4 = new System.Windows.Forms.Label();
            this.openFileDialog = new System.Windows.Forms.OpenFileDialog();
            this.btnGerarPedido = new Meus_Controles.BotaoGrad2(this.components);
            this.panel3 = new System.Windows.Forms.Panel();
            this.label5 = new System.Windows.Forms.Label();
            this.painelGradiente3 = new Meus_Controles.PainelGradiente(this.components);
            this.txtCaminhoArquivo = new Meus_Controles.mascara_validar_campos();
            this.dts5 = new dataset.dts5();
            this.estoqueBindingSource = new System.Windows.Forms.BindingSource(this.components);
            this.label6 = new System.Windows.Forms.Label();
            this.txtErros = new System.Windows.Forms.TextBox();
            ((System.ComponentModel.ISupportInitialize)(this.pic_info)).BeginInit();
            this.panel1.SuspendLayout();
            this.panel4.SuspendLayout();
            this.painelGradiente2.SuspendLayout();
            this.panel2.SuspendLayout();
            this.painelGradiente1.SuspendLayout();
            this.panel3.SuspendLayout();
            this.painelGradiente3.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.dts5)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.estoqueBindingSource)).BeginInit();
            this.SuspendLayout();
            // 
            // label_Controles
            // 
            this.label_Controles.Size = new System.Drawing.Size(185, 18);
            this.label_Controles.Text = "IMPORTAR ARQUIVO EXCEL";
            // 
            // panel1
            // 
            this.panel1.Size = new System.Drawing.Size(801, 45);
            // 
            // panel4
            // 
            this.panel4.BackColor = System.Drawing.Color.Gainsboro;
            this.panel4.Controls.Add(this.label3);
            this.panel4.Controls.Add(this.painelGradiente2);
            this.panel4.Location = new System.Drawing.Point(0, 197);
            this.panel4.Name = "panel4";
            this.panel4.Size = new System.Drawing.Size(800, 78);
            this.panel4.TabIndex = 4041;
            // 
            // label3
            // 
            this.label3.BackColor = System.Drawing.Color.DodgerBlue;
            this.label3.Dock = System.Windows.Forms.DockStyle.Top;
            this.label3.Font = new System.Drawing.Font("Verdana", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label3.ForeColor = System.Drawing.Color.White;
            this.label3.Location = new System.Drawing.Point(0, 0);
            this.label3.Name = "label3";
            this.label3.Size = new System.Drawing.Size(800, 13);
            this.label3.TabIndex = 0;
            this.label3.Text = "Dados do Cliente";
            this.label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // painelGradiente2
            // 
            this.painelGradiente2.BackgroundImage = ((System.Drawing.Image)(resources.GetObject("painelGradiente2.BackgroundImage")));
            this.painelGradiente2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch;
            this.painelGradiente2.Controls.Add(this.btnRemoverCliente);
            this.painelGradiente2.Controls.Add(this.btnCliente);
            this.painelGradiente2.Controls.Add(this.txtCliente);
            this.painelGradiente2.Controls.Add(this.txtCgcCic);
            this.painelGradiente2.Controls.Add(this.label12);
            this.painelGradiente2.Controls.Add(this.label13);
            this.painelGradiente2.CorFim = System.Drawing.Color.White;
            this.painelGradiente2.CorInicio = System.Drawing.Color.White;
            this.painelGradiente2.Location = new System.Drawing.Point(3, 24);
            this.painelGradiente2.Name = "painelGradiente2";
            this.painelGradiente2.Size = new System.Drawing.Size(794, 46);
            this.painelGradiente2.TabIndex = 4039;
            // 
            // btnRemoverCliente
            // 
            this.btnRemoverCliente.BackgroundImage = ((System.Drawing.Image)(resources.GetObject("btnRemoverCliente.BackgroundImage")));
            this.btnRemoverCliente.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch;
            this.btnRemoverCliente.CorClique = System.Drawing.Color.LightYellow;
            this.btnRemoverCliente.CorFim = System.Drawing.Color.DodgerBlue;
            this.btnRemoverCliente.CorFocus = System.Drawing.Color.DodgerBlue;
            this.btnRemoverCliente.CorHover = System.Drawing.Color.LightGreen;
            this.btnRemoverCliente.CorInicio = System.Drawing.Color.DodgerBlue;
            this.btnRemoverCliente.CorPadrao = System.Drawing.Color.DodgerBlue;
            this.btnRemoverCliente.Degrade = true;
            this.btnRemoverCliente.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.btnRemoverCliente.Font = new System.Drawing.Font("Verdana", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.btnRemoverCliente.ForeColor = System.Drawing.Color.White;
            this.btnRemoverCliente.Image = ((System.Drawing.Image)(resources.GetObject("btnRemoverCliente.Image")));
            this.btnRemoverCliente.Location = new System.Drawing.Point(29, 18);
            this.btnRemoverCliente.Name = "btnRemoverCliente";
            this.btnRemoverCliente.Size = new System.Drawing.Size(25, 25);
            this.btnRemoverCliente.TabIndex = 4018;
            this.btnRemoverCliente.TextAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.btnRemoverCliente.UseVisualStyleBackColor = true;
            this.btnRemoverCliente.Click += new System.EventHandler(this.btnRemoverCliente_Click);
            // 
            // btnCliente
            // 
            this.btnCliente.BackColor = System.Drawing.Color.DodgerBlue;
            this.btnCliente.BackgroundImage = ((System.Drawing.Image)(resources.GetObject("btnCliente.BackgroundImage")));
            this.btnCliente.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch;
            this.btnCliente.CorClique = System.Drawing.Color.LightYellow;
            this.btnCliente.CorFim = System.Drawing.Color.DodgerBlue;
            this.btnCliente.CorFocus = System.Drawing.Color.DodgerBlue;
            this.btnCliente.CorHover = System.Drawing.Color.LightSkyBlue;
            this.btnCliente.CorInicio = System.Drawing.Color.DodgerBlue;
            this.btnCliente.CorPadrao = System.Drawing.Color.DodgerBlue;
            this.btnCliente.Degrade = false;
            this.btnCliente.FlatAppearance.BorderColor = System.Drawing.Color.White;
            this.btnCliente.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.btnCliente.Font = new System.Drawing.Font("Verdana", 8.25F);
            this.btnCliente.ForeColor = System.Drawing.Color.White;
            this.btnCliente.Image = ((System.Drawing.Image)(resources.GetObject("btnCliente.Image")));
            this.btnCliente.Location = new System.Drawing.Point(3, 18);
            this.btnCliente.Name = "btnCliente";
            this.btnCliente.Size = new System.Drawing.Size(25, 25);
            this.btnCliente.TabIndex = 4017;
            this.btnCliente.TextAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.btnCliente.UseVisualStyleBackColor = false;
            this.btnCliente.Click += new System.EventHandler(this.btnCliente_Click);
            // 
            // txtCliente
            // 
            this.txtCliente.BackColor = System.Drawing.Color.White;
            this.txtCliente.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.txtCliente.Enabled = false;
            this.txtCliente.Font = new System.Drawing.Font("Verdana", 6.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.txtCliente.ForeColor = System.Drawing.Color.RoyalBlue;
            this.txtCliente.Location = new System.Drawing.Point(270, 23);
            this.txtCliente.Name = "txtCliente";
            this.txtCliente.ReadOnly = true;
            this.txtCliente.Size = new System.Drawing.Size(515, 18);
            this.txtCliente.TabIndex = 230;
            this.txtCliente.TabStop = false;
            // 
            // txtCgcCic
            // 
            this.txtCgcCic.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.txtCgcCic.Culture = new System.Globalization.CultureInfo("en-US");
            this.txtCgcCic.Enabled = false;
            this.txtCgcCic.Font = new System.Drawing.Font("Verdana", 6.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.txtCgcCic.ForeColor = System.Drawing.Color.RoyalBlue;
            this.txtCgcCic.Location = new System.Drawing.Point(63, 23);
            this.txtCgcCic.Name = "txtCgcCic";
            this.txtCgcCic.Prench_obrigatorio = false;
            this.txtCgcCic.ReadOnly = true;
            this.txtCgcCic.Size = new System.Drawing.Size(201, 18);
            this.txtCgcCic.TabIndex = 232;
            this.txtCgcCic.Tag = "0";
            this.txtCgcCic.Tipo = Meus_Controles.mascara_validar_campos.TipoValida.CNPJ;
            this.txtCgcCic.Valor = "A";
            // 
            // label12
            // 
            this.label12.AutoSize = true;
            this.label12.BackColor = System.Drawing.Color.Transparent;
            this.label12.Font = new System.Drawing.Font("Verdana", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label12.ForeColor = System.Drawing.Color.RoyalBlue;
            this.label12.Location = new System.Drawing.Point(267, 6);
            this.label12.Name = "label12";
            this.label12.Size = new System.Drawing.Size(211, 13);
            this.label12.TabIndex = 229;
            this.label12.Text = "Razão Social / Nome do Cliente";
            // 
            // label13
            // 
            this.label13.AutoSize = true;
            this.label13.BackColor = System.Drawing.Color.Transparent;
            this.label13.Font = new System.Drawing.Font("Verdana", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label13.ForeColor = System.Drawing.Color.RoyalBlue;
            this.label13.Location = new System.Drawing.Point(58, 6);
            this.label13.Name = "label13";
            this.label13.Size = new System.Drawing.Size(78, 13);
            this.label13.TabIndex = 233;
            this.label13.Text = "CNPJ / CPF";
            // 
            // btnImportarArquivo
            // 
            this.btnImportarArquivo.BackColor = System.Drawing.Color.White;
            this.btnImportarArquivo.BackgroundImage = ((System.Drawing.Image)(resources.GetObject("btnImportarArquivo.BackgroundImage")));
            this.btnImportarArquivo.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch;
            this.btnImportarArquivo.CorClique = System.Drawing.Color.LightYellow;
            this.btnImportarArquivo.CorFim = System.Drawing.Color.DodgerBlue;
            this.btnImportarArquivo.CorFocus = System.Drawing.Color.DodgerBlue;
            this.btnImportarArquivo.CorHover = System.Drawing.Color.LightSkyBlue;
            this.btnImportarArquivo.CorInicio = System.Drawing.Color.DodgerBlue;
            this.btnImportarArquivo.CorPadrao = System.Drawing.Color.DodgerBlue;
            this.btnImportarArquivo.Degrade = false;
            this.btnImportarArquivo.FlatAppearance.BorderColor = System.Drawing.Color.White;
            this.btnImportarArquivo.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.btnImportarArquivo.Font = new System.Drawing.Font("Verdana", 8.25F, System.Drawing.FontStyle.Bold);
            this.btnImportarArquivo.ForeColor = System.Drawing.Color.White;
            this.btnImportarArquivo.Image = ((System.Drawing.Image)(resources.GetObject("btnImportarArquivo.Image")));
            this.btnImportarArquivo.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft;
            this.btnImportarArquivo.Location = new System.Drawing.Point(319, 55);
            this.btnImportarArquivo.Name = "btnImportarArquivo";
            this.btnImportarArquivo.Size = new System.Drawing.Size(162, 40);
            this.btnImportarArquivo.TabIndex = 4019;
            this.btnImportarArquivo.Text = "Importar Arquivo";
            this.btnImportarArquivo.TextAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.btnImportarArquivo.UseVisualStyleBackColor = false;
            this.btnImportarArquivo.Click += new System.EventHandler(this.btnImportarArquivo_Click);
            // 
            // panel2
            // 
            this.panel2.BackColor = System.Drawing.Color.Gainsboro;
            this.panel2.Controls.Add(this.label1);
            this.panel2.Controls.Add(this.painelGradiente1);
            this.panel2.Location = new System.Drawing.Point(1, 290);
            this.panel2.Name = "panel2";
            this.panel2.Size = new System.Drawing.Size(800, 78);
            this.panel2.TabIndex = 4042;
            // 
            // label1
            // 
            this.label1.BackColor = System.Drawing.Color.DodgerBlue;
            this.label1.Dock = System.Windows.Forms.DockStyle.Top;
            this.label1.Font = new System.Drawing.Font("Verdana", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label1.ForeColor = System.Drawing.Color.White;
            this.label1.Location = new System.Drawing.Point(0, 0);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(800, 13);
            this.label1.TabIndex = 0;
            this.label1.Text = "Dados do Vendedor";
            this.label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // painelGradiente1
            // 
            this.painelGradiente1.BackgroundImage = ((System.Drawing.Image)(resources.GetObject("painelGradiente1.BackgroundImage")));
            this.painelGradiente1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch;
            this.painelGradiente1.Controls.Add(this.btnRemoverVendedor);
            this.painelGradiente1.Controls.Add(this.btnVendedor);
            this.painelGradiente1.Controls.Add(this.txtVendedor);
            this.painelGradiente1.Controls.Add(this.txtNVendedor);
            this.painelGradiente1.Controls.Add(this.label2);
            this.painelGradiente1.Controls.Add(this.label4);
            this.painelGradiente1.CorFim = System.Drawing.Color.White;
            this.painelGradiente1.CorInicio = System.Drawing.Color.White;
            this.painelGradiente1.Location = new System.Drawing.Point(3, 24);
            this.painelGradiente1.Name = "painelGradiente1";
            this.painelGradiente1.Size = new System.Drawing.Size(794, 46);
            this.painelGradiente1.TabIndex = 4039;
            // 
            // btnRemoverVendedor
            // 
            this.btnRemoverVendedor.BackgroundImage = ((System.Drawing.Image)(resources.GetObject("btnRemoverVendedor.BackgroundImage")));
            this.btnRemoverVendedor.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch;
            this.btnRemoverVendedor.CorClique = System.Drawing.Color.LightYellow;
            this.btnRemoverVendedor.CorFim = System.Drawing.Color.DodgerBlue;
            this.btnRemoverVendedor.CorFocus = System.Drawing.Color.DodgerBlue;
            this.btnRemoverVendedor.CorHover = System.Drawing.Color.LightGreen;
            this.btnRemoverVendedor.CorInicio = System.Drawing.Color.DodgerBlue;
            this.btnRemoverVendedor.CorPadrao = System.Drawing.Color.DodgerBlue;
            this.btnRemoverVendedor.Degrade = true;
            this.btnRemoverVendedor.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.btnRemoverVendedor.Font = new System.Drawing.Font("Verdana", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.btnRemoverVendedor.ForeColor = System.Drawing.Color.White;
            this.btnRemoverVendedor.Image = ((System.Drawing.Image)(resources.GetObject("btnRemoverVendedor.Image")));
            this.btnRemoverVendedor.Location = new System.Drawing.Point(29, 18);
            this.btnRemoverVendedor.Name = "btnRemoverVendedor";
            this.btnRemoverVendedor.Size = new System.Drawing.Size(25, 25);
            this.btnRemoverVendedor.TabIndex = 4018;
            this.btnRemoverVendedor.TextAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.btnRemoverVendedor.UseVisualStyleBackColor = true;
            this.btnRemoverVendedor.Click += new System.EventHandler(this.btnRemoverVendedor_Click);
            // 
            // btnVendedor
            // 
            this.btnVendedor.BackColor = System.Drawing.Color.DodgerBlue;
            this.btnVendedor.BackgroundImage = ((System.Drawing.Image)(resources.GetObject("btnVendedor.BackgroundImage")));
            this.btnVendedor.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch;
            this.btnVendedor.CorClique = System.Drawing.Color.LightYellow;
            this.btnVendedor.CorFim = System.Drawing.Color.DodgerBlue;
            this.btnVendedor.CorFocus = System.Drawing.Color.DodgerBlue;
            this.btnVendedor.CorHover = System.Drawing.Color.LightSkyBlue;
            this.btnVendedor.CorInicio = System.Drawing.Color.DodgerBlue;
            this.btnVendedor.CorPadrao = System.Drawing.Color.DodgerBlue;
            this.btnVendedor.Degrade = false;
            this.btnVendedor.FlatAppearance.BorderColor = System.Drawing.Color.White;
            this.btnVendedor.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.btnVendedor.Font = new System.Drawing.Font("Verdana", 8.25F);
            this.btnVendedor.ForeColor = System.Drawing.Color.White;
            this.btnVendedor.Image = ((System.Drawing.Image)(resources.GetObject("btnVendedor.Image")));
            this.btnVendedor.Location = new System.Drawing.Point(3, 18);
            this.btnVendedor.Name = "btnVendedor";
            this.btnVendedor.Size = new System.Drawing.Size(25, 25);
            this.btnVendedor.TabIndex = 4017;
            this.btnVendedor.TextAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.btnVendedor.UseVisualStyleBackColor = false;
            this.btnVendedor.Click += new System.EventHandler(this.btnVendedor_Click);
            // 
            // txtVendedor
            // 
            this.txtVendedor.BackColor = System.Drawing.Color.White;
            this.txtVendedor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.txtVendedor.Enabled = false;
            this.txtVendedor.Font = new System.Drawing.Font("Verdana", 6.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.txtVendedor.ForeColor = System.Drawing.Color.RoyalBlue;
            this.txtVendedor.Location = new System.Drawing.Point(270, 23);
            this.txtVendedor.Name = "txtVendedor";
            this.txtVendedor.ReadOnly = true;
            this.txtVendedor.Size = new System.Drawing.Size(515, 18);
            this.txtVendedor.TabIndex = 230;
            this.txtVendedor.TabStop = false;
            // 
            // txtNVendedor
            // 
            this.txtNVendedor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.txtNVendedor.Culture = new System.Globalization.CultureInfo("en-US");
            this.txtNVendedor.Enabled = false;
            this.txtNVendedor.Font = new System.Drawing.Font("Verdana", 6.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.txtNVendedor.ForeColor = System.Drawing.Color.RoyalBlue;
            this.txtNVendedor.Location = new System.Drawing.Point(63, 23);
            this.txtNVendedor.Name = "txtNVendedor";
            this.txtNVendedor.Prench_obrigatorio = false;
            this.txtNVendedor.ReadOnly = true;
            this.txtNVendedor.Size = new System.Drawing.Size(201, 18);
            this.txtNVendedor.TabIndex = 232;
            this.txtNVendedor.Tag = "0";
            this.txtNVendedor.Tipo = Meus_Controles.mascara_validar_campos.TipoValida.CNPJ;
            this.txtNVendedor.Valor = "A";
            // 
            // label2
            // 
            this.label2.AutoSize = true;
            this.label2.BackColor = System.Drawing.Color.Transparent;
            this.label2.Font = new System.Drawing.Font("Verdana", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label2.ForeColor = System.Drawing.Color.RoyalBlue;
            this.label2.Location = new System.Drawing.Point(267, 6);
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size(130, 13);
            this.label2.TabIndex = 229;
            this.label2.Text = "Nome do Vendedor";
            // 
            // label4
            // 
            this.label4.AutoSize = true;
            this.label4.BackColor = System.Drawing.Color.Transparent;
            this.label4.Font = new System.Drawing.Font("Verdana", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label4.ForeColor = System.Drawing.Color.RoyalBlue;
            this.label4.Location = new System.Drawing.Point(60, 6);
            this.label4.Name = "label4";
            this.label4.Size = new System.Drawing.Size(89, 13);
            this.label4.TabIndex = 233;
            this.label4.Text = "Nº Vendedor";
            // 
            // openFileDialog
            // 
            this.openFileDialog.FileName = "openFileDialog";
            // 
            // btnGerarPedido
            // 
            this.btnGerarPedido.BackColor = System.Drawing.Color.White;
            this.btnGerarPedido.BackgroundImage = ((System.Drawing.Image)(resources.GetObject("btnGerarPedido.BackgroundImage")));
            this.btnGerarPedido.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch;
            this.btnGerarPedido.CorClique = System.Drawing.Color.LightYellow;
            this.btnGerarPedido.CorFim = System.Drawing.Color.DodgerBlue;
            this.btnGerarPedido.CorFocus = System.Drawing.Color.DodgerBlue;
            this.btnGerarPedido.CorHover = System.Drawing.Color.LightSkyBlue;
            this.btnGerarPedido.CorInicio = System.Drawing.Color.DodgerBlue;
            this.btnGerarPedido.CorPadrao = System.Drawing.Color.DodgerBlue;
            this.btnGerarPedido.Degrade = false;
            this.btnGerarPedido.FlatAppearance.BorderColor = System.Drawing.Color.White;
            this.btnGerarPedido.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.btnGerarPedido.Font = new System.Drawing.Font("Verdana", 8.25F, System.Drawing.FontStyle.Bold);
            this.btnGerarPedido.ForeColor = System.Drawing.Color.White;
            this.btnGerarPedido.Image = ((System.Drawing.Image)(resources.GetObject("btnGerarPedido.Image")));
            this.btnGerarPedido.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft;
            this.btnGerarPedido.Location = new System.Drawing.Point(334, 519);
            this.btnGerarPedido.Name = "btnGerarPedido";
            this.btnGerarPedido.Size = new System.Drawing.Size(124, 40);
            this.btnGerarPedido.TabIndex = 4044;
            this.btnGerarPedido.Text = "Gerar Pedido";
            this.btnGerarPedido.TextAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.btnGerarPedido.UseVisualStyleBackColor = false;
            this.btnGerarPedido.Click += new System.EventHandler(this.btnGerarPedido_Click);
            // 
            // panel3
            // 
            this.panel3.BackColor = System.Drawing.Color.Gainsboro;
            this.panel3.Controls.Add(this.label5);
            this.panel3.Controls.Add(this.painelGradiente3);
            this.panel3.Location = new System.Drawing.Point(1, 105);
            this.panel3.Name = "panel3";
            this.panel3.Size = new System.Drawing.Size(800, 78);
            this.panel3.TabIndex = 4042;
            // 
            // label5
            // 
            this.label5.BackColor = System.Drawing.Color.DodgerBlue;
            this.label5.Dock = System.Windows.Forms.DockStyle.Top;
            this.label5.Font = new System.Drawing.Font("Verdana", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label5.ForeColor = System.Drawing.Color.White;
            this.label5.Location = new System.Drawing.Point(0, 0);
            this.label5.Name = "label5";
            this.label5.Size = new System.Drawing.Size(800, 13);
            this.label5.TabIndex = 0;
            this.label5.Text = "Caminho do Arquivo";
            this.label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // painelGradiente3
            // 
            this.painelGradiente3.BackgroundImage = ((System.Drawing.Image)(resources.GetObject("painelGradiente3.BackgroundImage")));
            this.painelGradiente3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch;
            this.painelGradiente3.Controls.Add(this.txtCaminhoArquivo);
            this.painelGradiente3.CorFim = System.Drawing.Color.White;
            this.painelGradiente3.CorInicio = System.Drawing.Color.White;
            this.painelGradiente3.Location = new System.Drawing.Point(3, 24);
            this.painelGradiente3.Name = "painelGradiente3";
            this.painelGradiente3.Size = new System.Drawing.Size(794, 46);
            this.painelGradiente3.TabIndex = 4039;
            // 
            // txtCaminhoArquivo
            // 
            this.txtCaminhoArquivo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.txtCaminhoArquivo.Culture = new System.Globalization.CultureInfo("en-US");
            this.txtCaminhoArquivo.Enabled = false;
            this.txtCaminhoArquivo.Font = new System.Drawing.Font("Verdana", 6.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.txtCaminhoArquivo.ForeColor = System.Drawing.Color.RoyalBlue;
            this.txtCaminhoArquivo.Location = new System.Drawing.Point(131, 15);
            this.txtCaminhoArquivo.Name = "txtCaminhoArquivo";
            this.txtCaminhoArquivo.Prench_obrigatorio = false;
            this.txtCaminhoArquivo.ReadOnly = true;
            this.txtCaminhoArquivo.Size = new System.Drawing.Size(516, 18);
            this.txtCaminhoArquivo.TabIndex = 232;
            this.txtCaminhoArquivo.Tag = "0";
            this.txtCaminhoArquivo.Tipo = Meus_Controles.mascara_validar_campos.TipoValida.CNPJ;
            this.txtCaminhoArquivo.Valor = "A";
            // 
            // dts5
            // 
            this.dts5.DataSetName = "dts5";
            this.dts5.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema;
            // 
            // estoqueBindingSource
            // 
            this.estoqueBindingSource.DataMember = "estoque";
            // 
            // label6
            // 
            this.label6.AutoSize = true;
            this.label6.BackColor = System.Drawing.Color.Transparent;
            this.label6.Font = new System.Drawing.Font("Verdana", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label6.ForeColor = System.Drawing.Color.Firebrick;
            this.label6.Location = new System.Drawing.Point(3, 381);
            this.label6.Name = "label6";
            this.label6.Size = new System.Drawing.Size(146, 13);
            this.label6.TabIndex = 4019;
            this.label6.Text = "Mensagens de alerta:";
            // 
            // txtErros
            // 
            this.txtErros.Location = new System.Drawing.Point(6, 397);
            this.txtErros.Multiline = true;
            this.txtErros.Name = "txtErros";
            this.txtErros.ScrollBars = System.Windows.Forms.ScrollBars.Vertical;
            this.txtErros.Size = new System.Drawing.Size(790, 106);
            this.txtErros.TabIndex = 4045;
            // 
            // Ge_23_03_1
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.ClientSize = new System.Drawing.Size(801, 565);
            this.Controls.Add(this.txtErros);
            this.Controls.Add(this.label6);
            this.Controls.Add(this.panel3);
            this.Controls.Add(this.btnGerarPedido);
            this.Controls.Add(this.panel2);
            this.Controls.Add(this.btnImportarArquivo);
            this.Controls.Add(this.panel4);
            this.Name = "Ge_23_03_1";
            this.Shown += new System.EventHandler(this.Ge_23_03_1_Shown);
            this.Controls.SetChildIndex(this.panel1, 0);
            this.Controls.SetChildIndex(this.pic_info, 0);
            this.Controls.SetChildIndex(this.panel4, 0);
            this.Controls.SetChildIndex(this.btnImportarArquivo, 0);
            this.Controls.SetChildIndex(this.panel2, 0);
            this.Controls.SetChildIndex(this.btnGerarPedido, 0);
            this.Controls.SetChildIndex(this.panel3, 0);
            this.Controls.SetChildIndex(this.label6, 0);
            this.Controls.SetChildIndex(this.txtErros, 0);
            ((System.ComponentModel.ISupportInitialize)(this.pic_info)).EndInit();
            this.panel1.ResumeLayout(false);
            this.panel1.PerformLayout();
            this.panel4.ResumeLayout(false);
            this.painelGradiente2.ResumeLayout(false);
            this.painelGradiente2.PerformLayout();
            this.panel2.ResumeLayout(false);
            this.painelGradiente1.ResumeLayout(false);
            this.painelGradiente1.PerformLayout();
            this.panel3.ResumeLayout(false);
            this.painelGradiente3.ResumeLayout(false);
            this.painelGradiente3.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.dts5)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.estoqueBindingSource)).EndInit();
            this.ResumeLayout(false);
            this.PerformLayout();

        }

        #endregion
        private System.Windows.Forms.Panel panel4;
        private System.Windows.Forms.Label label3;
        private Meus_Controles.PainelGradiente painelGradiente2;
        public Meus_Controles.BotaoGrad2 btnCliente;
        public System.Windows.Forms.TextBox txtCliente;
        public Meus_Controles.mascara_validar_campos txtCgcCic;
        private System.Windows.Forms.Label label12;
        private System.Windows.Forms.Label label13;
        private Meus_Controles.BotaoGrad2 btnRemoverCliente;
        public Meus_Controles.BotaoGrad2 btnImportarArquivo;
        private System.Windows.Forms.Panel panel2;
        private System.Windows.Forms.Label label1;
        private Meus_Controles.PainelGradiente painelGradiente1;
        private Meus_Controles.BotaoGrad2 btnRemoverVendedor;
        public Meus_Controles.BotaoGrad2 btnVendedor;
        public System.Windows.Forms.TextBox txtVendedor;
        public Meus_Controles.mascara_validar_campos txtNVendedor;
        private System.Windows.Forms.Label label2;
        private System.Windows.Forms.Label label4;
        private System.Windows.Forms.OpenFileDialog openFileDialog;
        public Meus_Controles.BotaoGrad2 btnGerarPedido;
        private System.Windows.Forms.Panel panel3;
        private System.Windows.Forms.Label label5;
        private Meus_Controles.PainelGradiente painelGradiente3;
        public Meus_Controles.mascara_validar_campos txtCaminhoArquivo;
        private dataset.dts5 dts5;
        private System.Windows.Forms.BindingSource estoqueBindingSource;
        private System.Windows.Forms.Label label6;
        private System.Windows.Forms.TextBox txtErros;

    }
}
