/*
 * Drives a payment form: PegaForma turns a numeric payment code into its label and reshapes the
 * window for that mode, and the rest of the code runs the matching workflows. The workflows are
 * picking a default installment mode from company parameter 67, listing payment plans filtered by
 * value rules, collecting cheque rows typed or captured into dts1.caixa_movimento, and a PIX flow.
 * bg1_DoWork loads parameters 38, 67 and 109 plus the rules into dtRegraFormas, and MontaPlanos
 * and VerificaPlanoPadrao read them afterwards. For PIX, key or value changes regenerate the
 * charge through GerarPix. btnConsultarPagamento_Click starts a countdown that timerPagtoPix_Tick
 * polls, and a confirmed payment calls btnSalvar_Click.
 */
using estoque;
using Mestre.classes;
using Mestre.classes.Banco;
using Meus_Controles;
using Npgsql;
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Data;
using System.Drawing;
using System.Linq;
using System.Windows.Forms;

namespace financeiro
{
    public partial class Fi_26_00 : Form_pai2
    {
        /// <summary>
        /// Returns the display label for a payment code and, for some codes, also resizes or
        /// reconfigures the form, so calling it has side effects beyond the return value. Codes
        /// without a case (for example 26 to 29, or 0) return an empty string and leave the form
        /// untouched.
        /// </summary>
        public string PegaForma(int forma)
        {

            switch (forma)
            {
                case 1:
                    this.Size = new Size(493, 246);
                    return "DINHEIRO";
                case 2:
                    return "CARTÃO DÉBITO";
                case 3:
                    return "CARTÃO CRÉDITO";
                case 4:
                    return "CHEQUE";
                case 5:
                    return "CREDIÁRIO";
                case 6:
                    return "BOLETOS BANCÁRIOS";
                case 7:
                    return "TICKETS";
                case 8:
                    return "DUPLICATAS";
                case 9:
                    return "FINANCIAMENTOS";
                case 10:
                    return "CHEQUE TERCEIROS";
                case 11:
                    TelaPadraoSispag();
                    // TED is only accepted from 3000 up. For a ValorPedido of 2500.00, the warning
                    // is shown and the form is closed, yet execution continues, the size is still
                    // set and "TED-SISPAG" is still returned.
                    if (ValorPedido < 3000)
                    {
                        MessageBox.Show("Segundo as normas do Banco Central, para emitir um TED(Transferência Eletrônica Disponível) é necessário que o valor seja maior ou igual a R$3000,00. Valor do seu pedido: R$" + ValorPedido.ToString("n2") + ".\nPortanto nesse caso é recomendável a emissão de um DOC(Documento de Crédito).",
                        "Valor muito baixo para uma TED!", MessageBoxButtons.OK, MessageBoxIcon.Warning);
                        this.Close();
                    }
                    this.Size = new Size(493, 210);
                    return "TED-SISPAG";
                case 12:
                    return "TEF";
                case 13:
                    return "CONSULTA CHEQUE";
                case 14:
                    TelaPadraoSispag();
                    this.Size = new Size(493, 210);
                    return "CRÉDITO EM CONTA";
                case 15:
                    TelaPadraoSispag();
                    this.Size = new Size(493, 210);
                    return "CHEQUE OP(SISPAG)";
                case 16:
                    TelaPadraoSispag();
                    // This is the mirror of the TED check: DOC is only accepted below 3000, so
                    // 3000.00 exactly is rejected here while TED accepts it.
                    if (ValorPedido >=3000)
                    {
                        MessageBox.Show("Segundo as normas do Banco Central, para emitir um DOC(Documento de Crédito) é necessário que o valor seja menor que R$3000,00. Valor do seu pedido: R$" + ValorPedido.ToString("n2") + ".\nPortanto nesse caso é recomendável a emissão de um TED(Transferência Eletrônica Disponível).", 
                        "Valor muito alto para um DOC!", MessageBoxButtons.OK, MessageBoxIcon.Warning);
                        this.Close();
                    }
                    this.Size = new Size(493, 210);
                    return "DOC(SISPAG)";
                case 17:
                    return "TITULOS COBRANÇA(SISPAG)";
                case 18:
                    return "REQUISIÇÃO";
                case 19:
                    this.Size = new Size(493, 246);
                    return "TRANSFERÊNCIA ELETRÔNICA";
                case 20: return "DÉBITO EM CONTA";
                case 21:
                    this.Size = new Size(493, 246);
                    return "VALE ALIMENTAÇÃO";
                case 22:
                    this.Size = new Size(493, 246);
                    return "VALE REFEIÇÃO";
                case 23:
                    this.Size = new Size(493, 246);
                    return "VALE PRESENTE";
                case 24:
                    this.Size = new Size(493, 246);
                    return "VALE COMBUSTÍVEL";
                case 25:
                    return "OUTROS";
                case 30:
                    // PIX mode makes the window tall enough for the QR panel. It moves pnPix up to
                    // where the installments panel sits and hides the installment grid, label and
                    // generate button so only PIX controls remain.
                    this.Size = new Size(493, 650);
                    pnPix.Left = (this.Width / 2) - (picQrcode.Width / 2);
                    pnPix.Top = pnParcelas.Top + 10;
                    pnPix.Visible = true;
                    label15.Visible = false;
                    pnParcelas.Visible = false;
                    grid31.Visible = false;
                    btnGerar.Visible = false;
                    return "PIX";
                case 31:
                    this.Size = new Size(493, 246);
                    return "DEPÓSITO BANCÁRIO";
                case 32:
                    this.Size = new Size(493, 246);
                    return "CASHBACK";
                default:
                    return "";

            }
        }

        /// <summary>
        /// Sets the initial installment mode from company parameter item 67: campo_valor selects
        /// the mode and campo_string supplies the interval or fixed day. row[0] is read without a
        /// length check, so item 67 must already be in dts3.empresa_parametro; bg1_DoWork loads it.
        /// dsPlanos is expected to be filled by MontaPlanos before this runs, because mode 1
        /// depends on its row count.
        /// </summary>
        private void VerificaPlanoPadrao()
        {
            DataRow[] row = dts3.empresa_parametro.Select("item = 67");
            // When no payment plans exist at all, the fixed-day mode is forced and the plan
            // controls are disabled, whatever item 67 says.
            if (dts4.planos_pagamento.Rows.Count > 0)
            {
                // Mode 1 prefers a plan. If no plan survived the filtering in MontaPlanos, it
                // falls back to interval installments and locks the plan choice; otherwise it
                // selects the plan radio.
                if (Convert.ToInt32(row[0]["campo_valor"]) == 1)
                {
                    if (dsPlanos.Rows.Count == 0)
                    {
                        radioParcelas.Checked = true;
                        txtIntervalo.Text = row[0]["campo_string"].ToString();
                        txtCondicao.Focus();
                        txtCondicao.SelectAll();
                        radioPlano.Enabled = false;
                        comboPlano.Enabled = false;
                    }
                    else
                    {
                        radioPlano.Checked = true;
                        comboPlano.Focus();
                    }
                }
                else if (Convert.ToInt32(row[0]["campo_valor"]) == 2)
                {
                    radioParcelas.Checked = true;
                    txtIntervalo.Text = row[0]["campo_string"].ToString();
                    txtCondicao.Focus();
                    txtCondicao.SelectAll();
                }
                else if (Convert.ToInt32(row[0]["campo_valor"]) == 3)
                {
                    radioDiaFixo.Checked = true;
                    txtDiaFixo.Text = row[0]["campo_string"].ToString();
                    txtParcelas_dia.Focus();
                    txtParcelas_dia.SelectAll();
                }
                else
                {
                    radioDiaFixo.Checked = true;
                    txtDiaFixo.Text = row[0]["campo_string"].ToString();
                    txtParcelas_dia.Focus();
                    txtParcelas_dia.SelectAll();
                }
            }
            else
            {
                radioDiaFixo.Checked = true;
                txtDiaFixo.Text = row[0]["campo_string"].ToString();
                radioPlano.Enabled = false;
                comboPlano.Enabled = false;
            }

        }

        /// <summary>
        /// Enables only the inputs that belong to the selected radio: plan combo, interval fields
        /// or fixed-day fields. In every branch the start date is disabled and ckInicio is
        /// unchecked, so a custom start date never carries over after a mode switch.
        /// </summary>
        private void radioDiaFixo_Click(object sender, EventArgs e)
        {
            if (radioPlano.Checked)
            {
                // While a rule is in force (usando_regra), the plan combo stays locked even in
                // plan mode.
                if (usando_regra)
                {
                    comboPlano.Enabled = false;
                }
                else comboPlano.Enabled = true;
                txtCondicao.Enabled = false;
                txtIntervalo.Enabled = false;
                dateInicio.Enabled = false;
                ckInicio.Checked = false;
                txtDiaFixo.Enabled = false;
                txtParcelas_dia.Enabled = false;
            }
            else if (radioParcelas.Checked)
            {
                comboPlano.Enabled = false;
                txtCondicao.Enabled = true;
                txtIntervalo.Enabled = true;
                dateInicio.Enabled = false;
                ckInicio.Checked = false;
                txtDiaFixo.Enabled = false;
                txtParcelas_dia.Enabled = false;
            }
            else if (radioDiaFixo.Checked)
            {
                comboPlano.Enabled = false;
                txtCondicao.Enabled = false;
                txtIntervalo.Enabled = false;
                dateInicio.Enabled = false;
                ckInicio.Checked = false;
                txtDiaFixo.Enabled = true;
                txtParcelas_dia.Enabled = true;
            }
        }



        /// <summary>
        /// Discards all entered cheque rows and resets both the accumulated amount and the value
        /// box.
        /// </summary>
        private void btnLimpar_Click(object sender, EventArgs e)
        {
            lancado = 0.00;
            dts1.caixa_movimento.Clear();
            txtValor.Text = "0,00";
        }

        /// <summary>
        /// Builds dsPlanos from the loaded plans. For each plan, it joins the "dias" of every
        /// condition whose plano_id matches the plan's record_id, then drops the leading slash:
        /// conditions 30, 60 and 90 produce "/30/60/90", which becomes "30/60/90". Plans with no
        /// conditions are skipped. Rows are appended, and dsPlanos is not cleared here.
        /// </summary>
        private void MontaPlanos()
        {
            string parcelas = "";
            int plano = 0;
            for (int i = 0; i < dts4.planos_pagamento.Rows.Count; i++)
            {
                parcelas = "";
                for (int x = 0; x < dts4.planos_condicoes.Rows.Count; x++)
                {
                    if (dts4.planos_pagamento.Rows[i]["record_id"].ToString().Trim() == dts4.planos_condicoes.Rows[x]["plano_id"].ToString().Trim())
                    {
                        parcelas = parcelas + "/" + dts4.planos_condicoes.Rows[x]["dias"].ToString();
                        // plano keeps the value from the last matching condition. It is not reset
                        // between plans, but it is only used when parcelas is non-empty, and in
                        // that case it was set for the current plan.
                        plano = (short)dts4.planos_condicoes.Rows[x]["plano"];
                    }
                }
                // Once value rules exist, a plan is listed only if a rule has exactly the same day
                // string and the current value lies in that rule's inclusive range. For example,
                // "30/60" with rule 100 to 1000 and value 500.00 is listed, while value 1500.00
                // drops it. Without rules, every plan with conditions is listed.
                if (dtRegraFormas.Rows.Count > 0)
                {
                    if (!string.IsNullOrEmpty(parcelas))
                    {
                        // Only the first rule matching the day string is checked. Any other rules
                        // with the same string, even with different ranges, are ignored.
                        DataRow[] row = dtRegraFormas.Select("forma_pagto = '" + parcelas.Substring(1) + "'");
                        if (row.Length > 0)
                        {
                            decimal VALOR = Convert.ToDecimal(txtValor.Text);
                            decimal VALOR_INICIO = Convert.ToDecimal(row[0]["valor_inicial"]);
                            decimal VALOR_FIM = Convert.ToDecimal(row[0]["valor_final"]);
                            if (VALOR >= VALOR_INICIO && VALOR <= VALOR_FIM)
                            {
                                DataRow dr = dsPlanos.NewRow();
                                dr["plano"] = plano;
                                dr["parcelas"] = parcelas.Substring(1);
                                dr["record_id"] = dts4.planos_pagamento.Rows[i]["record_id"];
                                dsPlanos.Rows.Add(dr);
                            }
                        }
                    }
                }
                else
                {
                    if (!string.IsNullOrEmpty(parcelas))
                    {
                        DataRow dr = dsPlanos.NewRow();
                        dr["plano"] = plano;
                        dr["parcelas"] = parcelas.Substring(1);
                        dr["record_id"] = dts4.planos_pagamento.Rows[i]["record_id"];
                        dsPlanos.Rows.Add(dr);
                    }
                }
            }
        }

        /// <summary>
        /// Adds one cheque as a movement row. The installment number is the current row count plus
        /// one, the due date is today, and the row is marked tipo 4 with code "CHEQUE". Values of
        /// zero or below are refused with a message.
        /// </summary>
        private void btnAddParcela_Click(object sender, EventArgs e)
        {
            if (Convert.ToDouble(txtValor.Text) > 0)
            {
                dataset.dts1.caixa_movimentoRow row = dts1.caixa_movimento.Newcaixa_movimentoRow();
                row["parcela"] = dts1.caixa_movimento.Rows.Count + 1;
                row["cnpj_cic"] = "";
                row["banco"] = txtBanco.Text;
                row["agencia"] = txtAgencia.Text;
                row["conta"] = txtConta.Text;
                row["cheque"] = txtCheque.Text;
                row["vencimento"] = DateTime.Now.Date.ToString("dd/MM/yyyy");
                row["linha_digitavel"] = "";
                row["valor"] = txtValor.Text;
                row["tipo"] = 4;
                row["codigo_barra"] = "CHEQUE";
                row["nota"] = "0";
                dts1.caixa_movimento.Rows.Add(row);
            }
            else
            {
                MessageBox.Show("O valor do cheque não pode ser zero!", "Atenção!", MessageBoxButtons.OK, MessageBoxIcon.Information);
            }

        }

        private void btnLimpaCheque_Click(object sender, EventArgs e)
        {

            txtBanco.Clear();
            txtAgencia.Clear();
            txtConta.Clear();
            txtCheque.Clear();
            txtBanco.Focus();
        }

        /// <summary>
        /// Copies the typed bank, branch and account into every cheque row and numbers the cheques
        /// in sequence from the typed number. With 1001 typed and three rows, the rows get 1001,
        /// 1002 and 1003. A field that is empty or holds only '_' mask placeholders is stored as 0.
        /// </summary>
        private void btn_dados_cheque_Click(object sender, EventArgs e)
        {
            int CHEQUE = txtCheque.Text.Trim('_').Length == 0 ? 0 : Convert.ToInt32(txtCheque.Text);
            string BANCO = txtBanco.Text.Trim('_').Length == 0 ? "0" : txtBanco.Text;
            string AGENCIA = txtAgencia.Text.Trim('_').Length == 0 ? "0" : txtAgencia.Text;
            string CONTA = txtConta.Text.Trim('_').Length == 0 ? "0" : txtConta.Text;

            for (int i = 0; i < dts1.caixa_movimento.Rows.Count; i++)
            {
                dts1.caixa_movimento.Rows[i]["banco"] = BANCO;
                dts1.caixa_movimento.Rows[i]["agencia"] = AGENCIA;
                dts1.caixa_movimento.Rows[i]["conta"] = CONTA;
                dts1.caixa_movimento.Rows[i]["cheque"] = CHEQUE;
                CHEQUE = CHEQUE + 1;
            }
        }

        /// <summary>
        /// Entering the bank field starts a fresh capture buffer, so keystrokes from earlier input
        /// are not mixed into the next reading.
        /// </summary>
        private void txtBanco_Enter(object sender, EventArgs e)
        {
            cheque_capturado = "";
            btn_dados_cheque.Enabled = true;
        }

        /// <summary>
        /// Accumulates every key into cheque_capturado, moving focus to the form on each key. When
        /// exactly 35 characters have arrived, fixed slices are used: characters 1 to 3 for the
        /// bank, 4 to 7 for the branch, 13 to 18 for the cheque number and 22 to 31 for the
        /// account. A cheque row is then added and the fields are cleared.
        /// </summary>
        private void txtBanco_KeyPress(object sender, KeyPressEventArgs e)
        {
            this.Focus();
            cheque_capturado += e.KeyChar.ToString();
            if (cheque_capturado.Length == 35)
            {
                txtBanco.Text = cheque_capturado.Substring(1, 3);
                txtAgencia.Text = cheque_capturado.Substring(4, 4);
                txtConta.Text = cheque_capturado.Substring(22, 10);
                txtCheque.Text = cheque_capturado.Substring(13, 6);
                cheque_capturado = "";
                btnAddParcela_Click(new object(), new EventArgs());
                btnLimpaCheque_Click(new object(), new EventArgs());
            }
        }

        /// <summary>
        /// Pressing Enter in the value box saves directly through the same handler as the save
        /// button.
        /// </summary>
        private void txtValor_PreviewKeyDown(object sender, PreviewKeyDownEventArgs e)
        {
            if (e.KeyCode == Keys.Return)
            {
                btnSalvar_Click(new object(), new EventArgs());
            }
        }

        /// <summary>
        /// Background load of settings and value rules. It sets lancado to the full order value
        /// when cheque rows already exist. Parameters 38, 67 and 109 are merged in with
        /// preserveChanges, so pending local edits win over the fresh values.
        /// </summary>
        private void bg1_DoWork(object sender, DoWorkEventArgs e)
        {
            caixamovimentoBindingSource.EndEdit();

            if (dts1.caixa_movimento.Rows.Count > 0)
                lancado = ValorPedido;

            dts3.empresa_parametro.Merge(Consulta.RetornaDataSet(
                "SELECT * FROM empresa_parametro WHERE empresa_id=" + Empresa.ToString() + " AND item in(38,67,109) order by item").Tables[0], true, MissingSchemaAction.Add);

            DataRow[] rows = dts3.empresa_parametro.Select("item=38"); //Verifica se na TABELA EMPRESA_PARAMETRO está setado para usar o número de Parcelas Vinculadas ao Cliente
            // Item 38 gives ParcelaEmpresa. When the parameter is absent, 100 is used instead.
            if (rows.Length > 0)
                ParcelaEmpresa = (int)rows[0]["campo_valor"];
            else ParcelaEmpresa = 100;

            DataTable dt = Consulta.RetornaDataSet("SELECT * FROM mensagens WHERE tipo = '27' AND empresa_id = " + Empresa).Tables[0];
            // The rule rows are rebuilt on every run. Adding the columns throws once they already
            // exist, and the empty catch swallows that, so repeat runs keep the schema that was
            // created the first time.
            dtRegraFormas.Rows.Clear();
            try
            {
                dtRegraFormas.Columns.Add("record_id", typeof(int));
                dtRegraFormas.Columns.Add("id_plano", typeof(int));
                dtRegraFormas.Columns.Add("forma_pagto", typeof(string));
                dtRegraFormas.Columns.Add("valor_inicial", typeof(double));
                dtRegraFormas.Columns.Add("valor_final", typeof(double));
            }
            catch
            {
            }

            for (int i = 0; i < dt.Rows.Count; i++)
            {
                // Each message of tipo 27 holds a rule as "plan id|day string|start value|end
                // value", for example "5|30/60|100|1000". That example becomes id_plano 5,
                // forma_pagto "30/60" and the range 100 to 1000, which MontaPlanos matches
                // against.
                string[] regras = dt.Rows[i]["descricao"].ToString().Split('|');

                DataRow row = dtRegraFormas.NewRow();
                row["record_id"] = dt.Rows[i]["record_id"];
                row["id_plano"] = regras[0];
                row["forma_pagto"] = regras[1];
                row["valor_inicial"] = regras[2];
                row["valor_final"] = regras[3];
                dtRegraFormas.Rows.Add(row);
            }
        }

        /// <summary>
        /// Regenerates the PIX charge when the key changes, as long as a value is present.
        /// </summary>
        private void txtChavePix_TextChanged(object sender, EventArgs e)
        {
            if (!string.IsNullOrEmpty(txtValor.Text.Trim()))
            {
                GerarPix(txtChavePix.Text.Trim(), nome_pix, cidade_pix, Convert.ToDouble(txtValor.Text));
            }
        }

        private void btnCopyQrcode_Click(object sender, EventArgs e)
        {
            Clipboard.Clear();
            Clipboard.SetText(txtQrCodePix.Text.Trim());
        }

        private void txtValor_KeyDown(object sender, KeyEventArgs e)
        {
        }

        /// <summary>
        /// An emptied value box is reset to "0,00", and that assignment raises this event again.
        /// The charge is only regenerated when the text parses as a number, so partially typed
        /// values are ignored.
        /// </summary>
        private void txtValor_TextChanged(object sender, EventArgs e)
        {
            if (string.IsNullOrEmpty(txtValor.Text.Trim()))
            {
                txtValor.Text = "0,00";
            }

            double valor;
            if (double.TryParse(txtValor.Text, out valor))
                GerarPix(txtChavePix.Text.Trim(), nome_pix, cidade_pix, valor);
        }

        /// <summary>
        /// Toggles the key picker panel just below the key box and reloads the PIX keys registered
        /// for the bank chosen in comboBancos. The reload happens even when the click is hiding the
        /// panel. The tipo_chave_pix codes 1 to 5 are turned into readable key types in the query
        /// itself.
        /// </summary>
        private void btnChavesPIX_Click(object sender, EventArgs e)
        {
            pnChavesPIX.Left = pnPix.Left - 100 + txtChavePix.Left;
            pnChavesPIX.Top = pnPix.Top + txtChavePix.Top + txtChavePix.Height;
            pnChavesPIX.Visible = !pnChavesPIX.Visible;
            pnChavesPIX.BringToFront();
            comandos_sql Sql = new comandos_sql();
            // A failed query is ignored, which leaves dtChavesPix empty; the branch below then
            // hides the payment check button.
            try
            {
                dtChavesPix.Rows.Clear();
                dtChavesPix.Merge(Sql.RetornaDataSet(@"SELECT eb.banco as codigo, b.nome as banco, eb.agencia, eb.conta, eb.chave_pix, " +
                    "CASE WHEN eb.tipo_chave_pix = 1 THEN 'CPF' WHEN eb.tipo_chave_pix = 2 THEN 'CNPJ' " +
                    " WHEN eb.tipo_chave_pix = 3 THEN 'CELULAR' WHEN eb.tipo_chave_pix = 4 THEN 'EMAIL' " +
                    " WHEN eb.tipo_chave_pix = 5 THEN 'ALEATÓRIA' END AS tipo_chave " +
                    " FROM empresa_bancos eb, banco b   WHERE b.banco = eb.banco " +
                    " AND chave_pix <> '' AND eb.empresa_id = " + Empresa + " AND b.record_id = '" + comboBancos.SelectedValue?.ToString()?.Replace("'", "''") + "'").Tables[0]);
            }
            catch (Exception ex)
            {
            }
            
            // Automatic checking is offered only when the first key's bank code is in
            // bancos_disponiveis_consulta_pix. In that case the first key also fills an empty key
            // box.
            if (dtChavesPix.Rows.Count > 0)
            {
                //caso o banco atual não faz consulta na API automaticamente, oculta o botão
                if (bancos_disponiveis_consulta_pix.Contains(dtChavesPix.Rows[0]["codigo"].ToString()))
                {
                    if (string.IsNullOrEmpty(txtChavePix.Text))
                    {
                        txtChavePix.Text = dtChavesPix.Rows[0]["chave_pix"].ToString();
                    }
                    btnConsultarPagamento.Visible = true;
                }
                else
                {
                    btnConsultarPagamento.Visible = false;
                }
            }
            else
            {
                btnConsultarPagamento.Visible = false;
            }
        }

        /// <summary>
        /// Builds the PIX request from the form that opened this one, chosen by Formulario. Each
        /// case copies the payer's document and name and builds an id from the order or RPS number:
        /// "PRO" plus the order, or "PRO-RPS-" plus the RPS. For Fn_19_00 the order must already be
        /// closed.
        /// </summary>
        private void btnConsultarPagamento_Click(object sender, EventArgs e)
        {
            lblErro.Text = "";
            PIX Pix = new PIX(AmbientePIX);

            DadosPIX dadospix = new DadosPIX();
            switch (Formulario)
            {
                case "Fa_10_10":
                    dadospix.Cpf_cnpj = Fa_10_10.fa_10_10.txtCgcCic.Text;
                    dadospix.Nome = Fa_10_10.fa_10_10.txtClienteNome.Text;
                    dadospix.Valor = Convert.ToDecimal(txtValor.Text);
                    dadospix.Chave_pix = txtChavePix.Text.Trim();
                    dadospix.Complemento = "REFERENTE AO PEDIDO " + Fa_10_10.fa_10_10.txt_pedido.Text;
                    dadospix.Solicitacao = "SOLICITACAO";
                    dadospix.Txtid = "PRO" + Fa_10_10.fa_10_10.txt_pedido.Text;
                    break;
                case "Fn_19_00":
                    if (string.IsNullOrEmpty(financeiro2.Fn_19_00.fn_19_00.txt_loc_pedido.Text.Trim()))
                    {
                        MessageBox.Show("O pedido deve ser fechado antes de gerar o PIX!", "Atenção!", MessageBoxButtons.OK, MessageBoxIcon.Information);
                        return;
                    }

                    dadospix.Cpf_cnpj = financeiro2.Fn_19_00.fn_19_00.txt_CNPJ_cliente.Text;
                    dadospix.Nome = financeiro2.Fn_19_00.fn_19_00.CB_nome_cliente.Text;
                    dadospix.Valor = Convert.ToDecimal(txtValor.Text);
                    dadospix.Chave_pix = txtChavePix.Text.Trim();
                    dadospix.Complemento = "REFERENTE AO PEDIDO " + financeiro2.Fn_19_00.fn_19_00.txt_loc_pedido.Text;
                    dadospix.Solicitacao = "SOLICITACAO";
                    dadospix.Txtid = "PRO" + financeiro2.Fn_19_00.fn_19_00.txt_loc_pedido.Text;
                    break;
                case "Fa_10_12":
                    dadospix.Cpf_cnpj = Ge_23_23.ge_23_00.txtCgc.Text;
                    dadospix.Nome = Ge_23_23.ge_23_00.cb_clientes.Text;
                    dadospix.Valor = Convert.ToDecimal(txtValor.Text);
                    dadospix.Chave_pix = txtChavePix.Text.Trim();
                    dadospix.Complemento = "REFERENTE AO PEDIDO " + Ge_23_23.ge_23_00.txtPedido.Text;
                    dadospix.Solicitacao = "SOLICITACAO";
                    dadospix.Txtid = "PRO" + Ge_23_23.ge_23_00.txtPedido.Text;
                    break;
                case "Nt_02_20":
                    dadospix.Cpf_cnpj = nota.Nt_02_00.nt_02_00.txtCNPJDestinatario.Text;
                    dadospix.Nome = nota.Nt_02_00.nt_02_00.txtRazaoDestinatario.Text;
                    dadospix.Valor = Convert.ToDecimal(txtValor.Text);
                    dadospix.Chave_pix = txtChavePix.Text.Trim();
                    dadospix.Complemento = "REFERENTE AO PEDIDO " + nota.Nt_02_00.nt_02_00.txtPedido.Text;
                    dadospix.Solicitacao = "SOLICITACAO";
                    dadospix.Txtid = "PRO" + nota.Nt_02_00.nt_02_00.txtPedido.Text;
                    break;
                case "Ns_04_10":
                    dadospix.Cpf_cnpj = nota.Ns_04_00.ns_04_00.lblCNPJTomador.Text;
                    dadospix.Nome = nota.Ns_04_00.ns_04_00.lblNomeTomador.Text;
                    dadospix.Valor = Convert.ToDecimal(txtValor.Text);
                    dadospix.Chave_pix = txtChavePix.Text.Trim();
                    dadospix.Complemento = "REFERENTE AO RPS " + nota.Ns_04_00.ns_04_00.txtRPS.Text;
                    dadospix.Solicitacao = "SOLICITACAO";
                    dadospix.Txtid = "PRO-RPS-" + nota.Ns_04_00.ns_04_00.txtRPS.Text;
                    break;
            }

            //salva configurações de pix

            comandos_sql sql = new comandos_sql();
            // Stores the chosen environment, card, key, key type and bank as one pipe-joined
            // string in parameter 109. Quotes are doubled so the values survive the SQL literal.
            List<string> values = new List<string>();
            values.Add(AmbientePIX.ToString());
            values.Add(comboCartoes.SelectedValue.ToString());
            values.Add(txtChavePix.Text);
            values.Add(cbTipoChave.Text);
            values.Add(comboBancos.SelectedValue.ToString());
            sql.RetornaUpdate("UPDATE empresa_parametro SET campo_string = '" + string.Join("|", values).Replace("'", "''") + "' WHERE item = 109 and empresa_id = " + Empresa);

            //gera o txtid para consulta no buffer depois
            txtIDPix = dadospix.Txtid;
            pix_pago_sucesso = false;
            // Restarts the countdown: the progress bar is set full at tempo_pagamento_original and
            // drains one step per tick. The button is disabled so a second countdown cannot be
            // started while one runs.
            pbTempoPagto.Value = tempo_pagamento_original;
            pbTempoPagto.Maximum = tempo_pagamento_original;

            tempo_pagamento = tempo_pagamento_original;
            tempo_consulta_pix = 0;
            btnConsultarPagamento.Enabled = false;
            timerPagtoPix.Enabled = true;
            timerPagtoPix.Start();
            lblAguardandoPagto.Text = "Aguardando Pagamento...";
            pnAguardandoPagto.Visible = true;
            pnAguardandoPagto.BringToFront();

            

        }

        /// <summary>
        /// Changing the account drops the loaded keys and hides the picker. In PIX mode with a key
        /// already typed, btnChavesPIX_Click is called, and because the panel was just hidden, its
        /// toggle shows it again with keys for the new bank. Any exception is ignored.
        /// </summary>
        private void cbConta_SelectedIndexChanged(object sender, EventArgs e)
        {
            dtChavesPix.Rows.Clear();
            pnChavesPIX.Visible = false;
            
            try
            {
                if (FormaPagto == 30)
                {
                    if (!string.IsNullOrEmpty(txtChavePix.Text.Trim()))
                    {
                        btnChavesPIX_Click(new object(), new EventArgs());
                    }
                }
            }
            catch (Exception ex)
            {
            }
        }

        /// <summary>
        /// Copies the chosen key into the key box and translates the grid's key type into the
        /// wording used by cbTipoChave. An unknown type leaves the combo unchanged.
        /// </summary>
        private void grid32_CellClick(object sender, DataGridViewCellEventArgs e)
        {
            txtChavePix.Text = grid32.CurrentRow.Cells["chavepixDataGridViewTextBoxColumn"].Value.ToString();
            pnChavesPIX.Visible = false;
            switch (grid32.CurrentRow.Cells["tipo_chave"].Value.ToString())
            {
                case "CPF":
                    cbTipoChave.Text = "CPF";
                    break;
                case "CNPJ":
                    cbTipoChave.Text = "CNPJ";
                    break;
                case "ALEATÓRIA":
                    cbTipoChave.Text = "Chave Aleatória";
                    break;
                case "CELULAR":
                    cbTipoChave.Text = "Telefone";
                    break;
                case "EMAIL":
                    cbTipoChave.Text = "Email";
                    break;
            }
        }

        /// <summary>
        /// Runs once per tick: it counts the payment time down and the query interval up. On every
        /// tenth tick it asks the bank for the payment state; a hit stops the timer and saves, and
        /// a miss restarts the ten-tick interval.
        /// </summary>
        private void timerPagtoPix_Tick(object sender, EventArgs e)
        {
            tempo_pagamento--;
            tempo_consulta_pix++;

            if (tempo_pagamento > 0)
            {
                //label do tempo
                lblAguardandoPagto.Text = "Aguardando Pagamento(" + tempo_pagamento + ")";
                pbTempoPagto.Value = tempo_pagamento;
                if (tempo_consulta_pix == 10)
                {
                    // The bank is looked up by the selected record_id. Code 033 is checked through
                    // ConsultarPixSantander and 001 through ConsultarPixBB, while any other bank
                    // is never queried, so for those the countdown simply runs out.
                    DataRow[] row = dts1.banco.Select("record_id = " + comboBancos.SelectedValue?.ToString());
                    switch (row[0]["banco"].ToString())
                    {
                        case "033":
                            PIX Pix = new PIX(AmbientePIX);

                            pix_pago_sucesso = Pix.ConsultarPixSantander(txtIDPix);
                            lblErro.Text = Pix.erro_pix;
                            break;
                        case "001":
                            var Pix_BB = new PIX_Banco_Brasil(AmbientePIX);

                            pix_pago_sucesso = Pix_BB.ConsultarPixBB(txtIDPix.Trim());
                            lblErro.Text = Pix_BB.erro_pix;
                            break;
                        default:
                            break;
                    }

                    if (pix_pago_sucesso)
                    {
                        timerPagtoPix.Stop();

                        MessageBox.Show("Pix Recebido com sucesso!", "Atenção!", MessageBoxButtons.OK, MessageBoxIcon.Information);
                        btnSalvar_Click(new object(), new EventArgs());
                    }
                    else
                    {
                        tempo_consulta_pix = 0;
                    }
                }
            }
            else if (tempo_pagamento == 0)
            {
                //label do tempo
                lblAguardandoPagto.Text = "Tempo Esgotado - Envie o PIX novamente";
                btnConsultarPagamento.Enabled = true;
                pbTempoPagto.Value = 0;
                timerPagtoPix.Stop();
            }
            else if (tempo_pagamento == -2) //delay 2 segundos pra mensgaem ficar na tela
            {
                pnAguardandoPagto.Visible = false;
                btnConsultarPagamento.Enabled = true;
                pbTempoPagto.Value = 0;
                timerPagtoPix.Stop();
            }
        }

        /// <summary>
        /// Stops the wait without stopping the timer directly. Setting the time to 0 lets
        /// timerPagtoPix_Tick run down to -2 and close the panel itself.
        /// </summary>
        private void btnParar_Click(object sender, EventArgs e)
        {
            tempo_pagamento = 0;
            tempo_consulta_pix = 0;
            lblErro.Text = "";
        }

        /// <summary>
        /// Closes the key picker panel.
        /// </summary>
        private void picFecharPIX_Click(object sender, EventArgs e)
        {
            pnChavesPIX.Visible = false;
        }

        /// <summary>
        /// Changing the key type regenerates the PIX charge when a value is present.
        /// </summary>
        private void cbTipoChave_SelectedIndexChanged(object sender, EventArgs e)
        {
            if (!string.IsNullOrEmpty(txtValor.Text.Trim()))
            {
                GerarPix(txtChavePix.Text.Trim(), nome_pix, cidade_pix, Convert.ToDouble(txtValor.Text));
            }
        }
    }
}
