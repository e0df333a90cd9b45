// financeiro.Fi_03_01: entry of one title. The holder (txtCnpjCpf), receivable or payable (rbCondicaoAReceber /
// rbCondicaoAPagar), the holder's financial account (comboContaFinanceira), the revenue or expense accounts
// with their values (dtGridReceitaDespesa, shown as the debit/credit lines of dtDebitoCredito), the issue and
// due dates. Saving posts the entry (corrente, contrapartida), the title (titulos) and its cash movement.
// Fi_04_00 opens it filled from Fi_23_00 when a title is reversed for re-entry (estorno_pela_tela = 1).
using System;
using System.Collections.Generic;
using System.Data;
using System.Drawing;
using System.Linq;
using System.Windows.Forms;
using Mestre.classes;

namespace financeiro
{
    /// <summary>
    /// Records one receivable or payable title and posts it. Tab or Enter in the CNPJ/CPF field
    /// looks up the holder, which sets diversos_id and the name label. The radio buttons reload the
    /// financial accounts. Each revenue or expense account picked adds a zero-valued line, which
    /// the user then prices in the grid. Saving first validates the holder, the account and the
    /// lines. It then reserves entry numbers, builds the corrente, contrapartida, titulos and
    /// caixa_movimento rows in typed datasets, and sends their generated SQL in a single
    /// RetornaUpdate call.
    /// </summary>
    public class Fi_03_01 : Meus_Controles.Form_pai2
    {
        /// <summary>
        /// The company is read from the settings once, when the form is created, and every query
        /// and row on this screen uses it.
        /// </summary>
        public int Empresa = Mestre.Properties.Settings.Default.SettingEmpresa;
        public int estorno_pela_tela = 0;
        /// <summary>
        /// Zero means no holder has been found, and saving refuses to proceed while it is zero.
        /// </summary>
        public int diversos_id = 0;
        public Meus_Controles.mascara_validar_campos txtCnpjCpf;
        public Label lblNome;
        public RadioButton rbCondicaoAReceber;
        public RadioButton rbCondicaoAPagar;
        public ComboBox comboContaFinanceira;
        public DateTimePicker dataEmissao;
        public DateTimePicker dataVencimento;
        public TextBox txtComplemento;
        public ComboBox comboContaReceitaDespesa;
        public DataGridView gridReceitaDespesa;
        public DataGridView gridDebitoCredito;
        public Label lblValorTitulo;
        public Button btnRatear;
        public Button btnSalvar;
        /// <summary>
        /// Each row is one revenue or expense line: record_id is 0 for new lines, auxiliar is the
        /// account, and valor is the amount the user types.
        /// </summary>
        public DataTable dtGridReceitaDespesa = new DataTable();
        /// <summary>
        /// Display-only mirror of the lines as debit/credit labels; saving never reads it.
        /// </summary>
        public DataTable dtDebitoCredito = new DataTable();
        private DataTable dtContas = new DataTable();
        private readonly comandos_sql sql_ = new comandos_sql();

        public Fi_03_01()
        {
            // The columns must exist before InitializeComponent binds the grids to these tables,
            // so the grids get their columns from the binding.
            dtGridReceitaDespesa.Columns.Add("record_id", typeof(int));
            dtGridReceitaDespesa.Columns.Add("auxiliar", typeof(int));
            dtGridReceitaDespesa.Columns.Add("conta_contabil", typeof(string));
            dtGridReceitaDespesa.Columns.Add("complemento_titulo", typeof(string));
            dtGridReceitaDespesa.Columns.Add("valor", typeof(double));
            dtDebitoCredito.Columns.Add("nome_conta", typeof(string));
            dtDebitoCredito.Columns.Add("tipo", typeof(int));
            dtDebitoCredito.Columns.Add("tipo_conta", typeof(string));
            InitializeComponent();
        }

        /// <summary>Tab or Enter in the CNPJ/CPF field finds the holder.</summary>
        public void txtCnpjCpf_PreviewKeyDown_1(object sender, PreviewKeyDownEventArgs e)
        {
            // Other keys are ignored, so the lookup does not run on every keystroke.
            if (e.KeyCode != Keys.Tab && e.KeyCode != Keys.Enter) return;
            DataTable dt = sql_.RetornaDataSet("SELECT record_id, nome FROM diversos WHERE cgc_cic = @cgc_cic",
                new Dictionary<string, object> { { "cgc_cic", txtCnpjCpf.Text.Trim() } }).Tables[0];
            // Only the first match is used. With no match the id is reset to 0, so a holder found
            // earlier is not saved under a CNPJ/CPF that was changed afterwards.
            diversos_id = dt.Rows.Count > 0 ? Convert.ToInt32(dt.Rows[0]["record_id"]) : 0;
            lblNome.Text = dt.Rows.Count > 0 ? dt.Rows[0]["nome"].ToString() : "TITULAR NÃO ENCONTRADO";
        }

        /// <summary>Receivables are kept in the asset accounts that hold titles (grupo 1).</summary>
        public void rbCondicaoAReceber_Click(object sender, EventArgs e)
        {
            CarregaContas(1);
        }

        /// <summary>Payables are kept in the liability accounts that hold titles (grupo 2).</summary>
        public void rbCondicaoAPagar_Click(object sender, EventArgs e)
        {
            CarregaContas(2);
        }

        private void CarregaContas(int grupo)
        {
            // Only the company's accounts flagged as holding titles are listed. Saving converts
            // auxiliar, the combo's value, to an int.
            comboContaFinanceira.DataSource = sql_.RetornaDataSet("SELECT auxiliar, descricao FROM contas WHERE empresa_id = @empresa AND titulos = true AND grupo = @grupo ORDER BY descricao",
                new Dictionary<string, object> { { "empresa", Empresa }, { "grupo", grupo } }).Tables[0];
            comboContaFinanceira.DisplayMember = "descricao";
            comboContaFinanceira.ValueMember = "auxiliar";
        }

        /// <summary>The title's value is the sum of its revenue or expense lines.</summary>
        public void CalculaValorTituloTelaDespesa()
        {
            lblValorTitulo.Text = ValorTitulo().ToString("n2");
        }

        private double ValorTitulo()
        {
            return dtGridReceitaDespesa.Rows.Cast<DataRow>().Where(r => r.RowState != DataRowState.Deleted && r["valor"] != DBNull.Value)
                .Sum(r => Convert.ToDouble(r["valor"]));
        }

        /// <summary>Adds the chosen revenue or expense account as a new line.</summary>
        private void comboContaReceitaDespesa_SelectionChangeCommitted(object sender, EventArgs e)
        {
            // After Load the index is -1, so this guards a commit that selected nothing.
            if (comboContaReceitaDespesa.SelectedIndex < 0) return;
            // The line starts at 0.0 for the user to fill in, and it takes the complement typed at
            // the moment it is added.
            dtGridReceitaDespesa.Rows.Add(0, Convert.ToInt32(comboContaReceitaDespesa.SelectedValue), comboContaReceitaDespesa.Text, txtComplemento.Text, 0.0);
            // The label follows the condition checked when the line is added; it is not updated if
            // the condition changes later.
            dtDebitoCredito.Rows.Add(comboContaReceitaDespesa.Text, 2, rbCondicaoAReceber.Checked ? "(-)CRÉDITO" : "(-)DÉBITO");
        }

        /// <summary>Splits the title's value evenly over its lines, the rounding left on the first.</summary>
        private void btnRatear_Click(object sender, EventArgs e)
        {
            // Commits a cell still being edited, so its value counts in the total being split.
            gridReceitaDespesa.EndEdit();
            var linhas = dtGridReceitaDespesa.Rows.Cast<DataRow>().Where(r => r.RowState != DataRowState.Deleted).ToList();
            if (linhas.Count == 0) return;
            double valor = ValorTitulo();
            double parte = Math.Round(valor / linhas.Count, 2);
            foreach (DataRow r in linhas) r["valor"] = parte;
            linhas[0]["valor"] = Math.Round(parte + valor - parte * linhas.Count, 2);
            CalculaValorTituloTelaDespesa();
        }

        /// <summary>Posts the title: one entry numbered from parameter 19, the holder's line and one counter-line per account.</summary>
        private void btnSalvar_Click(object sender, EventArgs e)
        {
            gridReceitaDespesa.EndEdit();
            // Lines with an empty, zero or negative value are left out without warning.
            var linhas = dtGridReceitaDespesa.Rows.Cast<DataRow>().Where(r => r.RowState != DataRowState.Deleted && r["valor"] != DBNull.Value && Convert.ToDouble(r["valor"]) > 0).ToList();
            // The checks run in this order, and only the first one that fails is reported.
            string falta = diversos_id == 0 ? "Informe o CNPJ/CPF do titular!" :
                comboContaFinanceira.SelectedValue == null ? "Escolha a conta financeira do título!" :
                linhas.Count == 0 ? "Informe as contas de receita/despesa e seus valores!" : "";
            if (falta != "")
            {
                MessageBox.Show(falta, "Atenção!", MessageBoxButtons.OK, MessageBoxIcon.Asterisk);
                return;
            }
            bool receber = rbCondicaoAReceber.Checked;
            double valor = Math.Round(linhas.Sum(r => Convert.ToDouble(r["valor"])), 2);
            var p = new Dictionary<string, object> { { "empresa", Empresa }, { "quantos", linhas.Count + 1 } };
            // A single UPDATE … RETURNING raises parameter 19 by lines + 1 and returns the new
            // value, so numero is the first reserved number. Example: a stored 500 with 2 lines
            // returns 503, numero is 501, and the counter-lines get 502 and 503.
            int numero = (int)sql_.RetornaScalar("UPDATE empresa_parametro SET campo_valor = campo_valor + @quantos WHERE empresa_id = @empresa AND item = 19 RETURNING campo_valor", p) - linhas.Count;
            // The next title number is the company's highest plus one, or 1 when it has none.
            int titulo = (int)sql_.RetornaScalar("SELECT COALESCE(MAX(titulo), 0) + 1 FROM titulos WHERE empresa_id = @empresa", p);

            var dts1 = new dataset.dts1();
            var dts4 = new dataset.dts4();
            // The holder's line is positive for a receivable and negative for a payable. The
            // counter-lines at 143 take the opposite sign, so the entry nets to zero, e.g. +100
            // against −60 and −40.
            DataRow principal = Lancamento(dts1.corrente, numero, numero, Convert.ToInt32(comboContaFinanceira.SelectedValue), lblNome.Text, receber ? valor : -valor, false);
            // Only the holder's line carries the holder id.
            principal["diversos_id"] = diversos_id;
            for (int i = 0; i < linhas.Count; i++)
            {
                double v = Convert.ToDouble(linhas[i]["valor"]);
                DataRow contra = Lancamento(dts1.corrente, numero + 1 + i, numero, Convert.ToInt32(linhas[i]["auxiliar"]), linhas[i]["conta_contabil"].ToString(), receber ? -v : v, true);
                contra["complemento"] = linhas[i]["complemento_titulo"].ToString();
                // Each counter-line is linked both ways to the holder's line, and both links are
                // grouped under nrocomum numero.
                dts1.contrapartida.Rows.Add(null, Empresa, numero, numero + 1 + i, numero);
                dts1.contrapartida.Rows.Add(null, Empresa, numero + 1 + i, numero, numero);
            }

            DataRow t = NovaLinha(dts4.titulos);
            t["empresa_id"] = Empresa; t["titulo"] = titulo; t["origem"] = numero; t["nrocomum"] = numero;
            // The balance starts at the full value, and posicao is true for a receivable.
            t["vencimento"] = dataVencimento.Value.Date; t["valor"] = valor; t["saldo"] = valor; t["posicao"] = receber;
            t["situacao"] = true; t["complemento"] = txtComplemento.Text;
            dts4.titulos.Rows.Add(t);

            DataRow cx = NovaLinha(dts1.caixa_movimento);
            // caixa_id −1, tipo 8 and historico 1/6 match the values Lancamento writes on the
            // entry lines.
            cx["empresa_id"] = Empresa; cx["caixa_id"] = -1; cx["tipo"] = 8; cx["historico"] = receber ? 1 : 6;
            cx["data"] = dataEmissao.Value.Date; cx["hora"] = DateTime.Now.ToString("HH:mm"); cx["vencimento"] = dataVencimento.Value.Date;
            cx["valor"] = valor; cx["uso"] = 1; cx["numero"] = numero; cx["nrocomum"] = numero; cx["titulo"] = titulo;
            cx["parcela"] = 1; cx["parcelas"] = 1; cx["auxiliar"] = Convert.ToInt32(comboContaFinanceira.SelectedValue);
            cx["diversos_id"] = diversos_id; cx["nome_conta"] = lblNome.Text; cx["cnpj_cic"] = txtCnpjCpf.Text.Trim(); cx["complemento"] = txtComplemento.Text;
            dts1.caixa_movimento.Rows.Add(cx);

            // The statements are built in a fixed order: entry lines, their links, the title, then
            // the cash movement.
            var padrao = new sql_padrao1();
            var sqls = new List<string>();
            sqls.AddRange(padrao.UpdateCorrente(dts1.corrente));
            sqls.AddRange(padrao.UpdateContrapartida(dts1.contrapartida));
            sqls.AddRange(padrao.UpdateTitulos(dts4.titulos));
            sqls.AddRange(padrao.UpdateCaixaMovimento(dts1.caixa_movimento));
            try
            {
                sql_.RetornaUpdate(sqls);
            }
            catch (Exception ex)
            {
                // On failure the form stays open with everything filled in, so the user can try
                // again.
                padrao.relata_erros(Name, ex.Message, "btnSalvar_Click", ex.StackTrace);
                MessageBox.Show("Problemas ao gravar o título!\n\n" + ex.Message, "Erro", MessageBoxButtons.OK, MessageBoxIcon.Error);
                return;
            }
            MessageBox.Show("Título nº " + titulo + " lançado com sucesso!", "Sucesso", MessageBoxButtons.OK, MessageBoxIcon.Information);
            Close();
        }

        /// <summary>
        /// Fills an entry line with the data shared by every line of the title and adds it to the
        /// table. It returns the row so the caller can still set diversos_id or complemento on it.
        /// </summary>
        private DataRow Lancamento(DataTable corrente, int numero, int nrocomum, int conta, string nome_conta, double valor, bool contra)
        {
            bool receber = rbCondicaoAReceber.Checked;
            DataRow r = NovaLinha(corrente);
            r["empresa_id"] = Empresa; r["numero"] = numero; r["nrocomum"] = nrocomum; r["data"] = dataEmissao.Value.Date;
            r["lancamento"] = DateTime.Now; r["hora"] = DateTime.Now.ToString("HH:mm");
            r["historico_id"] = receber ? 1 : 6; r["historico"] = receber ? "VENDA A PRAZO" : "COMPRA A PRAZO";
            r["complemento"] = txtComplemento.Text; r["valor"] = valor; r["status"] = true; r["situacao"] = true; r["contra"] = contra;
            r["caixa_id"] = -1; r["auxiliar_conta"] = conta; r["nome_conta"] = nome_conta; r["tipo"] = 8;
            corrente.Rows.Add(r);
            return r;
        }

        /// <summary>A new row of a typed table with zero, false or "" in its columns instead of nulls (the database defaults).</summary>
        internal static DataRow NovaLinha(DataTable tabela)
        {
            DataRow r = tabela.NewRow();
            foreach (DataColumn c in tabela.Columns)
            {
                // Auto-increment columns, and columns that NewRow already filled from their
                // DefaultValue, are left as they are.
                if (c.AutoIncrement || r[c] != DBNull.Value) continue;
                // DateTime columns stay null. Other non-string, non-bool types get zero through
                // ChangeType, e.g. 0 for int and 0m for decimal.
                if (c.DataType == typeof(string)) r[c] = "";
                else if (c.DataType == typeof(bool)) r[c] = false;
                else if (c.DataType != typeof(DateTime)) r[c] = Convert.ChangeType(0, c.DataType);
            }
            return r;
        }

        /// <summary>
        /// Builds the controls in code. On Load it fills the revenue/expense combo (groups 3 and 4,
        /// not title accounts) and clears its selection, so no line is added until the user picks
        /// one. It then loads the receivable accounts only if nothing filled the financial account
        /// combo before the form was shown.
        /// </summary>
        private void InitializeComponent()
        {
            label_Controles.Text = "LANÇAMENTO DE TÍTULO";
            var corpo = new Panel { Dock = DockStyle.Fill, Name = "corpo" };
            var lbl1 = new Label { Text = "CNPJ/CPF", Location = new Point(10, 14), AutoSize = true };
            txtCnpjCpf = new Meus_Controles.mascara_validar_campos { Name = "txtCnpjCpf", Location = new Point(110, 10), Width = 160 };
            txtCnpjCpf.PreviewKeyDown += txtCnpjCpf_PreviewKeyDown_1;
            lblNome = new Label { Name = "lblNome", Location = new Point(280, 14), AutoSize = true, Font = new Font(Font, FontStyle.Bold) };
            rbCondicaoAReceber = new RadioButton { Name = "rbCondicaoAReceber", Text = "A receber", Location = new Point(10, 44), AutoSize = true, Checked = true };
            rbCondicaoAPagar = new RadioButton { Name = "rbCondicaoAPagar", Text = "A pagar", Location = new Point(110, 44), AutoSize = true };
            rbCondicaoAReceber.Click += rbCondicaoAReceber_Click;
            rbCondicaoAPagar.Click += rbCondicaoAPagar_Click;
            var lbl2 = new Label { Text = "Conta financeira", Location = new Point(10, 78), AutoSize = true };
            comboContaFinanceira = new ComboBox { Name = "comboContaFinanceira", Location = new Point(110, 74), Width = 260, DropDownStyle = ComboBoxStyle.DropDownList };
            var lbl3 = new Label { Text = "Emissão", Location = new Point(390, 78), AutoSize = true };
            dataEmissao = new DateTimePicker { Name = "dataEmissao", Location = new Point(450, 74), Width = 110, Format = DateTimePickerFormat.Short };
            var lbl4 = new Label { Text = "Vencimento", Location = new Point(570, 78), AutoSize = true };
            dataVencimento = new DateTimePicker { Name = "dataVencimento", Location = new Point(645, 74), Width = 110, Format = DateTimePickerFormat.Short, Value = DateTime.Today.AddDays(30) };
            var lbl5 = new Label { Text = "Complemento", Location = new Point(10, 110), AutoSize = true };
            txtComplemento = new TextBox { Name = "txtComplemento", Location = new Point(110, 106), Width = 450 };
            var lbl6 = new Label { Text = "Receita/despesa", Location = new Point(10, 142), AutoSize = true };
            comboContaReceitaDespesa = new ComboBox { Name = "comboContaReceitaDespesa", Location = new Point(110, 138), Width = 260, DropDownStyle = ComboBoxStyle.DropDownList };
            comboContaReceitaDespesa.SelectionChangeCommitted += comboContaReceitaDespesa_SelectionChangeCommitted;
            btnRatear = new Button { Name = "btnRatear", Text = "Ratear", Location = new Point(380, 137), Width = 80, Enabled = false };
            btnRatear.Click += btnRatear_Click;
            gridReceitaDespesa = new DataGridView { Name = "gridReceitaDespesa", Location = new Point(10, 170), Size = new Size(560, 180), AllowUserToAddRows = false, DataSource = dtGridReceitaDespesa };
            gridReceitaDespesa.CellEndEdit += (s, e) => CalculaValorTituloTelaDespesa();
            gridDebitoCredito = new DataGridView { Name = "gridDebitoCredito", Location = new Point(580, 170), Size = new Size(280, 180), ReadOnly = true, AllowUserToAddRows = false, DataSource = dtDebitoCredito };
            var lbl7 = new Label { Text = "Valor do título", Location = new Point(10, 364), AutoSize = true };
            lblValorTitulo = new Label { Name = "lblValorTitulo", Text = "0,00", Location = new Point(110, 364), AutoSize = true, Font = new Font(Font, FontStyle.Bold) };
            btnSalvar = new Button { Name = "btnSalvar", Text = "Salvar", Location = new Point(760, 358), Width = 100 };
            btnSalvar.Click += btnSalvar_Click;
            corpo.Controls.AddRange(new Control[] { lbl1, txtCnpjCpf, lblNome, rbCondicaoAReceber, rbCondicaoAPagar, lbl2, comboContaFinanceira, lbl3, dataEmissao,
                lbl4, dataVencimento, lbl5, txtComplemento, lbl6, comboContaReceitaDespesa, btnRatear, gridReceitaDespesa, gridDebitoCredito, lbl7, lblValorTitulo, btnSalvar });
            Controls.Add(corpo);
            corpo.BringToFront();
            Load += (s, e) =>
            {
                comboContaReceitaDespesa.DataSource = sql_.RetornaDataSet("SELECT auxiliar, descricao FROM contas WHERE empresa_id = @empresa AND titulos = false AND grupo IN (3, 4) ORDER BY descricao",
                    new Dictionary<string, object> { { "empresa", Empresa } }).Tables[0];
                comboContaReceitaDespesa.DisplayMember = "descricao";
                comboContaReceitaDespesa.ValueMember = "auxiliar";
                comboContaReceitaDespesa.SelectedIndex = -1;
                if (comboContaFinanceira.DataSource == null) rbCondicaoAReceber_Click(this, EventArgs.Empty);
                CalculaValorTituloTelaDespesa();
            };
            Name = "Fi_03_01";
            Text = "Lançamento de título";
            ClientSize = new Size(880, 440);
        }
    }
}
