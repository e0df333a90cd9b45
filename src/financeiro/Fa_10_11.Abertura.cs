/*
 * Sets up the payment-entry form once it is shown, from stored company parameters and the chosen
 * payment method, and handles the small controls around it. The Shown handler loads tables and
 * parameters, reads parameter item 109 (payment time plus a '|'-separated PIX settings string) and
 * then takes one layout branch per payment method. Depending on the branch, it loads the
 * selectable accounts, generates a PIX QR code through GerarPix or loads card clients. Depending
 * on the calling screen it then pre-selects a plan or a value-range rule. The remaining handlers
 * toggle panels, validate the typed value, capture cheque data from keystrokes into
 * caixa_movimento rows and trigger saving on Enter.
 */
using System;
using System.ComponentModel;
using System.Data;
using System.Drawing;
using System.Linq;
using System.Windows.Forms;

namespace financeiro
{
    public partial class Fa_10_11 : Meus_Controles.Form_pai2
    {
        private void Fa_10_11_Shown(object sender, EventArgs e)
        {
            carrega_tabelas();
            carrega_parametro();

            txtValor.Text = valor_diferenca_.ToString("n2");

            MontaPlanos();
            // Centres the waiting panel vertically, e.g. form Height 600 and panel Height 200 give
            // Top = 300 - 100 = 200.
            pnAguardandoPagto.Left = 0;
            pnAguardandoPagto.Top = (this.Height / 2) - (pnAguardandoPagto.Height / 2);

            VerificaPlanoPadrao();
            
            Mestre.classes.comandos_sql comandos = new Mestre.classes.comandos_sql();
            // Parameter item 109 carries the payment time in campo_valor and the PIX settings in
            // campo_string, in the field order ambient|account|key|key type|bank account that the
            // PIX block at the end of this method reads.
            var dtpar = dt_parametros.Select("item = 109");
            // With no row yet, a default row is inserted (60 in campo_valor, '1' in campo_string)
            // and the same defaults are set in memory. dtpar stays empty, so the PIX block at the
            // end works from the single field "1".
            if (dtpar.Length == 0)
            {
                Mestre.classes.comandos_sql inclui = new Mestre.classes.comandos_sql();
                inclui.RetornaUpdate("INSERT INTO empresa_parametro(empresa_id,item,campo_valor, campo_string, status, usuario, grupo, tabela)  VALUES (" + this.Empresa_id.ToString() + ", 109, 60, '1',false, 4, 0, 1 )");
                tempo_pagamento = 60;
                tempo_pagamento_original = 60;
                this.AmbientePIX = 1;
            }
            else
            {
                tempo_pagamento = Convert.ToInt32(dtpar[0]["campo_valor"]);
                tempo_pagamento_original = tempo_pagamento;
                // An empty or non-numeric first field makes Convert.ToInt32 throw, and the catch
                // falls back to ambient 1.
                string[] parametros_pix = dtpar[0]["campo_string"].ToString().Split('|');
                try
                {
                    this.AmbientePIX = Convert.ToInt32(parametros_pix[0]);
                }
                catch (Exception)
                {
                    this.AmbientePIX = 1;
                }
            }
            pbTempoPagto.Maximum = tempo_pagamento;
            // CHEQUE needs the bank, account, agency and cheque columns and its capture panel, so
            // columns size to their content there. Every other method stretches the three basic
            // columns to fill the grid.
            if (forma_pagamento != "CHEQUE")
            {
                this.colVencimento.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill;
                this.colParcela.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill;
                this.colValor.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill;
            }else
            {
                this.panel_cheque.Visible = true;

                this.colBanco.Visible = true;
                this.colConta.Visible = true;
                this.colAgencia.Visible = true;
                this.colCheque.Visible = true;
                this.grid31.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells;
            }
            // Order matters because the tests use Contains: "PIX PARCELADO" must be tested before
            // the plain "PIX" case, or it would get the single-value QR layout. The final CARTÃO
            // branch is always true once the one before it has failed.
            if (forma_pagamento.Contains("TRANSFERENCIA"))
            {
                panel_dia_fixo.Visible = false;
                panel_intervalo.Visible = false;
                panel_pre_definido.Visible = false;
                panel_cartao.Visible = false;
                grid31.Visible = false;
                btn_gerar.Visible = false;
                label11.Visible = false;
                dateInicio.Visible = false;
                ckInicio.Visible = false;
                this.radioParcelas.Checked = true;
                // Called directly because setting Checked to a value it already has raises no
                // CheckedChanged event, and panel_intervalo must still follow the radio button.
                this.radioParcelas_CheckedChanged(new object(), new EventArgs());
                this.txtIntervalo.Text = "0";
                pictureBox1.Visible = false;
                pictureBox1.Visible = false;
                pictureBox1.Visible = false;
                btn_salvar.Top = 161;
                // Collapses the form to a single-value layout: installment controls hidden, save
                // button moved up and the value, its label and the bordered panel centred.
                this.Height = 250;

                radioDiaFixo.Visible = false;
                radioParcelas.Visible = false;
                radioPlano.Visible = false;
                label2.Visible = false;
                label4.Visible = false;
                label3.Visible = false;

                label6.Left = this.Width / 2 - label6.Width / 2;
                txtValor.Left = this.Width / 2 - txtValor.Width / 2;
                painel_com_bordas1.Left = this.Width / 2 - painel_com_bordas1.Width / 2;



                //Carregando combos
                this.cbConta.Enabled = true;
                // Transfer, PIX, PIX PARCELADO, deposit and cashback all offer only accounts with
                // situacao 3, tipo 11 and grupo 7 of this company. The true argument to Merge
                // keeps changes already in the table.
                this.dts1.contas.Clear();
                this.dts1.contas.Merge(comandos.RetornaDataSet("SELECT * FROM contas c WHERE c.empresa_id = " + this.Empresa_id.ToString() + " AND situacao =3 and tipo = 11 and grupo = 7 order by descricao").Tables[0], true, MissingSchemaAction.Add);
                
            }
            else if (forma_pagamento.Contains("PIX PARCELADO"))
            {
                //Carregando combos
                this.cbConta.Enabled = true;
                this.dts1.contas.Clear();
                this.dts1.contas.Merge(comandos.RetornaDataSet("SELECT * FROM contas c WHERE c.empresa_id = " + this.Empresa_id.ToString() + " AND situacao =3 and tipo = 11 and grupo = 7 order by descricao").Tables[0], true, MissingSchemaAction.Add);

            }
            else if (forma_pagamento.Contains("PIX"))
            {
                panel_dia_fixo.Visible = false;
                panel_intervalo.Visible = false;
                panel_pre_definido.Visible = false;
                panel_cartao.Visible = false;
                grid31.Visible = false;
                btn_gerar.Visible = false;
                label11.Visible = false;
                dateInicio.Visible = false;
                ckInicio.Visible = false;
                this.radioParcelas.Checked = true;
                this.radioParcelas_CheckedChanged(new object(), new EventArgs());
                this.txtIntervalo.Text = "0";
                pictureBox1.Visible = false;
                pictureBox1.Visible = false;
                pictureBox1.Visible = false;
                btn_salvar.Top = 161;
                // PIX uses the same compact layout but a taller form, 600, so that the QR panel
                // fits below the save button.
                this.Height = 600;

                radioDiaFixo.Visible = false;
                radioParcelas.Visible = false;
                radioPlano.Visible = false;
                label2.Visible = false;
                label4.Visible = false;
                label3.Visible = false;

                label6.Left = this.Width / 2 - label6.Width / 2;
                txtValor.Left = this.Width / 2 - txtValor.Width / 2;
                painel_com_bordas1.Left = this.Width / 2 - painel_com_bordas1.Width / 2;

                label12.Visible = false;
                //Carregando combos
                this.cbConta.Enabled = true;
                this.dts1.contas.Clear();
                this.dts1.contas.Merge(comandos.RetornaDataSet("SELECT * FROM contas c WHERE c.empresa_id = " + this.Empresa_id.ToString() + " AND situacao =3 and tipo = 11 and grupo = 7 order by descricao").Tables[0], true, MissingSchemaAction.Add);


                // Places the QR panel just under the save button, 20 pixels below its bottom edge.
                pnPix.Left = this.Width / 2 - this.picQrcode.Width / 2 ; 
                pnPix.Top = btn_salvar.Top + btn_salvar.Height + 20;
                pnPix.Visible = true;


                DataTable dtUsuario = comandos.RetornaDataSet(
                    "SELECT d.cgc_cic, d.nome, de.cidade " +
                    " FROM diversos d, diversos_enderecos de " +
                    " WHERE d.record_id = de.empresa_id AND de.tipo_endereco = 1 " +
                    " AND d.record_id = " +  this.Empresa.ToString()).Tables[0];

                // With no default key in memory, the company's cgc_cic becomes the PIX key. The
                // PIX block at the end of this method may later replace the text box contents with
                // the key stored in the parameters.
                if (string.IsNullOrEmpty(chave_padrao_pix))
                    this.txtChavePix.Text = dtUsuario.Rows[0]["cgc_cic"].ToString();
                else
                {
                    this.txtChavePix.Text = chave_padrao_pix;
                }

                this.cidade_pix = dtUsuario.Rows[0]["cidade"].ToString();
                this.nome_pix = dtUsuario.Rows[0]["nome"].ToString();


                GerarPix(
                    this.txtChavePix.Text.Trim(),
                    this.nome_pix, this.cidade_pix,
                    Convert.ToDouble(txtValor.Text)
                );
            }
            else if (forma_pagamento.Contains("DEPÓSITO BANCÁRIO"))
            {
                panel_dia_fixo.Visible = false;
                panel_intervalo.Visible = false;
                panel_pre_definido.Visible = false;
                panel_cartao.Visible = false;
                grid31.Visible = false;
                btn_gerar.Visible = false;
                label11.Visible = false;
                dateInicio.Visible = false;
                ckInicio.Visible = false;
                this.radioParcelas.Checked = true;
                this.radioParcelas_CheckedChanged(new object(), new EventArgs());
                this.txtIntervalo.Text = "0";
                pictureBox1.Visible = false;
                pictureBox1.Visible = false;
                pictureBox1.Visible = false;
                btn_salvar.Top = 161;
                this.Height = 250;

                radioDiaFixo.Visible = false;
                radioParcelas.Visible = false;
                radioPlano.Visible = false;
                label2.Visible = false;
                label4.Visible = false;
                label3.Visible = false;

                label6.Left = this.Width / 2 - label6.Width / 2;
                txtValor.Left = this.Width / 2 - txtValor.Width / 2;
                painel_com_bordas1.Left = this.Width / 2 - painel_com_bordas1.Width / 2;


                //Carregando combos
                this.cbConta.Enabled = true;
                this.dts1.contas.Clear();
                this.dts1.contas.Merge(comandos.RetornaDataSet("SELECT * FROM contas c WHERE c.empresa_id = " + this.Empresa_id.ToString() + " AND situacao =3 and tipo = 11 and grupo = 7 order by descricao").Tables[0], true, MissingSchemaAction.Add);


            }
            else if (forma_pagamento.Contains("CASHBACK"))
            {
                panel_dia_fixo.Visible = false;
                panel_intervalo.Visible = false;
                panel_pre_definido.Visible = false;
                panel_cartao.Visible = false;
                grid31.Visible = false;
                btn_gerar.Visible = false;
                label11.Visible = false;
                dateInicio.Visible = false;
                ckInicio.Visible = false;
                this.radioParcelas.Checked = true;
                this.radioParcelas_CheckedChanged(new object(), new EventArgs());
                this.txtIntervalo.Text = "0";
                pictureBox1.Visible = false;
                pictureBox1.Visible = false;
                pictureBox1.Visible = false;
                btn_salvar.Top = 161;
                this.Height = 250;

                radioDiaFixo.Visible = false;
                radioParcelas.Visible = false;
                radioPlano.Visible = false;
                label2.Visible = false;
                label4.Visible = false;
                label3.Visible = false;

                label6.Left = this.Width / 2 - label6.Width / 2;
                txtValor.Left = this.Width / 2 - txtValor.Width / 2;
                painel_com_bordas1.Left = this.Width / 2 - painel_com_bordas1.Width / 2;

                //Carregando combos
                this.cbConta.Enabled = true;
                this.dts1.contas.Clear();
                this.dts1.contas.Merge(comandos.RetornaDataSet("SELECT * FROM contas c WHERE c.empresa_id = " + this.Empresa_id.ToString() + " AND situacao =3 and tipo = 11 and grupo = 7 order by descricao").Tables[0], true, MissingSchemaAction.Add);
            }
            else if (!forma_pagamento.Contains("CARTÃO"))
            {
                this.cbConta.Enabled = true;
                this.dts1.contas.Clear();
                // Any other non-card method lists the company's accounts with situacao 1 and
                // pre-selects the account whose auxiliar matches the first contatitulos row.
                this.dts1.contas.Merge(comandos.RetornaDataSet("SELECT * FROM contas c WHERE c.empresa_id = " + this.Empresa_id.ToString() + " AND situacao =1 order by descricao").Tables[0], true, MissingSchemaAction.Add);


                if (this.dts1.contatitulos.Rows.Count > 0)
                {
                    this.bsContas.Position = this.bsContas.Find("auxiliar", this.dts1.contatitulos.Rows[0]["auxiliar"]);
                }

            }
            else if (forma_pagamento.Contains("CARTÃO"))
            {
                //Carregando Contas
                this.cbConta.Enabled = true;
                // Debit cards need an account with situacao 5 whose description contains DEBITO or
                // DÉBITO. ILIKE ignores case, and the two patterns cover the accented and
                // unaccented spellings. Since AND binds tighter than OR, both alternatives stay
                // limited to this company.
                if (label_Controles.Text == "CARTÃO DÉBITO")
                {
                    this.cbConta.Enabled = true;
                    this.dts1.contas.Clear();
                    this.dts1.contas.Merge(comandos.RetornaDataSet
                        ("SELECT * FROM contas c  WHERE c.empresa_id =  " + this.Empresa_id.ToString() + " AND c.situacao =5   AND c.descricao ILIKE '%DEBITO%' " +
                        "OR (c.empresa_id = " + Empresa_id.ToString() + " AND c.situacao =5 AND c.descricao ILIKE '%DÉBITO%') order by descricao").Tables[0], true, MissingSchemaAction.Add);
                    if (this.dts1.contas.Rows.Count > 0)
                    {
                        // Card clients are the company's clients registered with tipo_cadastro 10.
                        // They fill cb_cartao, with nome shown and record_id as the value.
                        dt_cartoes_emp_clientes.Clear();
                        dt_cartoes_emp_clientes =
                                         comandos.RetornaDataSet("SELECT d.record_id, d.cgc_cic,d.nome " +
                                                                 "FROM diversos d, empresa_clientes ec " +
                                                                 " WHERE ec.empresa_id = " + this.Empresa_id.ToString() +
                                                                 " And ec.cliente_id = d.record_id " +
                                                                 " AND ec.tipo_cadastro = 10 " +
                                                                 " ORDER BY d.nome ").Tables[0];
                        if (dt_cartoes_emp_clientes.Rows.Count > 0)
                        {
                            cb_cartao.DataSource = dt_cartoes_emp_clientes;
                            cb_cartao.DisplayMember = "nome";
                            cb_cartao.ValueMember = "record_id";
                            panel_cartao.Visible = true;
                        }
                        else
                        {
                            MessageBox.Show("Nenhum cliente vinculado como CARTÃO no cadastro de Clientes/fornecedores/diversos!", "Atenção...", MessageBoxButtons.OK, MessageBoxIcon.Asterisk);
                            // Close is requested here, but the rest of this Shown handler still
                            // runs after it returns.
                            this.Close();
                        }
                    }
                    else
                    {
                        MessageBox.Show("Conta Cartao Dedito nao foi encontrada!\n\nCadastre uma conta de cartão de débito no menu de Plano de contas Analítico, e na opção situação, selecione CARTÃO!", "Atenção...", MessageBoxButtons.OK, MessageBoxIcon.Asterisk);
                        this.Close();
                    }

                }

                // Any of the listed credit-card labels loads credit accounts the same way,
                // matching CREDITO or CRÉDITO.
                if (label_Controles.Text == "CARTÃO CRÉDITO" ||
                    label_Controles.Text == "CARTÃO CRÉDITO À VISTA" ||
                    label_Controles.Text == "CARTÃO CRÉDITO À VISTA" ||
                    label_Controles.Text == "CARTÃO CRÉDITO VISA" ||
                    label_Controles.Text == "CARTÃO CRÉDITO MASTERCARD" ||
                    label_Controles.Text == "CARTÃO CRÉDITO AMEX" ||
                    label_Controles.Text == "CARTÃO CRÉDITO ELO"
                )
                {
                    this.cbConta.Enabled = true;
                    this.dts1.contas.Clear();
                    this.dts1.contas.Merge(comandos.RetornaDataSet
                        ("SELECT * FROM contas c  WHERE c.empresa_id =  " + this.Empresa_id.ToString() + " AND c.situacao =5   AND c.descricao ILIKE '%CREDITO%' " +
                        "OR (c.empresa_id =" + Empresa_id.ToString() + " AND c.situacao =5 AND c.descricao ILIKE '%CRÉDITO%') order by descricao").Tables[0], true, MissingSchemaAction.Add);
                    if (this.dts1.contas.Rows.Count > 0)
                    {
                        this.dt_cartoes_emp_clientes.Clear();
                        dt_cartoes_emp_clientes =
                               comandos.RetornaDataSet("SELECT d.record_id, d.cgc_cic,d.nome " +
                                                       "FROM diversos d, empresa_clientes ec " +
                                                       " WHERE ec.empresa_id = " + this.Empresa_id.ToString() +
                                                       " And ec.cliente_id = d.record_id " +
                                                       " AND ec.tipo_cadastro = 10 " +
                                                       " ORDER BY d.nome ").Tables[0];
                        if (dt_cartoes_emp_clientes.Rows.Count > 0)
                        {
                            cb_cartao.DataSource = dt_cartoes_emp_clientes;
                            cb_cartao.DisplayMember = "nome";
                            cb_cartao.ValueMember = "record_id";
                            panel_cartao.Visible = true;
                        }
                        else
                        {
                            MessageBox.Show("Nenhum cliente vinculado como CARTÃO no cadastro de Clientes/fornecedores/diversos!", "Atenção...", MessageBoxButtons.OK, MessageBoxIcon.Asterisk);
                            this.Close();
                        }
                    }
                    else
                    {
                        MessageBox.Show("Conta Cartao Credito, nao foi encontrada!\n\nCadastre uma conta de cartão de crédito no menu de Plano de contas Analítico, e na opção situação, selecione CARTÃO!", "Atenção...", MessageBoxButtons.OK, MessageBoxIcon.Asterisk);
                        this.Close();
                    }
                }
            }

            // When cheque or installment rows already exist, the value shown becomes the sum of
            // the grid's colValor cells instead of the outstanding difference.
            if (this.dts1.caixa_movimento.Rows.Count > 0)
            {
                decimal total;
                total = 0;
                for (int i = 0; i < grid31.Rows.Count; i++)
                {
                    total += Convert.ToDecimal(grid31.Rows[i].Cells["colValor"].Value);
                }
                txtValor.Text = total.ToString("n2");
            }

            this.txtValor.Focus();
            txtValor.SelectAll();

            if (Chamando == "Fn_19_00")
            {

                //Verificando se todo valor é cheque
                if (tipo_pagto_ == 2)
                {
                    radioParcelas.Checked = true;
                    radioParcelas_CheckedChanged(radioParcelas, new EventArgs());
                    txtIntervalo.Text = "1";
                    btn_gerar_Click(new object(), new EventArgs());
                }

                // The first rule whose inclusive range holds the value wins. For example, with
                // 150.00 and rows 0–100 and 100.01–500, the second row's plan is chosen. The plan
                // option is then locked, the other options are disabled and the grid is made
                // read-only.
                for (int i = 0; i < dtRegraFormas.Rows.Count; i++)
                {
                    double valor;
                    valor = Convert.ToDouble(this.txtValor.Text);
                    if (valor >= Convert.ToDouble((dtRegraFormas.Rows[i]["valor_inicial"])) && valor <= Convert.ToDouble(dtRegraFormas.Rows[i]["valor_final"]))
                    {
                        radioPlano.Checked = true;
                        radioPlano_CheckedChanged(radioDiaFixo, new EventArgs());
                        comboPlano.Text = dtRegraFormas.Rows[i]["forma_pagto"].ToString();
                        radioDiaFixo.Enabled = false;
                        radioParcelas.Enabled = false;
                        usando_regra = true;
                        grid31.ReadOnly = true;
                        break;
                    }
                }
            }
            else if(Chamando == "Fa_10_12")
            {
                //Se a tela que chamou já foi lançado o plaano de pagamento, mostra essa informação.
                if (Convert.ToInt32(Ge_23_23.ge_23_00.dts4.pedido.Rows[0]["plano_pagamento_id"]) > 0)
                {
                    this.radioPlano.Checked = true;
                    if (this.dsPlanos.Rows.Count == 0) MontaPlanos();
                    var drPlanos = this.dsPlanos.Select("record_id = " + Ge_23_23.ge_23_00.dts4.pedido.Rows[0]["plano_pagamento_id"].ToString());
                    if (drPlanos.Length > 0)
                    {
                        this.comboPlano.SelectedValue = Convert.ToInt32(drPlanos[0]["plano"]);
                        btn_gerar_Click(new object(), new EventArgs());
                    }

                    this.btn_salvar.Enabled = true;

                }

                for (int i = 0; i < dtRegraFormas.Rows.Count; i++)
                {
                    double valor;
                    valor = Convert.ToDouble(this.txtValor.Text);
                    if (valor >= Convert.ToDouble((dtRegraFormas.Rows[i]["valor_inicial"])) && valor <= Convert.ToDouble(dtRegraFormas.Rows[i]["valor_final"]))
                    {
                        radioPlano.Checked = true;
                        radioPlano_CheckedChanged(radioDiaFixo, new EventArgs());
                        comboPlano.Text = dtRegraFormas.Rows[i]["forma_pagto"].ToString();
                        radioDiaFixo.Enabled = false;
                        radioParcelas.Enabled = false;
                        usando_regra = true;
                        grid31.ReadOnly = true;
                        break;
                    }
                }


            }
            else if (Chamando == "Fa_10_10")
            {
                // Same range rule as the other callers, here compared in decimal instead of
                // double.
                for (int i = 0; i < dtRegraFormas.Rows.Count; i++)
                {
                    decimal valor;
                    valor = Convert.ToDecimal(this.txtValor.Text);
                    decimal valor_inicial =  Convert.ToDecimal(dtRegraFormas.Rows[i]["valor_inicial"]);
                    decimal valor_final = Convert.ToDecimal(dtRegraFormas.Rows[i]["valor_final"]);

                    if (valor >= valor_inicial && valor <= valor_final)
                    {
                        radioPlano.Checked = true;
                        radioPlano_CheckedChanged(radioDiaFixo, new EventArgs());
                        comboPlano.Text = dtRegraFormas.Rows[i]["forma_pagto"].ToString();
                        radioDiaFixo.Enabled = false;
                        radioParcelas.Enabled = false;
                        usando_regra = true;
                        grid31.ReadOnly = true;
                        break;
                    }
                }
            }
            // Only an exact "PIX" reads the stored PIX settings. Fields missing from the split
            // make their index throw, and each try block leaves its control as it was, except the
            // account, which falls back to the first entry.
            if (forma_pagamento == "PIX")
            {
                string[] parametros_pix = dtpar.Length > 0
                    ? dtpar[0]["campo_string"].ToString().Split('|')
                    : new string[] { "1" };
                
                try
                {
                    // For example, the default campo_string "1" has no second field, so this
                    // throws and the first account is selected.
                    this.cbConta.SelectedValue = Convert.ToInt32(parametros_pix[1]);

                }
                catch (Exception)
                {
                    this.cbConta.SelectedIndex = 0;
                }

                try
                {
                    this.chave_padrao_pix = parametros_pix[2];
                    this.txtChavePix.Text = chave_padrao_pix;
                }
                catch (Exception)
                {

                }
                
                try
                {
                    this.cbTipoChave.Text = parametros_pix[3];
                }
                catch (Exception)
                {

                }

                try
                {
                    this.conta_banco_padrao = parametros_pix[4];
                }
                catch (Exception)
                {

                }

                // A stored default key makes the panel for choosing a key type unnecessary, so it
                // is hidden.
                if (!string.IsNullOrEmpty(chave_padrao_pix))
                {
                    this.pnChavesPIX.Visible = false;
                }
                
            }
            else
            {
                if (this.dts1.contatitulos.Rows.Count > 0)
                {
                    this.bsContas.Position = this.bsContas.Find("auxiliar", this.dts1.contatitulos.Rows[0]["auxiliar"]);
                }
            }
        }
        /// <summary>
        /// Builds the PIX payload text through gerar_qrcode with the key, name, city, amount and a
        /// reference made of "PRO" plus the order number. The text goes into qrcode_pix and
        /// txtQrCodePix, and a QR image rendered from the same text goes into picQrcode.
        /// </summary>
        public void GerarPix(string chave, string nome, string cidade,
            double valor)
        {
            string telefoneComDDI = "";

            Mestre.classes.gerar_qrcode_pix gerar_Qrcode_Pix = new Mestre.classes.gerar_qrcode_pix();
            // Telephone keys get the +55 prefix unless the key text box already contains '+'. The
            // check reads txtChavePix, not the chave argument.
            if (this.cbTipoChave.Text == "Telefone")
            {
                if (!this.txtChavePix.Text.Contains("+"))
                {
                    telefoneComDDI = "+55";
                }
            }
            qrcode_pix = gerar_Qrcode_Pix.gerar_qrcode(
                   0,
                    telefoneComDDI + chave, //customerpixKey,
                    "",//customerdescription,
                    nome, //customermerchantname,
                    cidade, //customermerchantcity,
                    valor, //customeramount,
                    "PRO" + Fa_10_10.fa_10_10.txt_pedido.Text.Trim()
                );

            this.txtQrCodePix.Text = qrcode_pix;

            this.picQrcode.Image = gerar_Qrcode_Pix.GerarImgQRCode(qrcode_pix);

        }

        private void radioDiaFixo_CheckedChanged(object sender, EventArgs e)
        {
            // Each option button enables only its own settings panel.
            panel_dia_fixo.Enabled = radioDiaFixo.Checked;
        }

        private void radioParcelas_CheckedChanged(object sender, EventArgs e)
        {
            panel_intervalo.Enabled = radioParcelas.Checked;
        }

        private void radioPlano_CheckedChanged(object sender, EventArgs e)
        {
            panel_pre_definido.Enabled = radioPlano.Checked;
        }

        private void txtValor_Validating(object sender, CancelEventArgs e)
        {
            // A value above the order total is reset to the outstanding difference. A value of
            // zero or less only shows a warning and is kept. Text that is not a number is reset
            // to the outstanding difference.
            decimal valor_digitado;
            if (!decimal.TryParse(txtValor.Text, out valor_digitado))
            {
                txtValor.Text = valor_diferenca_.ToString("n2");
                return;
            }
            // The comparison uses total_pedido_, but an oversized value is replaced by
            // valor_diferenca_. The tooltip is shown twice, first with no duration and then for
            // 60000 ms.
            if (decimal.Parse(txtValor.Text) > total_pedido_)
            {
                txtValor.Text = valor_diferenca_.ToString("n2");
                toolTip1.ToolTipTitle = "VALOR MAIOR QUE VALOR DO PEDIDO!";
                toolTip1.Active = true;
                toolTip1.Show("Valor do lançamento não pode ser maior que valor total do pedido!", pic_info, 0);
                toolTip1.Show("Valor do lançamento não pode ser maior que valor total do pedido!", pic_info, 60000);
            }
            else if (decimal.Parse(txtValor.Text) <= 0)
            {
                toolTip1.ToolTipTitle = "VALOR MENOR IGUAL A ZERO!";
                toolTip1.Active = true;
                toolTip1.Show("Valor do lançamento não pode ser menor ou igual a zero!", pic_info, 0);
                toolTip1.Show("Valor do lançamento não pode ser menor ou igual a zero!", pic_info, 60000);
            }
        }

        private void ckInicio_CheckedChanged(object sender, EventArgs e)
        {
            dateInicio.Enabled = ckInicio.Checked;
        }

        private void btnImpostos_Click(object sender, EventArgs e)
        {
            financeiro2.Fn_02_00 fn_02_00 = new financeiro2.Fn_02_00(Chamando, 12);
            fn_02_00.ShowDialog();
        }

        private void txtBanco_Enter(object sender, EventArgs e)
        {
            // Entering the bank field starts a new capture, so keystrokes left from an earlier
            // cheque cannot shift the slices.
            cheque_capturado = "";
            btn_dados_cheque.Enabled = true;
        }

        private void txtBanco_KeyPress(object sender, KeyPressEventArgs e)
        {
            base.Focus();
            // Every key character is appended to the buffer. At exactly 35 characters the buffer
            // is cut by zero-based position: bank from index 1 (3 chars), agency from 4 (4),
            // cheque from 13 (6), account from 22 (10). A row is then added and the fields are
            // cleared.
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

        private void btnLimpaCheque_Click(object sender, EventArgs e)
        {
            txtBanco.Clear();
            txtAgencia.Clear();
            txtConta.Clear();
            txtCheque.Clear();
        }

        private void btnAddParcela_Click(object sender, EventArgs e)
        {
            dataset.dts1.caixa_movimentoRow row;
            row = this.dts1.caixa_movimento.Newcaixa_movimentoRow();
            // Parcela numbers follow the row count, e.g. two existing rows make this one 3.
            // Vencimento is today as dd/MM/yyyy text, and valor is the full current txtValor text.
            row["parcela"] = this.dts1.caixa_movimento.Rows.Count + 1;
            row["cnpj_cic"] = "";
            row["banco"] = txtBanco.Text;
            row["agencia"] = txtAgencia.Text;
            row["conta"] = txtConta.Text;
            row["cheque"] = txtCheque.Text;
            row["vencimento"] = DateTime.Now.Date.ToString("dd/MM/yyyy");
            row["linha_digitavel"] = "";
            row["valor"] = txtValor.Text;
            this.dts1.caixa_movimento.Rows.Add(row);
        }

        private void txtValor_PreviewKeyDown(object sender, PreviewKeyDownEventArgs e)
        {
            // Enter in the value box saves directly, so the value can be confirmed without
            // reaching the button.
            if (e.KeyCode == Keys.Return)
            {
                btn_salvar_Click(new object(), new EventArgs());
            }
        }
    }
}
