// financeiro.Fi_02_20: the cashier form of the settlement. Fi_02_00 hands it the ticked titles (its dt_titulos
// rows: record_id, titulo, titular, diversos_id, auxiliar_conta, saldo, juros, desconto, total, posicao …) and
// whether they belong to more than one holder. The cashier chooses the date, the account the money goes into
// or out of, the payment type, and may change each title's amount, interest and discount; Baixar posts one
// settlement per holder in the form the reversal (Fi_04_00) and the title's settlements (Fi_01_10) read:
// a counter-entry in the chosen account (titulo 0, contra true) and, per title, an entry in the holder's
// account and its interest (historico 10) and discount (historico 11) entries, all under titulo = the title's
// record_id and one nrocomum; the title's saldo falls by the amount and its baixas count rises by one.
// Fi_04_00 reverses a title by moving the counter-entry by its amount plus the interest and discount listed
// under that titulo, and closes the title's entries.
using System;
using System.Collections.Generic;
using System.Data;
using System.Drawing;
using System.Linq;
using System.Windows.Forms;
using Mestre.classes;

namespace financeiro
{
    public class Fi_02_20 : Meus_Controles.Form_pai2
    {
        public int Empresa = Mestre.Properties.Settings.Default.SettingEmpresa;
        public DataTable dt_titulos;
        public bool varios_titulares;
        public bool baixado = false;
        public DateTimePicker data_baixa;
        public ComboBox combo_conta;
        public ComboBox combo_forma_pagto;
        public DataGridView grid_titulos;
        public Label lbl_titular;
        public Label lbl_total;
        public Button btn_baixar;
        private readonly comandos_sql sql_ = new comandos_sql();

        public Fi_02_20(DataTable titulos, bool baixa_mesmo_cliente)
        {
            dt_titulos = titulos;
            varios_titulares = baixa_mesmo_cliente;
            dt_titulos.Columns["valor"].ReadOnly = false;
            foreach (DataRow r in dt_titulos.Rows)
            {
                r["valor"] = r["saldo"];
                r["total"] = Math.Round(Convert.ToDouble(r["saldo"]) + Convert.ToDouble(r["juros"]) - Convert.ToDouble(r["desconto"]), 2);
            }
            dt_titulos.AcceptChanges();
            InitializeComponent();
        }

        private void Fi_02_20_Load(object sender, EventArgs e)
        {
            var p = new Dictionary<string, object> { { "empresa", Empresa } };
            combo_conta.DisplayMember = "descricao";
            combo_conta.ValueMember = "auxiliar";
            combo_conta.DataSource = sql_.RetornaDataSet("SELECT auxiliar, descricao FROM contas WHERE empresa_id = @empresa AND situacao = 3 ORDER BY descricao", p).Tables[0];
            combo_conta.SelectedIndex = -1;
            combo_forma_pagto.DisplayMember = "descricao";
            combo_forma_pagto.ValueMember = "item";
            combo_forma_pagto.DataSource = sql_.RetornaDataSet("SELECT t.item, t.descricao FROM empresa_pagamentos e, tabelasitens t " +
                " WHERE e.item = t.item AND t.tabela_id = 25 AND e.empresa_id = @empresa AND e.opcao = true ORDER BY t.item", p).Tables[0];
            combo_forma_pagto.SelectedIndex = -1;
            Soma();
        }

        /// <summary>Total of a title: amount + interest − discount.</summary>
        private void grid_titulos_CellEndEdit(object sender, DataGridViewCellEventArgs e)
        {
            DataRowView r = grid_titulos.Rows[e.RowIndex].DataBoundItem as DataRowView;
            if (r == null) return;
            r["total"] = Math.Round(Convert.ToDouble(r["valor"]) + Convert.ToDouble(r["juros"]) - Convert.ToDouble(r["desconto"]), 2);
            Soma();
        }

        private void Soma()
        {
            lbl_total.Text = "Total: " + dt_titulos.Rows.Cast<DataRow>().Sum(r => Convert.ToDouble(r["total"])).ToString("n2");
        }

        public void btn_baixar_Click(object sender, EventArgs e)
        {
            grid_titulos.EndEdit();
            string falta = combo_conta.SelectedIndex < 0 ? "Escolha a conta da baixa!" :
                combo_forma_pagto.SelectedIndex < 0 ? "Escolha a forma de pagamento!" : "";
            foreach (DataRow r in dt_titulos.Rows)
            {
                double valor = Convert.ToDouble(r["valor"]);
                if (falta == "" && (valor <= 0 || Convert.ToDouble(r["juros"]) < 0 || Convert.ToDouble(r["desconto"]) < 0))
                    falta = "Informe valores positivos para o título " + r["titulo"] + "!";
                if (falta == "" && Math.Round(valor, 2) > Math.Round(Convert.ToDouble(r["saldo"]), 2))
                    falta = "O valor a baixar do título " + r["titulo"] + " é maior que o seu saldo de " + Convert.ToDouble(r["saldo"]).ToString("n2") + "!";
            }
            if (falta != "")
            {
                MessageBox.Show(falta, "Atenção!", MessageBoxButtons.OK, MessageBoxIcon.Asterisk);
                return;
            }

            var padrao = new sql_padrao1();
            try
            {
                List<string> sqls = Lancamentos();
                sql_.RetornaUpdate(sqls);
            }
            catch (Exception ex)
            {
                padrao.relata_erros(Name, ex.Message, "btn_baixar_Click", ex.StackTrace);
                MessageBox.Show("Problemas ao gravar a baixa!\n\n" + ex.Message, "Erro", MessageBoxButtons.OK, MessageBoxIcon.Error);
                return;
            }
            baixado = true;
            MessageBox.Show("Baixa realizada com sucesso!", "Sucesso", MessageBoxButtons.OK, MessageBoxIcon.Information);
            if (Fi_02_00.fi_02_00 != null && !Fi_02_00.fi_02_00.IsDisposed) Fi_02_00.fi_02_00.btnPesquisa_Click(this, EventArgs.Empty);
            Close();
        }

        /// <summary>The statements of the settlement: entries, their links, the titles and the cash movements.</summary>
        public List<string> Lancamentos()
        {
            var p = new Dictionary<string, object> { { "empresa", Empresa } };
            int conta_juros = (int)sql_.RetornaScalar("SELECT campo_valor FROM empresa_parametro WHERE empresa_id = @empresa AND item = 23", p);
            int conta_desconto = (int)sql_.RetornaScalar("SELECT campo_valor FROM empresa_parametro WHERE empresa_id = @empresa AND item = 24", p);
            int caixa_id = (int)sql_.RetornaScalar("SELECT COALESCE(MAX(record_id), -1) FROM caixa WHERE empresa_id = @empresa AND status = true AND abertura_dia = @dia",
                new Dictionary<string, object> { { "empresa", Empresa }, { "dia", data_baixa.Value.Date } });
            var grupos = dt_titulos.Rows.Cast<DataRow>().GroupBy(r => (int)r["diversos_id"]).ToList();
            int quantos = grupos.Sum(g => 1 + g.Sum(r => 1 + (Convert.ToDouble(r["juros"]) > 0 ? 1 : 0) + (Convert.ToDouble(r["desconto"]) > 0 ? 1 : 0)));
            p.Add("quantos", quantos);
            int numero = (int)sql_.RetornaScalar("UPDATE empresa_parametro SET campo_valor = campo_valor + @quantos WHERE empresa_id = @empresa AND item = 19 RETURNING campo_valor", p) - quantos;

            var dts1 = new dataset.dts1();
            var dts4 = new dataset.dts4();
            dts4.titulos.Merge(sql_.RetornaDataSet("SELECT * FROM titulos WHERE empresa_id = @empresa AND record_id = ANY(@ids)",
                new Dictionary<string, object> { { "empresa", Empresa }, { "ids", dt_titulos.Rows.Cast<DataRow>().Select(r => Convert.ToInt32(r["record_id"])).ToArray() } }).Tables[0]);
            dts4.titulos.AcceptChanges();
            bool receber = (bool)dt_titulos.Rows[0]["posicao"];
            int sinal = receber ? 1 : -1;
            int historico = receber ? 2 : 3;

            foreach (var grupo in grupos)
            {
                int nrocomum = ++numero;
                double total = Math.Round(grupo.Sum(r => Convert.ToDouble(r["total"])), 2);
                Entrada(dts1.corrente, nrocomum, nrocomum, historico, Convert.ToInt32(combo_conta.SelectedValue), combo_conta.Text, sinal * total, true, 0, 0, 0);
                foreach (DataRow r in grupo)
                {
                    int titulo_id = Convert.ToInt32(r["record_id"]);
                    int pedido = Convert.ToInt32(r["pedido"]);
                    var partes = new List<Tuple<int, int, string, double>> { Tuple.Create(historico, Convert.ToInt32(r["auxiliar_conta"]), r["titular"].ToString(), -Convert.ToDouble(r["valor"])) };
                    if (Convert.ToDouble(r["juros"]) > 0) partes.Add(Tuple.Create(10, conta_juros, "JUROS", -Convert.ToDouble(r["juros"])));
                    if (Convert.ToDouble(r["desconto"]) > 0) partes.Add(Tuple.Create(11, conta_desconto, "DESCONTO", Convert.ToDouble(r["desconto"])));
                    foreach (var parte in partes)
                    {
                        Entrada(dts1.corrente, ++numero, nrocomum, parte.Item1, parte.Item2, parte.Item3, sinal * parte.Item4, false, titulo_id, (int)r["diversos_id"], pedido);
                        dts1.contrapartida.Rows.Add(null, Empresa, nrocomum, numero, nrocomum);
                        dts1.contrapartida.Rows.Add(null, Empresa, numero, nrocomum, nrocomum);
                    }
                    DataRow t = dts4.titulos.Select("record_id = " + titulo_id)[0];
                    t["saldo"] = Math.Round(Convert.ToDouble(t["saldo"]) - Convert.ToDouble(r["valor"]), 2);
                    t["baixas"] = Convert.ToInt32(t["baixas"]) + 1;
                }

                DataRow cx = Fi_03_01.NovaLinha(dts1.caixa_movimento);
                cx["empresa_id"] = Empresa; cx["caixa_id"] = caixa_id; cx["tipo"] = Convert.ToInt32(combo_forma_pagto.SelectedValue);
                cx["historico"] = historico; cx["data"] = data_baixa.Value.Date; cx["hora"] = DateTime.Now.ToString("HH:mm");
                cx["vencimento"] = data_baixa.Value.Date; cx["valor"] = total; cx["uso"] = 1; cx["status"] = true;
                cx["numero"] = nrocomum; cx["nrocomum"] = nrocomum; cx["parcela"] = 1; cx["parcelas"] = 1;
                cx["auxiliar"] = Convert.ToInt32(combo_conta.SelectedValue); cx["diversos_id"] = grupo.Key;
                cx["nome_conta"] = grupo.First()["titular"].ToString(); cx["cnpj_cic"] = grupo.First()["cnpj_cpf"].ToString();
                cx["complemento"] = (receber ? "RECEBIMENTO DE TÍTULOS " : "PAGAMENTO DE TÍTULOS ") + string.Join(", ", grupo.Select(r => r["titulo"].ToString()));
                dts1.caixa_movimento.Rows.Add(cx);
                foreach (DataRow c in dts1.corrente.Rows) if ((int)c["nrocomum"] == nrocomum) c["caixa_id"] = caixa_id;
            }

            var padrao = new sql_padrao1();
            var sqls = new List<string>();
            sqls.AddRange(padrao.UpdateCorrente(dts1.corrente));
            sqls.AddRange(padrao.UpdateContrapartida(dts1.contrapartida));
            sqls.AddRange(padrao.UpdateTitulos(dts4.titulos));
            sqls.AddRange(padrao.UpdateCaixaMovimento(dts1.caixa_movimento));
            return sqls;
        }

        private void Entrada(DataTable corrente, int numero, int nrocomum, int historico_id, int conta, string nome_conta, double valor, bool contra, int titulo, int diversos_id, int pedido)
        {
            DataRow r = Fi_03_01.NovaLinha(corrente);
            r["empresa_id"] = Empresa; r["numero"] = numero; r["nrocomum"] = nrocomum; r["data"] = data_baixa.Value.Date;
            r["lancamento"] = DateTime.Now; r["hora"] = DateTime.Now.ToString("HH:mm"); r["historico_id"] = historico_id;
            r["historico"] = historico_id == 2 ? "RECEBIMENTO" : historico_id == 3 ? "PAGAMENTO" : nome_conta;
            r["complemento"] = titulo > 0 ? "BAIXA DO TÍTULO " + dt_titulos.Select("record_id = " + titulo)[0]["titulo"] : "BAIXA DE TÍTULOS";
            r["valor"] = Math.Round(valor, 2); r["status"] = true; r["situacao"] = true; r["contra"] = contra;
            r["auxiliar_conta"] = conta; r["nome_conta"] = nome_conta; r["diversos_id"] = diversos_id;
            r["tipo"] = Convert.ToInt32(combo_forma_pagto.SelectedValue); r["pedido"] = pedido; r["titulo"] = titulo; r["baixa"] = 1;
            corrente.Rows.Add(r);
        }

        private void InitializeComponent()
        {
            label_Controles.Text = "CAIXA - BAIXA DE TÍTULOS";
            var topo = new Panel { Dock = DockStyle.Top, Height = 70, Name = "topo" };
            lbl_titular = new Label { Name = "lbl_titular", Location = new Point(10, 8), AutoSize = true, Font = new Font(Font, FontStyle.Bold),
                Text = varios_titulares ? "TÍTULOS DE MAIS DE UM TITULAR: UMA BAIXA POR TITULAR" : dt_titulos.Rows[0]["titular"].ToString() };
            var lbl1 = new Label { Text = "Data", Location = new Point(10, 40), AutoSize = true };
            data_baixa = new DateTimePicker { Name = "data_baixa", Location = new Point(50, 36), Width = 110, Format = DateTimePickerFormat.Short };
            var lbl2 = new Label { Text = "Conta", Location = new Point(175, 40), AutoSize = true };
            combo_conta = new ComboBox { Name = "combo_conta", Location = new Point(220, 36), Width = 220, DropDownStyle = ComboBoxStyle.DropDownList };
            var lbl3 = new Label { Text = "Forma", Location = new Point(455, 40), AutoSize = true };
            combo_forma_pagto = new ComboBox { Name = "combo_forma_pagto", Location = new Point(500, 36), Width = 180, DropDownStyle = ComboBoxStyle.DropDownList };
            topo.Controls.AddRange(new Control[] { lbl_titular, lbl1, data_baixa, lbl2, combo_conta, lbl3, combo_forma_pagto });
            grid_titulos = new DataGridView { Name = "grid_titulos", Dock = DockStyle.Fill, AllowUserToAddRows = false, AllowUserToDeleteRows = false, AutoGenerateColumns = false };
            foreach (var col in new[] { "titulo|Título", "titular|Titular", "vencimento|Vencimento", "saldo|Saldo", "valor|Valor a baixar", "juros|Juros", "desconto|Desconto", "total|Total" })
            {
                string[] c = col.Split('|');
                var coluna = new DataGridViewTextBoxColumn { Name = c[0], DataPropertyName = c[0], HeaderText = c[1], ReadOnly = !(c[0] == "valor" || c[0] == "juros" || c[0] == "desconto") };
                if (c[0] == "vencimento") coluna.DefaultCellStyle.Format = "d";
                else if (c[0] != "titulo" && c[0] != "titular") coluna.DefaultCellStyle.Format = "n2";
                grid_titulos.Columns.Add(coluna);
            }
            grid_titulos.DataSource = dt_titulos;
            grid_titulos.CellEndEdit += grid_titulos_CellEndEdit;
            var base_ = new Panel { Dock = DockStyle.Bottom, Height = 44, Name = "base_" };
            lbl_total = new Label { Name = "lbl_total", Location = new Point(10, 14), AutoSize = true, Font = new Font(Font, FontStyle.Bold) };
            btn_baixar = new Button { Name = "btn_baixar", Text = "Baixar", Location = new Point(580, 8), Size = new Size(100, 28) };
            btn_baixar.Click += btn_baixar_Click;
            base_.Controls.AddRange(new Control[] { lbl_total, btn_baixar });
            Controls.Add(grid_titulos);
            Controls.Add(base_);
            Controls.Add(topo);
            painelGradiente_Controles.SendToBack();
            grid_titulos.BringToFront();
            Load += Fi_02_20_Load;
            Name = "Fi_02_20";
            Text = "Baixa de títulos";
            StartPosition = FormStartPosition.CenterParent;
            ClientSize = new Size(700, 400);
        }
    }
}
