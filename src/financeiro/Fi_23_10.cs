/*
 * Edits the value of a title and splits the resulting total across its cost centers before saving.
 * It reads the public fields valor_corrente, ID_titulo, numero_comum and numero_titulo, the two
 * value boxes, and the rows of dtCentrosCusto. The expected total is valor_corrente plus (new
 * value − old value). On Shown, on each edit of the new value and on each grid cell change,
 * TotalCentrosCusto sums the rows and VerificaCentrosInformado enables the button only when that
 * sum equals the expected total. The click handler checks the sum again, then sends one batch of
 * UPDATE statements to ConsultaSQL.RetornaUpdate.
 */
using Mestre.classes;
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Data;
using System.Drawing;
using System.Windows.Forms;

namespace financeiro
{
    public class Fi_23_10 : Meus_Controles.Form_pai3
    {
        /// <summary>
        /// The constructor sets this to the most recently built instance.
        /// </summary>
        public static Fi_23_10 fi_23_10;

        private Meus_Controles.painel_com_bordas pnValAntigo;
        private Label label1;
        public Meus_Controles.TextBox_Monetario txtValorAntigo;
        private Meus_Controles.painel_com_bordas pnValNovo;
        public Meus_Controles.TextBox_Monetario txtNovoValor;
        private Label label2;
        private Meus_Controles.BotaoGrad2 btnAlterarTitulo;
        private Meus_Controles.Grid3 gridCentroCusto;
        private BindingSource bsCentros;
        private DataColumn dataColumn1;
        private DataColumn dataColumn2;
        private DataColumn dataColumn3;
        private DataColumn dataColumn4;
        private Meus_Controles.painel_com_bordas pnCentros;
        private Label label3;
        private Meus_Controles.painel_com_bordas pnVecComp;
        private Label label4;
        public DataTable dtCentrosCusto;
        public Label lblDescricaoTitulo;
        public Label lblVencimento;
        public DataSet ds;
        private DataGridViewTextBoxColumn recordidDataGridViewTextBoxColumn;
        private DataGridViewTextBoxColumn auxiliarDataGridViewTextBoxColumn;
        private DataGridViewTextBoxColumn descricaoDataGridViewTextBoxColumn;
        private DataGridViewTextBoxColumn valor;
        public Label label5;
        public Label label6;
        public Label lblTotalEsperado;
        public Label lblTotalInformado;

        public long ID_titulo = 0;
        /// <summary>
        /// Read once when the form is built; every UPDATE filters by this company id.
        /// </summary>
        private int Empresa = Mestre.Properties.Settings.Default.SettingEmpresa;
        comandos_sql ConsultaSQL = new comandos_sql();

        /// <summary>
        /// This is the base of the expected total. For example, with valor_corrente 100, an old
        /// value of 80 and a new value of 120, the difference is 40 and the centers must add up to
        /// 140.
        /// </summary>
        public double valor_corrente = 0;

        // Passar os valores para a tabela corrente
        public int numero_comum = 0;

        // Passar os valores para a tabela caixa_movimento
        public int numero_titulo = 0;

        private IContainer components = null;
        
        public Fi_23_10()
        {
            InitializeComponent();
            fi_23_10 = this;
        }
          
        /// <summary>
        /// The expected total is recomputed here instead of being read from lblTotalEsperado. On a
        /// mismatch the form stays open and nothing is written.
        /// </summary>
        private void btnAlterarTitulo_Click(object sender, EventArgs e)
        {
            List<string> sql = new List<string>();

            decimal decValorAntigo = Convert.ToDecimal(txtValorAntigo.Text);

            decimal decNovoValor = Convert.ToDecimal(txtNovoValor.Text);

            decimal decValorDiferenca = decNovoValor - decValorAntigo;

            decimal decTotalTitulo = Convert.ToDecimal(valor_corrente) + decValorDiferenca;

            decimal decSomaCentrosCustos = 0;

            gridCentroCusto.EndEdit();
            decSomaCentrosCustos = TotalCentrosCusto();

            if (decTotalTitulo != decSomaCentrosCustos)
            {
                MessageBox.Show("Somatório do Centros inválido! O total dos centros devem ser " + decTotalTitulo.ToString("n2") + ".", "Atenção!", MessageBoxButtons.OK, MessageBoxIcon.Error);
            }
            else
            {
                // Converts the number to SQL literal form. Under a culture with '.' for groups and
                // ',' for decimals, 1234.5 formats as "1.234,50", loses the '.' to give "1234,50",
                // and becomes "1234.50".
                sql.Add("UPDATE titulos SET valor = " + decNovoValor.ToString("n2").Replace(".", "").Replace(",", ".") +
                    ", saldo = " + decNovoValor.ToString("n2").Replace(".", "").Replace(",", ".") +
                        " WHERE empresa_id = " + Empresa +
                            " AND record_id = " + ID_titulo);

                // Positive and negative rows of the same nrocomum both grow in size by the
                // difference. With a difference of 40, a row of 80 becomes 120 and a row of -80
                // becomes -120. Rows equal to zero match neither statement.
                sql.Add("UPDATE corrente SET valor = valor + " + decValorDiferenca.ToString("n2").Replace(".", "").Replace(",", ".") +
                            " WHERE valor > 0 AND empresa_id = " + Empresa + " AND nrocomum = " + numero_comum);

                sql.Add("UPDATE corrente SET valor = valor - " + decValorDiferenca.ToString("n2").Replace(".", "").Replace(",", ".") +
                            " WHERE valor < 0 AND empresa_id = " + Empresa + " AND nrocomum = " + numero_comum);

                sql.Add("UPDATE caixa_movimento SET valor = " + decNovoValor.ToString("n2").Replace(".", "").Replace(",", ".") +
                            " WHERE empresa_id = " + Empresa + " AND nrocomum = " + numero_comum +
                            " AND titulo = " + numero_titulo);

                //Percorrer a lista de centros de custo
                for (int i = 0; i < dtCentrosCusto.Rows.Count; i++)
                {
                    // Monetizar o valor do cco 
                    decimal cco_m = Convert.ToDecimal(dtCentrosCusto.Rows[i]["valor"]);

                    // Uses plain ToString instead of "n2", so the value is written with its full
                    // decimals and no group separators.
                    sql.Add("UPDATE centro_custo_m SET valor = " + cco_m.ToString().Replace(".", "").Replace(",", ".") +
                                " WHERE empresa_id = " + Empresa +
                                    " AND record_id = " + dtCentrosCusto.Rows[i]["record_id"]);
                }

                // All statements go in as one list. The success message depends only on a positive
                // count, and the form closes either way.
                long num_registro = ConsultaSQL.RetornaUpdate(sql);

                if (num_registro > 0)
                {
                    MessageBox.Show("Título atualizado com sucesso!", "Atenção!", MessageBoxButtons.OK, MessageBoxIcon.Information);
                }
                this.Close();
            }
        }

        /// <summary>
        /// EndEdit commits the cell being edited, so its value is in the table before the sum. Any
        /// DBNull in valor would make Convert.ToDecimal throw; the cell-change handler replaces
        /// such values with 0.
        /// </summary>
        public decimal TotalCentrosCusto()
        {
            decimal decTotalInformado = 0;

            gridCentroCusto.EndEdit();

            for (int i = 0; i < dtCentrosCusto.Rows.Count; i++)
            {
                decTotalInformado += Convert.ToDecimal(dtCentrosCusto.Rows[i]["valor"]);
            }

            lblTotalInformado.Text = decTotalInformado.ToString("n2");

            VerificaCentrosInformado();

            return decTotalInformado;
        }

        /// <summary>
        /// The expected total is recomputed only when its label is blank. The comparison parses
        /// both labels, so the totals match at two decimals.
        /// </summary>
        public void VerificaCentrosInformado()
        {
            // Bloqueia botão "Alterar" caso total dos centros seja diferente
            if (String.IsNullOrEmpty(lblTotalEsperado.Text.Trim()))
            {
                decimal decValorAntigo = Convert.ToDecimal(txtValorAntigo.Text);

                decimal decNovoValor = Convert.ToDecimal(txtNovoValor.Text);

                decimal decValorDiferenca = decNovoValor - decValorAntigo;

                decimal decTotalEsperado = Convert.ToDecimal(valor_corrente) + decValorDiferenca;

                lblTotalEsperado.Text = decTotalEsperado.ToString("n2");
            }

            gridCentroCusto.EndEdit();
            btnAlterarTitulo.Enabled = Convert.ToDecimal(lblTotalInformado.Text) == Convert.ToDecimal(lblTotalEsperado.Text) ? true : false;
        }

        /// <summary>
        /// Setting the text to "0,00" fires this handler again with a non-empty value. The Enabled
        /// value set here is later overwritten by VerificaCentrosInformado.
        /// </summary>
        private void txtNovoValor_TextChanged(object sender, EventArgs e)
        {
            if (String.IsNullOrEmpty(txtNovoValor.Text))
            {
                txtNovoValor.Text = "0,00";
                btnAlterarTitulo.Enabled = false;
            }

            btnAlterarTitulo.Enabled = Convert.ToDecimal(txtNovoValor.Text) == 0 ? true : false;

            // With a single cost center, that row takes the whole expected total automatically.
            // With more than one row, the user must split it by hand.
            if (dtCentrosCusto.Rows.Count == 1)
            {
                decimal decValorAntigo = Convert.ToDecimal(txtValorAntigo.Text);

                decimal decNovoValor = Convert.ToDecimal(txtNovoValor.Text);

                decimal decValorDiferenca = decNovoValor - decValorAntigo;

                decimal decTotalEsperado = Convert.ToDecimal(valor_corrente) + decValorDiferenca;

                dtCentrosCusto.Rows[0]["valor"] = decTotalEsperado;

                lblTotalEsperado.Text = decTotalEsperado.ToString("n2");
            }
            // Blanking the label makes VerificaCentrosInformado recompute the expected total from
            // the current boxes.
            lblTotalEsperado.Text = String.Empty;
            TotalCentrosCusto();
            VerificaCentrosInformado();
        }

        /// <summary>
        /// Computes the expected total once the form is displayed, then sums and checks the rows.
        /// </summary>
        private void Fi_23_10_Shown(object sender, EventArgs e)
        {
            decimal decValorAntigo = Convert.ToDecimal(txtValorAntigo.Text);

            decimal decNovoValor = Convert.ToDecimal(txtNovoValor.Text);

            decimal decValorDiferenca = decNovoValor - decValorAntigo;

            decimal decTotalEsperado = Convert.ToDecimal(valor_corrente) + decValorDiferenca;

            lblTotalEsperado.Text = decTotalEsperado.ToString("n2");

            TotalCentrosCusto();
        }

        private void gridCentroCusto_CellValueChanged(object sender, DataGridViewCellEventArgs e)
        {
            for (int i = 0; i < dtCentrosCusto.Rows.Count; i++)
            {
                // DBNull.ToString() returns an empty string, so cleared cells become 0 here before
                // they are summed.
                if (string.IsNullOrEmpty(dtCentrosCusto.Rows[i]["valor"].ToString()))
                {
                    dtCentrosCusto.Rows[i]["valor"] = 0;
                }
            }
            
            gridCentroCusto.EndEdit();

            TotalCentrosCusto();
        }

        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        /// <summary>
        /// Binds gridCentroCusto through bsCentros to ds.dtCentrosCusto. The valor column is typed
        /// double and shown with format N2, and only that column is editable. It also wires up the
        /// TextChanged, Click, CellValueChanged and Shown handlers that drive the checks above.
        /// </summary>
        private void InitializeComponent()
        {
            this.components = new Container();
            ComponentResourceManager resources = new ComponentResourceManager(typeof(Fi_23_10));
            DataGridViewCellStyle dataGridViewCellStyle1 = new DataGridViewCellStyle();
            DataGridViewCellStyle dataGridViewCellStyle2 = new DataGridViewCellStyle();
            DataGridViewCellStyle dataGridViewCellStyle3 = new DataGridViewCellStyle();
            DataGridViewCellStyle dataGridViewCellStyle4 = new DataGridViewCellStyle();
            DataGridViewCellStyle dataGridViewCellStyle5 = new DataGridViewCellStyle();
            this.pnValAntigo = new Meus_Controles.painel_com_bordas(this.components);
            this.txtValorAntigo = new Meus_Controles.TextBox_Monetario();
            this.label1 = new Label();
            this.pnValNovo = new Meus_Controles.painel_com_bordas(this.components);
            this.txtNovoValor = new Meus_Controles.TextBox_Monetario();
            this.label2 = new Label();
            this.btnAlterarTitulo = new Meus_Controles.BotaoGrad2(this.components);
            this.gridCentroCusto = new Meus_Controles.Grid3();
            this.recordidDataGridViewTextBoxColumn = new DataGridViewTextBoxColumn();
            this.auxiliarDataGridViewTextBoxColumn = new DataGridViewTextBoxColumn();
            this.descricaoDataGridViewTextBoxColumn = new DataGridViewTextBoxColumn();
            this.valor = new DataGridViewTextBoxColumn();
            this.bsCentros = new BindingSource(this.components);
            this.ds = new DataSet();
            this.dtCentrosCusto = new DataTable();
            this.dataColumn1 = new DataColumn();
            this.dataColumn2 = new DataColumn();
            this.dataColumn3 = new DataColumn();
            this.dataColumn4 = new DataColumn();
            this.pnCentros = new Meus_Controles.painel_com_bordas(this.components);
            this.label3 = new Label();
            this.pnVecComp = new Meus_Controles.painel_com_bordas(this.components);
            this.lblDescricaoTitulo = new Label();
            this.lblVencimento = new Label();
            this.label4 = new Label();
            this.label5 = new Label();
            this.label6 = new Label();
            this.lblTotalEsperado = new Label();
            this.lblTotalInformado = new Label();
            ((ISupportInitialize)(this.pic_info)).BeginInit();
            this.panel1.SuspendLayout();
            this.pnValAntigo.SuspendLayout();
            this.pnValNovo.SuspendLayout();
            ((ISupportInitialize)(this.gridCentroCusto)).BeginInit();
            ((ISupportInitialize)(this.bsCentros)).BeginInit();
            ((ISupportInitialize)(this.ds)).BeginInit();
            ((ISupportInitialize)(this.dtCentrosCusto)).BeginInit();
            this.pnCentros.SuspendLayout();
            this.pnVecComp.SuspendLayout();
            this.SuspendLayout();
            // 
            // label_Controles
            // 
            this.label_Controles.Size = new Size(286, 18);
            this.label_Controles.Text = "ACERTO DE VALOR COM CENTRO DE CUSTO";
            // 
            // panel1
            // 
            this.panel1.Size = new Size(456, 45);
            // 
            // pnValAntigo
            // 
            this.pnValAntigo.Arredondamento_borda = 2;
            this.pnValAntigo.BackColor = Color.White;
            this.pnValAntigo.Controls.Add(this.txtValorAntigo);
            this.pnValAntigo.Controls.Add(this.label1);
            this.pnValAntigo.Cor_borda = Color.DodgerBlue;
            this.pnValAntigo.Cor_fundo = Color.White;
            this.pnValAntigo.Font = new Font("Verdana", 8.25F);
            this.pnValAntigo.ForeColor = Color.Navy;
            this.pnValAntigo.largura_borda = 1;
            this.pnValAntigo.Location = new Point(64, 143);
            this.pnValAntigo.Name = "pnValAntigo";
            this.pnValAntigo.Size = new Size(158, 55);
            this.pnValAntigo.TabIndex = 208;
            // 
            // txtValorAntigo
            // 
            this.txtValorAntigo.BorderStyle = BorderStyle.FixedSingle;
            this.txtValorAntigo.casas_decimais_manual = false;
            this.txtValorAntigo.Font = new Font("Verdana", 8.25F, FontStyle.Bold, GraphicsUnit.Point, ((byte)(0)));
            this.txtValorAntigo.ForeColor = Color.RoyalBlue;
            this.txtValorAntigo.Location = new Point(10, 25);
            this.txtValorAntigo.Name = "txtValorAntigo";
            this.txtValorAntigo.numero_casas_decimais_manual = 2;
            this.txtValorAntigo.ReadOnly = true;
            this.txtValorAntigo.Size = new Size(135, 21);
            this.txtValorAntigo.TabIndex = 50;
            this.txtValorAntigo.Text = "0,00";
            this.txtValorAntigo.TextAlign = HorizontalAlignment.Right;
            // 
            // label1
            // 
            this.label1.BackColor = Color.DodgerBlue;
            this.label1.Dock = DockStyle.Top;
            this.label1.Font = new Font("Verdana", 8.25F, FontStyle.Bold, GraphicsUnit.Point, ((byte)(0)));
            this.label1.ForeColor = Color.White;
            this.label1.Location = new Point(0, 0);
            this.label1.Name = "label1";
            this.label1.Size = new Size(158, 18);
            this.label1.TabIndex = 49;
            this.label1.Text = "Valor Antigo";
            this.label1.TextAlign = ContentAlignment.MiddleCenter;
            // 
            // pnValNovo
            // 
            this.pnValNovo.Arredondamento_borda = 2;
            this.pnValNovo.BackColor = Color.White;
            this.pnValNovo.Controls.Add(this.txtNovoValor);
            this.pnValNovo.Controls.Add(this.label2);
            this.pnValNovo.Cor_borda = Color.DodgerBlue;
            this.pnValNovo.Cor_fundo = Color.White;
            this.pnValNovo.Font = new Font("Verdana", 8.25F);
            this.pnValNovo.ForeColor = Color.Navy;
            this.pnValNovo.largura_borda = 1;
            this.pnValNovo.Location = new Point(237, 143);
            this.pnValNovo.Name = "pnValNovo";
            this.pnValNovo.Size = new Size(158, 55);
            this.pnValNovo.TabIndex = 209;
            // 
            // txtNovoValor
            // 
            this.txtNovoValor.BorderStyle = BorderStyle.FixedSingle;
            this.txtNovoValor.casas_decimais_manual = false;
            this.txtNovoValor.Font = new Font("Verdana", 8.25F, FontStyle.Bold, GraphicsUnit.Point, ((byte)(0)));
            this.txtNovoValor.ForeColor = Color.RoyalBlue;
            this.txtNovoValor.Location = new Point(10, 25);
            this.txtNovoValor.Name = "txtNovoValor";
            this.txtNovoValor.numero_casas_decimais_manual = 2;
            this.txtNovoValor.Size = new Size(135, 21);
            this.txtNovoValor.TabIndex = 50;
            this.txtNovoValor.Text = "0,00";
            this.txtNovoValor.TextAlign = HorizontalAlignment.Right;
            this.txtNovoValor.TextChanged += new EventHandler(this.txtNovoValor_TextChanged);
            // 
            // label2
            // 
            this.label2.BackColor = Color.DodgerBlue;
            this.label2.Dock = DockStyle.Top;
            this.label2.Font = new Font("Verdana", 8.25F, FontStyle.Bold, GraphicsUnit.Point, ((byte)(0)));
            this.label2.ForeColor = Color.White;
            this.label2.Location = new Point(0, 0);
            this.label2.Name = "label2";
            this.label2.Size = new Size(158, 18);
            this.label2.TabIndex = 49;
            this.label2.Text = "Novo Valor";
            this.label2.TextAlign = ContentAlignment.MiddleCenter;
            // 
            // btnAlterarTitulo
            // 
            this.btnAlterarTitulo.BackgroundImage = ((Image)(resources.GetObject("btnAlterarTitulo.BackgroundImage")));
            this.btnAlterarTitulo.BackgroundImageLayout = ImageLayout.Stretch;
            this.btnAlterarTitulo.CorClique = Color.LightYellow;
            this.btnAlterarTitulo.CorFim = Color.DodgerBlue;
            this.btnAlterarTitulo.CorFocus = Color.DodgerBlue;
            this.btnAlterarTitulo.CorHover = Color.LightGreen;
            this.btnAlterarTitulo.CorInicio = Color.DodgerBlue;
            this.btnAlterarTitulo.CorPadrao = Color.DodgerBlue;
            this.btnAlterarTitulo.Degrade = true;
            this.btnAlterarTitulo.FlatStyle = FlatStyle.Flat;
            this.btnAlterarTitulo.Font = new Font("Verdana", 8.25F);
            this.btnAlterarTitulo.ForeColor = Color.White;
            this.btnAlterarTitulo.Image = ((Image)(resources.GetObject("btnAlterarTitulo.Image")));
            this.btnAlterarTitulo.ImageAlign = ContentAlignment.MiddleLeft;
            this.btnAlterarTitulo.Location = new Point(162, 487);
            this.btnAlterarTitulo.Name = "btnAlterarTitulo";
            this.btnAlterarTitulo.Size = new Size(120, 37);
            this.btnAlterarTitulo.TabIndex = 222;
            this.btnAlterarTitulo.Text = "Alterar Título";
            this.btnAlterarTitulo.TextAlign = ContentAlignment.MiddleRight;
            this.btnAlterarTitulo.UseVisualStyleBackColor = true;
            this.btnAlterarTitulo.Click += new EventHandler(this.btnAlterarTitulo_Click);
            // 
            // gridCentroCusto
            // 
            this.gridCentroCusto.AllowUserToAddRows = false;
            this.gridCentroCusto.AllowUserToDeleteRows = false;
            this.gridCentroCusto.AlternateRowColor = Color.AliceBlue;
            dataGridViewCellStyle1.BackColor = Color.AliceBlue;
            this.gridCentroCusto.AlternatingRowsDefaultCellStyle = dataGridViewCellStyle1;
            this.gridCentroCusto.AutoGenerateColumns = false;
            this.gridCentroCusto.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill;
            this.gridCentroCusto.AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.AllCells;
            this.gridCentroCusto.BackgroundColor = Color.White;
            this.gridCentroCusto.BorderStyle = BorderStyle.None;
            this.gridCentroCusto.ColumnHeaderCor_Final = Color.Lavender;
            this.gridCentroCusto.ColumnHeaderCor_Inicial = Color.DodgerBlue;
            this.gridCentroCusto.ColumnHeaderForeColor = Color.White;
            dataGridViewCellStyle2.Alignment = DataGridViewContentAlignment.MiddleCenter;
            dataGridViewCellStyle2.BackColor = Color.DeepSkyBlue;
            dataGridViewCellStyle2.Font = new Font("Verdana", 8.25F);
            dataGridViewCellStyle2.ForeColor = Color.White;
            dataGridViewCellStyle2.SelectionBackColor = SystemColors.Highlight;
            dataGridViewCellStyle2.SelectionForeColor = SystemColors.HighlightText;
            dataGridViewCellStyle2.WrapMode = DataGridViewTriState.True;
            this.gridCentroCusto.ColumnHeadersDefaultCellStyle = dataGridViewCellStyle2;
            this.gridCentroCusto.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.AutoSize;
            this.gridCentroCusto.Columns.AddRange(new DataGridViewColumn[] {
            this.recordidDataGridViewTextBoxColumn,
            this.auxiliarDataGridViewTextBoxColumn,
            this.descricaoDataGridViewTextBoxColumn,
            this.valor});
            this.gridCentroCusto.colunas_decimais = null;
            this.gridCentroCusto.colunas_numerico = null;
            this.gridCentroCusto.DataSource = this.bsCentros;
            dataGridViewCellStyle3.Alignment = DataGridViewContentAlignment.MiddleLeft;
            dataGridViewCellStyle3.BackColor = Color.White;
            dataGridViewCellStyle3.Font = new Font("Verdana", 8.25F);
            dataGridViewCellStyle3.ForeColor = Color.Navy;
            dataGridViewCellStyle3.SelectionBackColor = Color.DeepSkyBlue;
            dataGridViewCellStyle3.SelectionForeColor = Color.White;
            dataGridViewCellStyle3.WrapMode = DataGridViewTriState.False;
            this.gridCentroCusto.DefaultCellStyle = dataGridViewCellStyle3;
            this.gridCentroCusto.EnableHeadersVisualStyles = false;
            this.gridCentroCusto.GridColor = Color.DodgerBlue;
            this.gridCentroCusto.Location = new Point(10, 33);
            this.gridCentroCusto.Name = "gridCentroCusto";
            this.gridCentroCusto.RowHeaderCor_Final = Color.DodgerBlue;
            this.gridCentroCusto.RowHeaderCor_Inicial = Color.Lavender;
            dataGridViewCellStyle4.Alignment = DataGridViewContentAlignment.MiddleLeft;
            dataGridViewCellStyle4.BackColor = Color.DeepSkyBlue;
            dataGridViewCellStyle4.Font = new Font("Verdana", 8.25F);
            dataGridViewCellStyle4.ForeColor = Color.White;
            dataGridViewCellStyle4.SelectionBackColor = Color.DeepSkyBlue;
            dataGridViewCellStyle4.SelectionForeColor = SystemColors.HighlightText;
            dataGridViewCellStyle4.WrapMode = DataGridViewTriState.True;
            this.gridCentroCusto.RowHeadersDefaultCellStyle = dataGridViewCellStyle4;
            this.gridCentroCusto.RowHeadersVisible = false;
            this.gridCentroCusto.RowHeadersWidth = 23;
            this.gridCentroCusto.Size = new Size(405, 149);
            this.gridCentroCusto.TabIndex = 223;
            this.gridCentroCusto.texto_maiusculo = true;
            this.gridCentroCusto.CellValueChanged += new DataGridViewCellEventHandler(this.gridCentroCusto_CellValueChanged);
            // 
            // recordidDataGridViewTextBoxColumn
            // 
            this.recordidDataGridViewTextBoxColumn.DataPropertyName = "record_id";
            this.recordidDataGridViewTextBoxColumn.HeaderText = "record_id";
            this.recordidDataGridViewTextBoxColumn.Name = "recordidDataGridViewTextBoxColumn";
            this.recordidDataGridViewTextBoxColumn.Visible = false;
            // 
            // auxiliarDataGridViewTextBoxColumn
            // 
            this.auxiliarDataGridViewTextBoxColumn.DataPropertyName = "auxiliar";
            this.auxiliarDataGridViewTextBoxColumn.FillWeight = 70F;
            this.auxiliarDataGridViewTextBoxColumn.HeaderText = "Auxiliar";
            this.auxiliarDataGridViewTextBoxColumn.Name = "auxiliarDataGridViewTextBoxColumn";
            this.auxiliarDataGridViewTextBoxColumn.ReadOnly = true;
            // 
            // descricaoDataGridViewTextBoxColumn
            // 
            this.descricaoDataGridViewTextBoxColumn.DataPropertyName = "descricao";
            this.descricaoDataGridViewTextBoxColumn.HeaderText = "Descrição";
            this.descricaoDataGridViewTextBoxColumn.Name = "descricaoDataGridViewTextBoxColumn";
            this.descricaoDataGridViewTextBoxColumn.ReadOnly = true;
            // 
            // valor
            // 
            this.valor.DataPropertyName = "valor";
            dataGridViewCellStyle5.Alignment = DataGridViewContentAlignment.MiddleRight;
            dataGridViewCellStyle5.Format = "N2";
            dataGridViewCellStyle5.NullValue = null;
            this.valor.DefaultCellStyle = dataGridViewCellStyle5;
            this.valor.HeaderText = "Valor";
            this.valor.Name = "valor";
            // 
            // bsCentros
            // 
            this.bsCentros.DataMember = "dtCentrosCusto";
            this.bsCentros.DataSource = this.ds;
            // 
            // ds
            // 
            this.ds.DataSetName = "ds";
            this.ds.Tables.AddRange(new DataTable[] {
            this.dtCentrosCusto});
            // 
            // dtCentrosCusto
            // 
            this.dtCentrosCusto.Columns.AddRange(new DataColumn[] {
            this.dataColumn1,
            this.dataColumn2,
            this.dataColumn3,
            this.dataColumn4});
            this.dtCentrosCusto.TableName = "dtCentrosCusto";
            // 
            // dataColumn1
            // 
            this.dataColumn1.ColumnName = "record_id";
            this.dataColumn1.DataType = typeof(long);
            // 
            // dataColumn2
            // 
            this.dataColumn2.ColumnName = "auxiliar";
            this.dataColumn2.DataType = typeof(long);
            // 
            // dataColumn3
            // 
            this.dataColumn3.ColumnName = "descricao";
            // 
            // dataColumn4
            // 
            this.dataColumn4.ColumnName = "valor";
            this.dataColumn4.DataType = typeof(double);
            // 
            // pnCentros
            // 
            this.pnCentros.Arredondamento_borda = 2;
            this.pnCentros.BackColor = Color.White;
            this.pnCentros.Controls.Add(this.label3);
            this.pnCentros.Controls.Add(this.gridCentroCusto);
            this.pnCentros.Cor_borda = Color.DodgerBlue;
            this.pnCentros.Cor_fundo = Color.White;
            this.pnCentros.Font = new Font("Verdana", 8.25F);
            this.pnCentros.ForeColor = Color.Navy;
            this.pnCentros.largura_borda = 1;
            this.pnCentros.Location = new Point(15, 219);
            this.pnCentros.Name = "pnCentros";
            this.pnCentros.Size = new Size(429, 211);
            this.pnCentros.TabIndex = 224;
            // 
            // label3
            // 
            this.label3.BackColor = Color.DodgerBlue;
            this.label3.Dock = DockStyle.Top;
            this.label3.Font = new Font("Verdana", 8.25F, FontStyle.Bold, GraphicsUnit.Point, ((byte)(0)));
            this.label3.ForeColor = Color.White;
            this.label3.Location = new Point(0, 0);
            this.label3.Name = "label3";
            this.label3.Size = new Size(429, 18);
            this.label3.TabIndex = 49;
            this.label3.Text = "Centros de Custo";
            this.label3.TextAlign = ContentAlignment.MiddleCenter;
            // 
            // pnVecComp
            // 
            this.pnVecComp.Arredondamento_borda = 2;
            this.pnVecComp.BackColor = Color.White;
            this.pnVecComp.Controls.Add(this.lblDescricaoTitulo);
            this.pnVecComp.Controls.Add(this.lblVencimento);
            this.pnVecComp.Controls.Add(this.label4);
            this.pnVecComp.Cor_borda = Color.DodgerBlue;
            this.pnVecComp.Cor_fundo = Color.White;
            this.pnVecComp.Font = new Font("Verdana", 8.25F);
            this.pnVecComp.ForeColor = Color.Navy;
            this.pnVecComp.largura_borda = 1;
            this.pnVecComp.Location = new Point(31, 63);
            this.pnVecComp.Name = "pnVecComp";
            this.pnVecComp.Size = new Size(413, 55);
            this.pnVecComp.TabIndex = 225;
            // 
            // lblDescricaoTitulo
            // 
            this.lblDescricaoTitulo.ForeColor = Color.Red;
            this.lblDescricaoTitulo.Location = new Point(92, 28);
            this.lblDescricaoTitulo.Name = "lblDescricaoTitulo";
            this.lblDescricaoTitulo.Size = new Size(307, 13);
            this.lblDescricaoTitulo.TabIndex = 51;
            this.lblDescricaoTitulo.Text = "Descrição do Título";
            // 
            // lblVencimento
            // 
            this.lblVencimento.AutoSize = true;
            this.lblVencimento.Location = new Point(13, 28);
            this.lblVencimento.Name = "lblVencimento";
            this.lblVencimento.Size = new Size(73, 13);
            this.lblVencimento.TabIndex = 50;
            this.lblVencimento.Text = "01/01/1901";
            // 
            // label4
            // 
            this.label4.BackColor = Color.DodgerBlue;
            this.label4.Dock = DockStyle.Top;
            this.label4.Font = new Font("Verdana", 8.25F, FontStyle.Bold, GraphicsUnit.Point, ((byte)(0)));
            this.label4.ForeColor = Color.White;
            this.label4.Location = new Point(0, 0);
            this.label4.Name = "label4";
            this.label4.Size = new Size(413, 18);
            this.label4.TabIndex = 49;
            this.label4.Text = "Vencimento/Complemento do Título";
            this.label4.TextAlign = ContentAlignment.MiddleCenter;
            // 
            // label5
            // 
            this.label5.Font = new Font("Verdana", 8.25F, FontStyle.Bold, GraphicsUnit.Point, ((byte)(0)));
            this.label5.ForeColor = Color.RoyalBlue;
            this.label5.Location = new Point(61, 433);
            this.label5.Name = "label5";
            this.label5.Size = new Size(295, 13);
            this.label5.TabIndex = 226;
            this.label5.Text = "Total Esperado do Centro de Custos";
            this.label5.TextAlign = ContentAlignment.MiddleRight;
            // 
            // label6
            // 
            this.label6.Font = new Font("Verdana", 8.25F, FontStyle.Bold, GraphicsUnit.Point, ((byte)(0)));
            this.label6.ForeColor = Color.RoyalBlue;
            this.label6.Location = new Point(61, 458);
            this.label6.Name = "label6";
            this.label6.Size = new Size(295, 13);
            this.label6.TabIndex = 227;
            this.label6.Text = "Total Informado no Centro de Custos";
            this.label6.TextAlign = ContentAlignment.MiddleRight;
            // 
            // lblTotalEsperado
            // 
            this.lblTotalEsperado.Font = new Font("Verdana", 8.25F, FontStyle.Bold, GraphicsUnit.Point, ((byte)(0)));
            this.lblTotalEsperado.ForeColor = Color.Red;
            this.lblTotalEsperado.Location = new Point(362, 433);
            this.lblTotalEsperado.Name = "lblTotalEsperado";
            this.lblTotalEsperado.Size = new Size(82, 13);
            this.lblTotalEsperado.TabIndex = 228;
            this.lblTotalEsperado.Text = "0,00";
            this.lblTotalEsperado.TextAlign = ContentAlignment.MiddleRight;
            // 
            // lblTotalInformado
            // 
            this.lblTotalInformado.Font = new Font("Verdana", 8.25F, FontStyle.Bold, GraphicsUnit.Point, ((byte)(0)));
            this.lblTotalInformado.ForeColor = Color.Red;
            this.lblTotalInformado.Location = new Point(362, 458);
            this.lblTotalInformado.Name = "lblTotalInformado";
            this.lblTotalInformado.Size = new Size(82, 13);
            this.lblTotalInformado.TabIndex = 229;
            this.lblTotalInformado.Text = "0,00";
            this.lblTotalInformado.TextAlign = ContentAlignment.MiddleRight;
            // 
            // Fi_23_10
            // 
            this.AutoScaleDimensions = new SizeF(6F, 13F);
            this.AutoScaleMode = AutoScaleMode.Font;
            this.ClientSize = new Size(456, 536);
            this.Controls.Add(this.lblTotalInformado);
            this.Controls.Add(this.lblTotalEsperado);
            this.Controls.Add(this.label6);
            this.Controls.Add(this.label5);
            this.Controls.Add(this.pnVecComp);
            this.Controls.Add(this.pnCentros);
            this.Controls.Add(this.btnAlterarTitulo);
            this.Controls.Add(this.pnValNovo);
            this.Controls.Add(this.pnValAntigo);
            this.Name = "Fi_23_10";
            this.Shown += new EventHandler(this.Fi_23_10_Shown);
            this.Controls.SetChildIndex(this.panel1, 0);
            this.Controls.SetChildIndex(this.pic_info, 0);
            this.Controls.SetChildIndex(this.pnValAntigo, 0);
            this.Controls.SetChildIndex(this.pnValNovo, 0);
            this.Controls.SetChildIndex(this.btnAlterarTitulo, 0);
            this.Controls.SetChildIndex(this.pnCentros, 0);
            this.Controls.SetChildIndex(this.pnVecComp, 0);
            this.Controls.SetChildIndex(this.label5, 0);
            this.Controls.SetChildIndex(this.label6, 0);
            this.Controls.SetChildIndex(this.lblTotalEsperado, 0);
            this.Controls.SetChildIndex(this.lblTotalInformado, 0);
            ((ISupportInitialize)(this.pic_info)).EndInit();
            this.panel1.ResumeLayout(false);
            this.panel1.PerformLayout();
            this.pnValAntigo.ResumeLayout(false);
            this.pnValAntigo.PerformLayout();
            this.pnValNovo.ResumeLayout(false);
            this.pnValNovo.PerformLayout();
            ((ISupportInitialize)(this.gridCentroCusto)).EndInit();
            ((ISupportInitialize)(this.bsCentros)).EndInit();
            ((ISupportInitialize)(this.ds)).EndInit();
            ((ISupportInitialize)(this.dtCentrosCusto)).EndInit();
            this.pnCentros.ResumeLayout(false);
            this.pnVecComp.ResumeLayout(false);
            this.pnVecComp.PerformLayout();
            this.ResumeLayout(false);
        }
    }
}
