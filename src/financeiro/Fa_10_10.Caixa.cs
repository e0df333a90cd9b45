// Fa_10_10's own state and the members its handlers (Fa_10_10.cs) and the payment screens (Fa_10_11,
// Fa_10_11_1, Fa_11_00, Fi_02_02) call: the constructor, the registers of the day, pesquisa_pedido (load
// the order, its items, client, taxes and lock it for this machine), calcula_lancamentos (what is left to
// pay) and Finalizar, which writes the payments to caixa_movimento with their ledger postings
// (corrente + contrapartida) and releases the order.
using System;
using System.Collections.Generic;
using System.Data;
using System.Windows.Forms;
using Mestre.classes;
using Npgsql;

namespace financeiro
{
    public partial class Fa_10_10
    {
        /// <summary>The open cash desk.</summary>
        public static Fa_10_10 fa_10_10;

        /// <summary>
        /// Zero means no register is chosen: the register buttons and btn_trocar_caixa set it, and
        /// btn_finalizar_Click refuses to record payments while it is still zero.
        /// </summary>
        public int Caixa_id = 0;
        public int Empresa_id = Mestre.Properties.Settings.Default.SettingEmpresa;
        public string nome_caixa = "";
        public int cliente_id = 0;
        /// <summary>
        /// Sum of quantity × unit price of the live items, each rounded to cents before adding;
        /// freight, discount and taxes are kept apart in the fields below.
        /// </summary>
        public decimal Valor_pedido = 0;
        /// <summary>
        /// Sum of the amounts typed in the payment grid, rebuilt by calcula_lancamentos on each
        /// call.
        /// </summary>
        public decimal valor_caixa = 0;
        public decimal valor_frete = 0;
        public decimal valor_desconto = 0;
        public decimal valor_impostos = 0;
        /// <summary>
        /// Screen position captured when the form loads.
        /// </summary>
        public int local_x, local_y;
        /// <summary>The sellers of the order printed from the cash desk (read by the order print Fa_17_00).</summary>
        public string lista_vendedores = "";

        /// <summary>
        /// Both tables are replaced by new objects on each order loaded or cleared, not refilled,
        /// so references taken earlier keep the old rows.
        /// </summary>
        public DataTable dt_pedido = new DataTable();
        public DataTable dt_pedido_item = new DataTable();
        /// <summary>The payment types of the grid (tabelasitens 25) and the amount taken in each.</summary>
        public DataTable dt_pagamentos = new DataTable();
        /// <summary>The instalments entered, all types together (column tipo).</summary>
        public dataset.dts1.caixa_movimentoDataTable dt_caixa_movimento = new dataset.dts1.caixa_movimentoDataTable();
        /// <summary>
        /// Only its mensagens table is filled here, reloaded whole for the company on each order.
        /// </summary>
        public dataset.dts3 dts3 = new dataset.dts3();
        /// <summary>
        /// Settings kept under the key Fa_10_10; the print checkbox is read from its "imprimir"
        /// entry.
        /// </summary>
        public custom_settings config = new custom_settings("Fa_10_10");
        public nota.Calculos_Nota Calcular_Impostos = new nota.Calculos_Nota();

        private readonly comandos_sql sql = new comandos_sql();

        public Fa_10_10()
        {
            InitializeComponent();
            // The static field points at the most recently built instance, which the payment
            // screens reach through it.
            fa_10_10 = this;
            // Column order matters: carrega_pagamentos adds rows by position in exactly this
            // order.
            dt_pagamentos.Columns.Add("tipo", typeof(int));
            dt_pagamentos.Columns.Add("descricao", typeof(string));
            dt_pagamentos.Columns.Add("valor", typeof(double));
            dt_pagamentos.Columns.Add("nome_conta", typeof(string));
            dt_pagamentos.Columns.Add("auxiliar", typeof(int));
            dt_pagamentos.Columns.Add("cartao_", typeof(int));
            dt_pagamentos.Columns.Add("lanca", typeof(bool));
            // The grid shows dt_pagamentos through this binding, so grid edits land in these rows.
            movimentoBindingSource.DataSource = dt_pagamentos;
        }

        private Dictionary<string, object> Parametros(params object[] pares)
        {
            // Every parameter set carries @empresa; the arguments are name/value pairs, so
            // ("pedido", 7) adds @pedido = 7, and a later pair with the same name overwrites an
            // earlier one.
            var p = new Dictionary<string, object> { { "empresa", Empresa_id } };
            for (int i = 0; i < pares.Length; i += 2) p[(string)pares[i]] = pares[i + 1];
            return p;
        }

        private void Fa_10_10_Load(object sender, EventArgs e)
        {
            local_x = Location.X;
            local_y = Location.Y;
            // The setting is stored as text, so only the exact string "True" ticks the box.
            ck_imprimir.Checked = config.Ler("imprimir") == "True";
            // Registers are loaded before payment types; neither needs an order to be loaded.
            carrega_caixas();
            carrega_pagamentos();
        }

        /// <summary>
        /// One button per register of the company for the chosen day: its tag is the register's id when it is
        /// open, "fechado" when it was closed, "nao_aberto" when it was not opened that day.
        /// </summary>
        public void carrega_caixas()
        {
            group_caixas.Controls.Clear();
            // One button per distinct register name, even if the name has several rows across
            // days.
            DataTable nomes = sql.RetornaDataSet("SELECT DISTINCT descricao FROM caixa WHERE empresa_id = @empresa ORDER BY descricao", Parametros()).Tables[0];
            for (int i = 0; i < nomes.Rows.Count; i++)
            {
                string nome = nomes.Rows[i]["descricao"].ToString();
                // Newest row first by record_id, so when a register was opened more than once that
                // day, the last opening decides its state.
                DataTable dia = sql.RetornaDataSet("SELECT record_id, status FROM caixa WHERE empresa_id = @empresa AND descricao = @descricao AND abertura_dia = @dia ORDER BY record_id DESC",
                    Parametros("descricao", nome, "dia", date_caixa.Value.Date)).Tables[0];
                // Buttons are stacked 32 pixels apart: the third (i = 2) sits at y = 84.
                var botao = new Meus_Controles.BotaoGrad2 { Name = "btn_caixa" + i, Text = nome, Location = new System.Drawing.Point(8, 20 + i * 32), Size = new System.Drawing.Size(144, 28) };
                // No row for the day means not opened; a false status means closed; otherwise the
                // tag holds the register's id as an int.
                if (dia.Rows.Count == 0) botao.Tag = "nao_aberto";
                else if (!(bool)dia.Rows[0]["status"]) botao.Tag = "fechado";
                else botao.Tag = Convert.ToInt32(dia.Rows[0]["record_id"]);
                // Every button shares one handler, so the Tag and Text set here are all that tell
                // the registers apart.
                botao.Click += btn_caixa_Click;
                group_caixas.Controls.Add(botao);
            }
        }

        private void date_caixa_ValueChanged(object sender, EventArgs e)
        {
            // Changing the day rebuilds every button, since each tag depends on that day's rows.
            carrega_caixas();
        }

        private void btn_trocar_caixa_Click(object sender, EventArgs e)
        {
            // Dropping the chosen register puts Caixa_id back to zero, so finishing is refused
            // until another register is picked from the re-enabled group.
            Caixa_id = 0;
            nome_caixa = "";
            btn_trocar_caixa.Enabled = false;
            group_caixas.Enabled = true;
            label_controles2.Text = "Sem caixa selecionado!";
        }

        /// <summary>The grid's rows: every payment type of tabelasitens 25, with nothing taken yet.</summary>
        private void carrega_pagamentos()
        {
            // Clearing rather than rebuilding the table keeps the grid's binding and columns
            // intact.
            dt_pagamentos.Rows.Clear();
            DataTable tipos = sql.RetornaDataSet("SELECT item, descricao FROM tabelasitens WHERE tabela_id = 25 ORDER BY item").Tables[0];
            foreach (DataRow t in tipos.Rows)
                dt_pagamentos.Rows.Add(Convert.ToInt32(t["item"]), t["descricao"], 0d, "", 0, 0, false);
            // Marks the fresh rows as unchanged, so later edits are the only pending changes.
            dt_pagamentos.AcceptChanges();
            // Instalments entered for a previous order are dropped together with the amounts.
            dt_caixa_movimento.Clear();
        }

        /// <summary>
        /// Loads the order typed in txt_pedido: the order, its live items, the client, the totals and taxes; shows
        /// its situation and, when it is open here, marks it in use by this machine. An unknown number clears the
        /// screen with a message.
        /// </summary>
        public void pesquisa_pedido()
        {
            string numero_texto = txt_pedido.Text.Trim();
            if (numero_texto == "") return;
            // Typing the number already loaded does nothing, which keeps the payments entered so
            // far and this machine's lock.
            if (dt_pedido.Rows.Count > 0 && dt_pedido.Rows[0]["pedido"].ToString() == numero_texto) return;

            // Releases the lock on the order being left before another is looked up.
            LiberaPedido();
            int numero;
            // Text that is not a number goes straight to the not-found path without querying.
            DataTable pedido = int.TryParse(numero_texto, out numero)
                ? sql.RetornaDataSet("SELECT * FROM pedido WHERE empresa_id = @empresa AND uso = 1 AND pedido = @pedido", Parametros("pedido", numero)).Tables[0]
                : new DataTable();
            if (pedido.Rows.Count == 0)
            {
                Limpa();
                MessageBox.Show("Pedido não encontrado!", "Atenção!", MessageBoxButtons.OK, MessageBoxIcon.Information);
                return;
            }
            dt_pedido = pedido;
            DataRow p = dt_pedido.Rows[0];
            // Only live items (uso = 1 and status true) are loaded, and only these count toward
            // the totals.
            dt_pedido_item = sql.RetornaDataSet("SELECT * FROM pedido_item WHERE empresa_id = @empresa AND uso = 1 AND status = true AND pedido = @pedido ORDER BY item",
                Parametros("pedido", numero)).Tables[0];
            dts3.mensagens.Clear();
            // Merging with MissingSchemaAction.Add brings in any column the query returns that the
            // typed table lacks.
            dts3.mensagens.Merge(sql.RetornaDataSet("SELECT * FROM mensagens WHERE empresa_id = @empresa", Parametros()).Tables[0], true, MissingSchemaAction.Add);

            cliente_id = Convert.ToInt32(p["cliente_id"]);
            DataTable cliente = sql.RetornaDataSet("SELECT nome, cgc_cic FROM diversos WHERE record_id = @cliente", Parametros("cliente", cliente_id)).Tables[0];
            txtClienteNome.Text = cliente.Rows.Count > 0 ? cliente.Rows[0]["nome"].ToString().Trim() : "";
            // The document number written on the order wins; the client's record is the fallback,
            // and an empty string is used when neither exists.
            txtCgcCic.Text = p["cgc_cic"].ToString().Trim() != "" ? p["cgc_cic"].ToString().Trim()
                : cliente.Rows.Count > 0 ? cliente.Rows[0]["cgc_cic"].ToString().Trim() : "";

            // Totals are reset before the loop because the items are added onto them.
            Valor_pedido = valor_frete = valor_desconto = valor_impostos = 0;
            foreach (DataRow item in dt_pedido_item.Rows)
            {
                // Each line is rounded before summing with .NET's default to-even rounding: 3 ×
                // 1.335 = 4.005 becomes 4.00, not 4.01.
                Valor_pedido += Math.Round(Convert.ToDecimal(item["quantidade"]) * Convert.ToDecimal(item["unitario"]), 2);
                valor_desconto += Convert.ToDecimal(item["desconto"]);
                valor_frete += Convert.ToDecimal(item["frete"]);
            }
            lbl_itens.Text = dt_pedido_item.Rows.Count.ToString();

            // Checks run in order: a budget (tipo 2) first, then any cash movement with nrocomum
            // other than -1, then a lock held by another machine; only an order passing all three
            // is shown as ABERTO.
            if (Convert.ToInt32(p["tipo"]) == 2)
                btn_situacao.Text = "ORÇAMENTO";
            else if (sql.RetornaScalar("SELECT count(*) FROM caixa_movimento WHERE empresa_id = @empresa AND uso = 1 AND pedido = @pedido AND nrocomum <> -1", Parametros("pedido", numero)) > 0)
                btn_situacao.Text = "FINANCEIRO FECHADO";
            else if ((bool)p["em_uso"] && p["nome_maquina_uso"].ToString().Trim() != Environment.MachineName.Trim())
                btn_situacao.Text = "PEDIDO EM USO";
            else
            {
                btn_situacao.Text = "ABERTO";
                // Only the ABERTO case claims the order for this machine, which is the state
                // LiberaPedido checks before releasing it.
                sql.RetornaUpdate("UPDATE pedido SET em_uso = true, nome_maquina_uso = @maquina WHERE empresa_id = @empresa AND uso = 1 AND pedido = @pedido",
                    Parametros("maquina", Environment.MachineName, "pedido", numero));
            }

            // Resets the payments and instalments for the newly loaded order before taxes are
            // calculated.
            carrega_pagamentos();
            calculaImpostos();
        }

        /// <summary>Releases the lock this machine holds on the loaded order (as closing the screen does).</summary>
        private void LiberaPedido()
        {
            // Nothing is released unless the loaded order is shown as ABERTO, which is the only
            // state in which this machine locked it.
            if (dt_pedido.Rows.Count == 0 || btn_situacao.Text != "ABERTO") return;
            // The machine-name condition leaves untouched a lock another machine holds.
            sql.RetornaUpdate("UPDATE pedido SET em_uso = false WHERE empresa_id = @empresa AND uso = 1 AND pedido = @pedido AND nome_maquina_uso = @maquina",
                Parametros("pedido", dt_pedido.Rows[0]["pedido"], "maquina", Environment.MachineName));
        }

        private void Limpa()
        {
            dt_pedido = new DataTable();
            dt_pedido_item = new DataTable();
            cliente_id = 0;
            Valor_pedido = valor_frete = valor_desconto = valor_impostos = valor_caixa = 0;
            // Emptying the situation text also makes a later LiberaPedido do nothing.
            txtCgcCic.Text = txtClienteNome.Text = btn_situacao.Text = "";
            lbl_itens.Text = "0";
            carrega_pagamentos();
            // lblTotal must hold parseable text, since calcula_lancamentos parses it.
            lblValorTotal.Text = lblFrete.Text = lblDesconto.Text = lblTotal.Text = lblValorDiferenca.Text = 0m.ToString("n2");
        }

        /// <summary>Adds up the payments of the grid (valor_caixa) and shows what is left of the total to pay.</summary>
        public void calcula_lancamentos()
        {
            // Commits a cell still being edited, so an amount typed but not yet confirmed is
            // counted.
            grid_pagamentos.EndEdit();
            valor_caixa = 0;
            // Empty or null cells are skipped; the others are rounded to cents one by one before
            // adding.
            foreach (DataGridViewRow r in grid_pagamentos.Rows)
                if (r.Cells["valor"].Value != null && r.Cells["valor"].Value != DBNull.Value)
                    valor_caixa += Math.Round(Convert.ToDecimal(r.Cells["valor"].Value), 2);
            // Total and payments go through the same culture's "n2" text, so with a total of
            // 150.00 and payments of 100 and 50.004, the difference is 150.00 − 150.00 = 0.00.
            lblValorDiferenca.Text = (decimal.Parse(lblTotal.Text) - valor_caixa).ToString("n2");
        }

        private void btn_finalizar_Click(object sender, EventArgs e)
        {
            if (dt_pedido.Rows.Count == 0)
            {
                MessageBox.Show("Informe o pedido!", "Atenção!", MessageBoxButtons.OK, MessageBoxIcon.Information);
                return;
            }
            if (btn_situacao.Text != "ABERTO")
            {
                // Any situation other than ABERTO is handed to the situation button's handler
                // instead of recording anything.
                btn_situacao_Click(sender, e);
                return;
            }
            if (Caixa_id == 0)
            {
                MessageBox.Show("Selecione um caixa aberto!", "Atenção!", MessageBoxButtons.OK, MessageBoxIcon.Information);
                return;
            }
            // Recomputed here so the check below uses the grid as it is now.
            calcula_lancamentos();
            // The payments must match the total exactly, to the cent.
            if (decimal.Parse(lblValorDiferenca.Text) != 0)
            {
                MessageBox.Show("A soma dos pagamentos (" + valor_caixa.ToString("n2") + ") não confere com o total do pedido (" + lblTotal.Text + ")!", "Atenção!",
                    MessageBoxButtons.OK, MessageBoxIcon.Information);
                return;
            }
            // If Grava throws, the exception skips the two lines after it, and disposing the
            // uncommitted transaction rolls back every insert.
            Grava();
            btn_situacao.Text = "FINANCEIRO FECHADO";
            MessageBox.Show("Financeiro do pedido " + txt_pedido.Text.Trim() + " gravado!", "Atenção!", MessageBoxButtons.OK, MessageBoxIcon.Information);
        }

        /// <summary>
        /// In one transaction: for each payment type taken, one ledger posting (the type's account debited, the
        /// sales account of parameter 25 credited, numbers from the counter of parameter 19) when the type is
        /// posted at once (lanca), and its instalments in caixa_movimento on the chosen register; then the order
        /// is released and its register recorded.
        /// </summary>
        private void Grava()
        {
            // One timestamp for the whole write, so every row gets the same date and hour.
            int pedido = Convert.ToInt32(dt_pedido.Rows[0]["pedido"]);
            DateTime agora = DateTime.Now;
            using (NpgsqlConnection con = comandos_sql.AbreConexao())
            using (NpgsqlTransaction tr = con.BeginTransaction())
            {
                // Runs each statement on the same connection and transaction; null values are sent
                // as DBNull.
                Func<string, Dictionary<string, object>, object> executa = (texto, p) =>
                {
                    using (var cmd = new NpgsqlCommand(texto, con, tr))
                    {
                        foreach (var par in p) cmd.Parameters.AddWithValue(par.Key, par.Value ?? DBNull.Value);
                        return cmd.ExecuteScalar();
                    }
                };
                // FOR UPDATE locks the counter row until commit, so another cash desk finishing at
                // the same time waits rather than taking the same numbers.
                int numero = Convert.ToInt32(executa("SELECT campo_valor FROM empresa_parametro WHERE empresa_id = @empresa AND item = 19 FOR UPDATE", Parametros()));
                int conta_vendas = Convert.ToInt32(executa("SELECT campo_valor FROM empresa_parametro WHERE empresa_id = @empresa AND item = 25", Parametros()));
                string complemento = "PEDIDO " + pedido;

                foreach (DataGridViewRow g in grid_pagamentos.Rows)
                {
                    // A missing amount counts as zero, and the next line skips zero or negative
                    // amounts.
                    decimal valor = g.Cells["valor"].Value == null || g.Cells["valor"].Value == DBNull.Value ? 0 : Math.Round(Convert.ToDecimal(g.Cells["valor"].Value), 2);
                    if (valor <= 0) continue;
                    int tipo_pagto = Convert.ToInt32(g.Cells["tipo"].Value);
                    int conta = g.Cells["auxiliar"].Value == null || g.Cells["auxiliar"].Value == DBNull.Value ? 0 : Convert.ToInt32(g.Cells["auxiliar"].Value);
                    int nrocomum = 0;
                    // Only a lanca cell holding true gets a ledger posting; otherwise nrocomum
                    // stays 0 and the instalments are written with that 0.
                    if (g.Cells["lanca"].Value is bool && (bool)g.Cells["lanca"].Value)
                    {
                        // With the counter at 100, nrocomum is 101 and the two postings below take
                        // numbers 101 and 102.
                        nrocomum = numero + 1;
                        string historico = g.Cells["descricao"].Value.ToString();
                        // The first side puts the amount on the payment type's account; the second
                        // puts the negated amount on the sales account, marked contra and tied to
                        // the client.
                        foreach (var lado in new[] { new { conta, valor, contra = false, diversos = 0 }, new { conta = conta_vendas, valor = -valor, contra = true, diversos = cliente_id } })
                        {
                            numero++;
                            executa("INSERT INTO corrente (empresa_id, numero, nrocomum, data, hora, historico_id, historico, complemento, valor, contra, caixa_id, auxiliar_conta, nome_conta, diversos_id, tipo, pedido) " +
                                "VALUES (@empresa, @numero, @nrocomum, @data, @hora, 1, @historico, @complemento, @valor, @contra, @caixa, @conta, " +
                                "(SELECT descricao FROM contas WHERE empresa_id = @empresa AND auxiliar = @conta), @diversos, @tipo, @pedido)",
                                Parametros("numero", numero, "nrocomum", nrocomum, "data", agora.Date, "hora", agora.ToString("HH:mm"), "historico", historico, "complemento", complemento,
                                    "valor", (double)lado.valor, "contra", lado.contra, "caixa", Caixa_id, "conta", lado.conta, "diversos", lado.diversos, "tipo", tipo_pagto, "pedido", pedido));
                        }
                        // Links the two postings to each other in both directions: with nrocomum
                        // 101, the rows are (101, 102) and (102, 101).
                        executa("INSERT INTO contrapartida (empresa_id, conta, contra, nrocomum) VALUES (@empresa, @a, @b, @nrocomum), (@empresa, @b, @a, @nrocomum)",
                            Parametros("a", nrocomum, "b", nrocomum + 1, "nrocomum", nrocomum));
                    }

                    // Only the instalments of this payment type, in instalment order; a type with
                    // no instalments entered writes no cash movement.
                    foreach (DataRow m in dt_caixa_movimento.Select("tipo = " + tipo_pagto, "parcela"))
                    {
                        executa("INSERT INTO caixa_movimento (empresa_id, caixa_id, tipo, historico, data, hora, vencimento, valor, pedido, uso, status, numero, nrocomum, " +
                            "parcela, parcelas, auxiliar, diversos_id, nome_conta, cnpj_cic, complemento, banco, agencia, conta, cheque, operadora_cartao, operadora_nome_cartao) " +
                            "VALUES (@empresa, @caixa, @tipo, 1, @data, @hora, @vencimento, @valor, @pedido, 1, false, @nrocomum, @nrocomum, @parcela, @parcelas, @conta, @cliente, " +
                            "@nome_conta, @cnpj, @complemento, @banco, @agencia, @conta_banco, @cheque, @operadora, @operadora_nome)",
                            Parametros("caixa", Caixa_id, "tipo", tipo_pagto, "data", agora, "hora", agora.ToString("HH:mm"),
                                "vencimento", m["vencimento"] == DBNull.Value ? agora.Date : Convert.ToDateTime(m["vencimento"]).Date,
                                "valor", Math.Round(Convert.ToDouble(m["valor"]), 2), "pedido", pedido, "nrocomum", nrocomum,
                                "parcela", m["parcela"] == DBNull.Value ? 1 : m["parcela"], "parcelas", m["parcelas"] == DBNull.Value ? 1 : m["parcelas"],
                                "conta", conta, "cliente", cliente_id, "nome_conta", g.Cells["nome_conta"].Value?.ToString() ?? "", "cnpj", txtCgcCic.Text.Trim(),
                                "complemento", m["complemento"] == DBNull.Value || m["complemento"].ToString() == "" ? complemento : m["complemento"],
                                "banco", m["banco"].ToString(), "agencia", m["agencia"].ToString(), "conta_banco", m["conta"].ToString(), "cheque", m["cheque"].ToString(),
                                "operadora", m["operadora_cartao"] == DBNull.Value ? 0 : m["operadora_cartao"], "operadora_nome", m["operadora_nome_cartao"].ToString()));
                    }
                }
                // Stores the last number used; when nothing was posted, the value read is written
                // back unchanged.
                executa("UPDATE empresa_parametro SET campo_valor = @numero WHERE empresa_id = @empresa AND item = 19", Parametros("numero", numero));
                // Records the register on the order and clears its in-use flag in the same
                // transaction as the payments.
                executa("UPDATE pedido SET caixa = @caixa, em_uso = false, nome_maquina_uso = @maquina WHERE empresa_id = @empresa AND uso = 1 AND pedido = @pedido",
                    Parametros("caixa", Caixa_id, "maquina", Environment.MachineName, "pedido", pedido));
                tr.Commit();
            }
        }
    }
}
