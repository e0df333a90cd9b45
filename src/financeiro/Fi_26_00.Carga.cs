/*
 * Loads lookup data for a payment entry form on a background worker, lays the form out for the
 * chosen payment type, and saves the entry. bg2_DoWork fills plans, account titles, accounts and
 * card accounts from the database, and it routes its control changes onto the UI thread with
 * Invoke. The two worker completion handlers share the bgConcluido counter, and only the second
 * completion re-enables the form and calls termina_form. termina_form shows the panels and columns
 * for FormaPagto, reads PIX settings for type 30, and then preselects a payment plan from the
 * calling form's order or from a value-range rule. btnSalvar_Click checks the amount, and for type
 * 17 the typed lines, before calling GeraCaixa and closing.
 */
using System;
using System.ComponentModel;
using System.Data;
using System.Drawing;
using System.Linq;
using System.Windows.Forms;
using dataset;
using Meus_Controles;

namespace financeiro
{
    public partial class Fi_26_00 : Meus_Controles.Form_pai2
    {
        /// <summary>
        /// Runs on a BackgroundWorker thread, so every control it touches is reached through
        /// Invoke. When the card account lookup finds nothing, it closes the form and returns
        /// early, which skips the final account positioning.
        /// </summary>
        private void bg2_DoWork(object sender, DoWorkEventArgs e)
        {
            // Because 19 already differs from 1, the loading block runs for every payment type
            // except 1 (cash), which needs none of these tables.
            if (FormaPagto != 1 || FormaPagto == 19)
            {
                Mestre.classes.comandos_sql Consulta = new Mestre.classes.comandos_sql();
                dts4.planos_condicoes.Clear();
                // Loads the plan conditions joined to their plans for the current company.
                // Clearing first means a second run replaces the rows instead of adding to them.
                dts4.planos_condicoes.Merge(Consulta.RetornaDataSet("SELECT * FROM planos_condicoes pc, planos_pagamento pp WHERE pp.record_id = pc.plano_id AND pp.empresa_id = " + Empresa).Tables[0]);
                dts4.planos_pagamento.Clear();
                // Casts juro and desconto to double precision so the columns arrive as doubles
                // rather than as the database's stored numeric type.
                dts4.planos_pagamento.Merge(Consulta.RetornaDataSet("SELECT record_id, empresa_id, plano, CAST(juro as double precision) as juro, Cast(desconto AS double precision) as desconto, web FROM planos_pagamento WHERE empresa_id = " + Empresa + " ORDER BY plano").Tables[0]);
                dts1.contatitulos.Clear();
                // Picks the title accounts with tipo 2 and titulos 5 for this company, joined to
                // contas on auxiliar = conta. Only the first row is used later: its financeiro
                // column sets lanca, and its auxiliar column positions the account list.
                dts1.contatitulos.Merge(Consulta.RetornaDataSet("SELECT c.*,co.descricao,co.auxiliar,co.financeiro " +
                        " FROM   contatitulos c,contas co " +
                        "WHERE  c.empresa =" + Empresa +
                        " AND c.tipo = 2 " +
                        " AND c.titulos = 5 " +
                        " AND co.auxiliar = c.conta " +
                        " AND co.empresa_id = c.empresa").Tables[0]);
                
                // Types 30, 31 and 32 list accounts with situacao 3 in group 7, while every other
                // type lists accounts whose situacao equals Tipo_conta. Merge with
                // MissingSchemaAction.Add adds any column that the typed table lacks.
                if (FormaPagto == 30 || FormaPagto == 31 || FormaPagto == 32)
                    dts1.contas.Merge(Consulta.RetornaDataSet("SELECT * FROM contas c WHERE (c.empresa_id = " + Empresa + ") AND (situacao =3) AND grupo = 7 order by descricao").Tables[0], true, MissingSchemaAction.Add);
                else
                    dts1.contas.Merge(Consulta.RetornaDataSet("SELECT * FROM contas c WHERE (c.empresa_id = " + Empresa + ") AND (situacao =" + Tipo_conta.ToString() + ") order by descricao").Tables[0], true, MissingSchemaAction.Add);
                // Emptied on every run so that card accounts from an earlier load cannot leak into
                // the combo.
                dtCartao.Clear();
                // The label text, not FormaPagto, decides whether card accounts are loaded, and
                // the exact text picks debit or credit.
                if (label_Controles.Text.Contains("CARTÃO"))
                {
                    if(label_Controles.Text == "CARTÃO DÉBITO")
                    {
                        // ILIKE makes the match case-insensitive, and the OR branch repeats the
                        // company and situacao 5 filter so that both the unaccented and the
                        // accented spelling of the word are found.
                        dtCartao.Merge(Consulta.RetornaDataSet("SELECT * FROM contas c "+
                                                         " WHERE c.empresa_id =  " + Empresa + " AND c.situacao =5 " +
                                                         "  AND c.descricao ILIKE '%DEBITO%' OR (c.empresa_id = " + Empresa + " AND c.situacao =5 AND c.descricao ILIKE '%DÉBITO%') order by descricao").Tables[0], true, MissingSchemaAction.Add);
                        // The message is only informational, and the empty result is acted on
                        // below, where the form closes.
                        if(dtCartao.Rows.Count == 0)
                        {
                            MessageBox.Show("Conta Cartao Dedito, nao foi encontrada!\n\nCadastre uma conta de cartão de débito no menu de Plano de contas Analítico, e na opção situação, selecione CARTÃO!", 
                                            "Atenção...", MessageBoxButtons.OK, MessageBoxIcon.Information);
                        }
                    }
                    if (label_Controles.Text == "CARTÃO CRÉDITO")
                    {
                        dtCartao.Merge(Consulta.RetornaDataSet("SELECT * FROM contas c " +
                                                         " WHERE c.empresa_id =  " + Empresa + " AND c.situacao =5 " +
                                                         "  AND c.descricao ILIKE '%CREDITO%' OR (c.empresa_id =" + Empresa + " AND c.situacao =5 AND c.descricao ILIKE '%CRÉDITO%') order by descricao").Tables[0], true, MissingSchemaAction.Add);
                        if (dtCartao.Rows.Count == 0)
                        {
                            MessageBox.Show("Conta Cartao Credito, nao foi encontrada!\n\nCadastre uma conta de cartão de crédito no menu de Plano de contas Analítico, e na opção situação, selecione CARTÃO!",
                                            "Atenção...", MessageBoxButtons.OK, MessageBoxIcon.Information);
                        }
                    }
                    // Binding happens inside Invoke because DataSource changes raise UI events
                    // that must run on the form's thread.
                    if (dtCartao.Rows.Count > 0)
                    {
                        Invoke((MethodInvoker)delegate
                        {
                            CartoesBindingSource.DataSource = dtCartao;
                            comboCartoes.DataSource = CartoesBindingSource;
                        });
                        // lanca comes from the first title row only for type 5, and is false for
                        // the other card cases. When no title rows exist, lanca keeps its earlier
                        // value.
                        if (dts1.contatitulos.Rows.Count > 0)
                            if (FormaPagto == 5)
                                lanca = Convert.ToBoolean(dts1.contatitulos.Rows[0]["financeiro"]);
                            else
                                lanca = false;
                    }
                    else
                    {
                        // No card account exists for this card type, so the form closes on the UI
                        // thread and the worker stops before positioning accounts.
                        Invoke(new MethodInvoker(Close));
                        return;
                    }
                }
            }
            // Positions the account list. For Tipo_conta 1 it goes to the account of the first
            // title row, and for other types it goes to ContaPadrao and unlocks the combo so the
            // user can pick another.
            Invoke((MethodInvoker)delegate
            {
                if (Tipo_conta == 1)
                {
                    if (dts1.contatitulos.Rows.Count > 0)
                        bsContas.Position = bsContas.Find("auxiliar", dts1.contatitulos.Rows[0]["auxiliar"]);
                }
                else
                {
                    bsContas.Position = bsContas.Find("auxiliar", ContaPadrao);
                    cbConta.Enabled = true;
                }
            });
        }

        /// <summary>
        /// Shares bgConcluido with bg2_RunWorkerCompleted. Whichever worker finishes second brings
        /// the counter to exactly 2, and only that completion re-enables the form and runs
        /// termina_form once.
        /// </summary>
        private void bg1_RunWorkerCompleted(object sender, RunWorkerCompletedEventArgs e)
        {
            bgConcluido += 1;
            if (bgConcluido == 2)
            {
                Enabled = true;
                termina_form();
            }
        }

        /// <summary>
        /// Mirrors bg1_RunWorkerCompleted, so the finishing order of the two workers does not
        /// matter.
        /// </summary>
        private void bg2_RunWorkerCompleted(object sender, RunWorkerCompletedEventArgs e)
        {
            bgConcluido += 1;
            if (bgConcluido == 2)
            {
                Enabled = true;
                termina_form();
            }
        }

        /// <summary>
        /// Starts by hiding the card panel so that only the card types show it again. It then
        /// adjusts the form in two stages: first by payment type, then by the calling form in
        /// Formulario.
        /// </summary>
        public void termina_form()
        {
            panelCartao.Visible = false;
            switch (FormaPagto)
            {
                case 1://Dinheiro

                    btnSalvar.Enabled = true;
                    // When the caller is Fn_19_00, the value panel is first narrowed to 269.
                    // Centering comes after, so it uses the new width. With Width 800, Left = 400
                    // - 134 = 266, since 269 / 2 is 134 in integer division.
                    if (Formulario == "Fn_19_00") pnValores.Width = 269;
                    pnValores.Left = Width / 2 - pnValores.Width / 2;

                    txtValor.Enabled = true;
                    break;
                case 2://Cartão Crédito
                    
                    // TelaPadrao loads the plans and sets the grid to Fill, and the card panel is
                    // then shown on top of that standard layout.
                    TelaPadrao();
                    panelCartao.Visible = true;

                    break;
                case 3://Cartão Débito
                 
                    TelaPadrao();
                    panelCartao.Visible = true;

                    break;
                case 4://Cheque
                    // Shows the cheque panel and its bank, account, agency and number columns.
                    pnCheque.Visible = true;
                    colBanco.Visible = true;
                    colConta.Visible = true;
                    colAgencia.Visible = true;
                    colCheque.Visible = true;

                    TelaPadrao();

                    // Set after TelaPadrao because TelaPadrao switches the grid to Fill, and this
                    // line must override that so cheque columns size to their contents.
                    grid31.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells;

                    break;
                case 5://A Prazo

                    TelaPadrao();

                    break;
                case 6://Boleto
                    // Refreshes the bank list that the boleto panel uses.
                    dts1.banco.Clear();
                    dts1.banco.Merge(Consulta.RetornaDataSet("SELECT * FROM banco").Tables[0]);
                    pnBoleto.Visible = true;
                    TelaPadrao();

                    break;
                // Contra-vale, promissory note, type 12 and type 18 change nothing in the layout
                // here.
                case 7://Contra-Vale
                   
                    break;
                case 8://Nota de Troca / Nota de destroca
                    TelaPadrao();
                    break;
                case 9://Promissoria
                   
                    break;
                // Same as type 4, plus the CNPJ column.
                case 10://Cheque a Vista
                    pnCheque.Visible = true;
                    colBanco.Visible = true;
                    colConta.Visible = true;
                    colAgencia.Visible = true;
                    colCheque.Visible = true;
                    colCNPJ.Visible = true;

                    TelaPadrao();
                    grid31.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells;
                    break;
                case 11://Pix
                    
                    // Like cash, but without the Fn_19_00 narrowing.
                    btnSalvar.Enabled = true;
                    pnValores.Left = Width / 2 - pnValores.Width / 2;
                    txtValor.Enabled = true;
                    
                    break;
                case 12://Vale Funcionario
                    
                    break;
                case 13:
                    // Cheque layout with the CNPJ column, plus the account panel.
                    pnCheque.Visible = true;
                    colBanco.Visible = true;
                    colConta.Visible = true;
                    colAgencia.Visible = true;
                    colCheque.Visible = true;
                    colCNPJ.Visible = true;

                    TelaPadrao();
                    pnConta.Visible = true;

                    grid31.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells;

                    break;
                case 14:

                    // Types 14 to 16 only enable input and show the account panel, with no plan
                    // setup.
                    btnSalvar.Enabled = true;
                    txtValor.Enabled = true;
                    pnConta.Visible = true;

                    break;
                case 15:
                    btnSalvar.Enabled = true;
                    txtValor.Enabled = true;
                    pnConta.Visible = true;
                    break;
                case 16:

                    btnSalvar.Enabled = true;
                    txtValor.Enabled = true;
                    pnConta.Visible = true;
                    break;
                case 17:
                    // Standard layout plus the typed-line column. btnSalvar_Click validates that
                    // column for this type before saving.
                    TelaPadrao();
                    pnConta.Visible = true;
                    colLinha.Visible = true;
                    mascara_verifica.Width = 423;
                    break;
                case 18:
                    break;
                case 19:

                    btnSalvar.Enabled = true;
                    txtValor.Enabled = true;
                    // Reloads the account list with only the group 7 accounts for this company,
                    // replacing what bg2_DoWork merged in.
                    Mestre.classes.comandos_sql ConsultaContas = new Mestre.classes.comandos_sql();
                    dts1.contas.Clear();
                    dts1.contas.Merge(ConsultaContas.RetornaDataSet("SELECT * FROM contas c WHERE (c.empresa_id = " + Empresa + ") AND (grupo =7) order by descricao").Tables[0], true, MissingSchemaAction.Add);

                    // With no bank account to receive the transfer, the user is told and the form
                    // is closed.
                    if (dts1.contas.Count == 0)
                    {
                        MessageBox.Show("Nenhuma conta de banco cadastrada! Não é possível fazer na forma de transferência eletrônica!", "Erro", MessageBoxButtons.OK, MessageBoxIcon.Error);
                        Close();
                    }

                    pnConta.Visible = true;
                    break;
                case 20:
                    
                    TelaPadrao();
                    break;
                // Types 21 to 24 fall through to share one layout: enabled input and a centered
                // value panel.
                case 21://Depósito Bancário
                case 22://Ted
                case 23://Carteira Digital
                case 24://Outros

                    btnSalvar.Enabled = true;
                    pnValores.Left = Width / 2 - pnValores.Width / 2;
                    txtValor.Enabled = true;

                    break;
                case 25://EntradaConferencia

                    TelaPadrao();
                    
                    break;
                case 30:
                    {
                        // Type 30 needs the bank list for its bank combo and places the panels at
                        // fixed positions. The boleto panel takes the value panel's top and the
                        // account panel's left.
                        dts1.banco.Clear();
                        dts1.banco.Merge(Consulta.RetornaDataSet("SELECT * FROM banco").Tables[0]);
                        btnSalvar.Enabled = true;
                        if (Formulario == "Fn_19_00") pnValores.Width = 269;
                        pnValores.Left = 321;

                        txtValor.Enabled = true;

                        btnLimpar.Visible = false;

                        pnConta.Visible = true;
                        pnConta.Top = 70;
                        pnConta.Left = 20;
                        pnBoleto.Visible = true;
                        pnBoleto.Top = pnValores.Top;
                        pnBoleto.Left = pnConta.Left;

                        // Company parameter 109 holds the payment timeout in campo_valor and
                        // pipe-separated settings in campo_string.
                        DataRow[] Dr = dts3.empresa_parametro.Select("item = 109");
                        if (Dr.Length == 0)
                        {
                            Mestre.classes.comandos_sql Comandos = new Mestre.classes.comandos_sql();
                            // When the parameter is missing, a default row is written with a
                            // timeout of 60 and campo_string '1', and the same defaults are used
                            // for this session.
                            Comandos.RetornaUpdate("INSERT INTO empresa_parametro(empresa_id,item,campo_valor, campo_string, status, usuario, grupo, tabela) "+
                                                  $" VALUES ({Empresa}, 109, 60, '1',false, 4, 0, 1 )");

                            tempo_pagamento = 60;
                            tempo_pagamento_original = 60;
                            AmbientePIX = 1; //Produção
                        }
                        else
                        {
                            // tempo_pagamento_original keeps the configured timeout, and the
                            // progress bar's maximum is set to the same value.
                            tempo_pagamento = Convert.ToInt32(Dr[0]["campo_valor"]);
                            tempo_pagamento_original = tempo_pagamento;

                            this.pbTempoPagto.Maximum = tempo_pagamento;

                            // Fields by position: 0 is the environment, 1 the card account, 2 the
                            // key, 3 the key type, and 4 the bank. Each is read in its own try, so
                            // a short string such as "1|5" sets the environment and card account,
                            // and it leaves the key, key type and bank as they were.
                            string[] infos_banco = Dr[0]["campo_string"].ToString().Split('|');

                            try
                            {
                                AmbientePIX = Convert.ToInt32(infos_banco[0]); //aMBIENTE 1 Produção - 2 Homologação
                            }
                            catch (Exception) { }

                            try
                            {
                                txtChavePix.Text = infos_banco[2];
                            }
                            catch (Exception) { }

                            try
                            {
                                cbTipoChave.Text = infos_banco[3];
                            }
                            catch (Exception) { }

                            try
                            {
                                comboCartoes.SelectedValue = Convert.ToInt32(infos_banco[1]);
                            }
                            catch (Exception) { }

                            try
                            {
                                comboBancos.SelectedValue = Convert.ToInt32(infos_banco[4]);
                            }
                            catch (Exception) { }
                        }
                    }
                    break;
                case 31:
                    // Types 31 and 32 share this layout: the value panel is centered, and the
                    // account panel is centered at a top of 70.
                    btnSalvar.Enabled = true;
                    if (Formulario == "Fn_19_00") pnValores.Width = 269;
                    pnValores.Left = Width / 2 - pnValores.Width / 2;

                    txtValor.Enabled = true;

                    btnLimpar.Visible = false;

                    pnConta.Visible = true;
                    pnConta.Top = 70;
                    pnConta.Left = Width / 2 - pnConta.Width / 2;
                    break;
               
                case 32:
                    btnSalvar.Enabled = true;
                    if (Formulario == "Fn_19_00") pnValores.Width = 269;
                    pnValores.Left = Width / 2 - pnValores.Width / 2;

                    txtValor.Enabled = true;

                    btnLimpar.Visible = false;

                    pnConta.Visible = true;
                    pnConta.Top = 70;
                    pnConta.Left = Width / 2 - pnConta.Width / 2;
                    break;

            }

            // Preselects a payment plan based on the calling form. Any exception inside a case is
            // swallowed, which keeps whatever was set before it.
            switch (Formulario)
            {
                case "Oc_02_00":
                    try
                    {
                        // Reads the caller's order. A plan id above zero switches to plan mode,
                        // loads the plans if the table is empty, and selects the plan whose
                        // record_id matches.
                        if (compras.Oc_01_00.oc_01_00.dts4.pedido.Rows.Count > 0)
                        {
                            if (Convert.ToInt32(compras.Oc_01_00.oc_01_00.dts4.pedido.Rows[0]["plano_pagamento_id"]) > 0)
                            {
                                radioPlano.Checked = true;
                                radioDiaFixo_Click(radioPlano, new EventArgs());
                                if (dsPlanos.Rows.Count == 0) MontaPlanos();
                                // The lookup goes by record_id, but the combo is set from the
                                // row's plano column.
                                DataRow[] Drr = dsPlanos.Select("record_id = " + compras.Oc_01_00.oc_01_00.dts4.pedido.Rows[0]["plano_pagamento_id"].ToString());
                                if (Drr.Length > 0)
                                    comboPlano.SelectedValue = Convert.ToInt32(Drr[0]["plano"]);
                                btnSalvar.Enabled = true;
                            }
                        }
                    }
                    catch
                    {
                    }
                    break;
                case "Co_07_10":
                    try
                    {
                        // Same as Oc_02_00, except that a matched plan also generates the
                        // installments at once through btnGerar_Click.
                        if (compras.Co_07_00.ComprasCompleto.dts4.pedido.Rows.Count > 0)
                        {
                            if (Convert.ToInt32(compras.Co_07_00.ComprasCompleto.dts4.pedido.Rows[0]["plano_pagamento_id"]) > 0)
                            {
                                radioPlano.Checked = true;
                                radioDiaFixo_Click(radioPlano, new EventArgs());
                                if (dsPlanos.Rows.Count == 0) MontaPlanos();
                                DataRow[] Drr = dsPlanos.Select("record_id = " + compras.Co_07_00.ComprasCompleto.dts4.pedido.Rows[0]["plano_pagamento_id"].ToString());
                                if (Drr.Length > 0)
                                {
                                    comboPlano.SelectedValue = Convert.ToInt32(Drr[0]["plano"]);
                                    btnGerar_Click(new object(), new EventArgs());
                                }
                                btnSalvar.Enabled = true;
                            }
                        }
                    }
                    catch
                    {
                    }
                    break;
                case "Fa_10_12":
                    try
                    {
                        if (Ge_23_23.ge_23_00.dts4.pedido.Rows.Count > 0)
                        {
                            // Here plans are loaded even when the order has no plan, because the
                            // value rule below sets comboPlano by text and needs the list filled.
                            if (dsPlanos.Rows.Count == 0) MontaPlanos();
                            if (Convert.ToInt32(Ge_23_23.ge_23_00.dts4.pedido.Rows[0]["plano_pagamento_id"]) > 0)
                            {
                                radioPlano.Checked = true;
                                radioDiaFixo_Click(radioPlano, new EventArgs());
                                DataRow[] Drr = dsPlanos.Select("record_id = " + Ge_23_23.ge_23_00.dts4.pedido.Rows[0]["plano_pagamento_id"].ToString());
                                if (Drr.Length > 0)
                                {
                                    comboPlano.SelectedValue = Convert.ToInt32(Drr[0]["plano"]);
                                    btnGerar_Click(new object(), new EventArgs());
                                }
                                btnSalvar.Enabled = true;
                            }
                        }

                        //Regra de selecionar forma de pagto por determinado valor

                        for(int i = 0; i < dtRegraFormas.Rows.Count; i++)
                        {
                            // The bounds are inclusive and the first matching rule wins. With a
                            // value of 150 and rules 0–100 and 100.01–500, the second rule's plan
                            // is chosen, and the radios and grid are locked so the plan cannot be
                            // changed. A txtValor that does not parse throws, and the rule is
                            // silently skipped.
                            double valor = Convert.ToDouble(txtValor.Text);
                            if (Convert.ToDouble(valor) >= Convert.ToDouble(dtRegraFormas.Rows[i]["valor_inicial"]) && Convert.ToDouble(valor) <= Convert.ToDouble(dtRegraFormas.Rows[i]["valor_final"]))
                            {
                                radioPlano.Checked = true;
                                radioDiaFixo_Click(radioDiaFixo, new EventArgs());
                                comboPlano.Text = dtRegraFormas.Rows[i]["forma_pagto"].ToString();
                                radioDiaFixo.Enabled = false;
                                radioParcelas.Enabled = false;
                                usando_regra = true;
                                grid31.ReadOnly = true;
                                break;
                            }
                        }
                    }
                    catch
                    {
                    }
                    break;
                case "Fn_19_00":
                    try
                    {
                        // Fn_19_00 applies only the value-range rule, with no order-based plan.
                        for (int i = 0; i < dtRegraFormas.Rows.Count; i++)
                        {
                            double valor = Convert.ToDouble(txtValor.Text);
                            if (Convert.ToDouble(valor) >= Convert.ToDouble(dtRegraFormas.Rows[i]["valor_inicial"]) && Convert.ToDouble(valor) <= Convert.ToDouble(dtRegraFormas.Rows[i]["valor_final"]))
                            {
                                radioPlano.Checked = true;
                                radioDiaFixo_Click(radioDiaFixo, new EventArgs());
                                comboPlano.Text = dtRegraFormas.Rows[i]["forma_pagto"].ToString();
                                radioDiaFixo.Enabled = false;
                                radioParcelas.Enabled = false;
                                usando_regra = true;
                                grid31.ReadOnly = true;
                                break;
                            }
                        }
                    }
                    catch
                    {
                    }
                    break;
            }
        }

        /// <summary>
        /// The shared setup for plan-based types: it loads the plans, applies the default plan and
        /// fixed-day mode, fills the grid, and shows the account panel. The fixed day comes from
        /// the second row of empresa_parametro, so that table needs at least two rows.
        /// </summary>
        private void TelaPadrao()
        {
            MontaPlanos();
            VerificaPlanoPadrao();
            radioDiaFixo_Click(new object(), new EventArgs());
            grid31.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill;
            txtDiaFixo.Text = dts3.empresa_parametro.Rows[1]["campo_string"].ToString();
            pnConta.Visible = true;
        }

        //Pix
        public void GerarPix(string chave, string nome, string cidade, double valor)
        {
            // Phone keys get the +55 country code in front. Every other key type is passed as
            // typed.
            string tipo_chave = "";
            if (cbTipoChave.Text == "Telefone")
            {
                tipo_chave = "+55";
            }

            Mestre.classes.gerar_qrcode_pix QrCode = new Mestre.classes.gerar_qrcode_pix();
            // The payload is kept in qrcode_pix, and the same string fills the text box and is
            // rendered as the QR image.
            qrcode_pix = QrCode.gerar_qrcode(0, tipo_chave+chave, "", nome, cidade, valor, complemento_info);
            txtQrCodePix.Text = qrcode_pix;
            picQrcode.Image = QrCode.GerarImgQRCode(qrcode_pix);
        }

        private void btnSalvar_Click(object sender, EventArgs e)
        {
            // Ends pending edits in the binding source and the grid so that a value still being
            // typed reaches caixa_movimento before validation and GeraCaixa.
            caixamovimentoBindingSource.EndEdit();
            grid31.EndEdit();

            // Both sides are rounded to cents before comparing, so floating-point noise does not
            // reject an exact remainder. For example, with ValorPedido 100 and Saldo 40, the most
            // allowed is 60.00, and entering 60.01 resets the field to 60.00; so does an amount that
            // is not a number.
            double valor_digitado;
            if(!double.TryParse(txtValor.Text, out valor_digitado) || Math.Round(valor_digitado,2) > Math.Round(ValorPedido - Saldo, 2))
            {
                MessageBox.Show("O valor não pode ser maior que a venda ou que a soma das formas de pagamento!", "Valor incorreto!", MessageBoxButtons.OK, MessageBoxIcon.Information);
                // "n2" formats with two decimals and the culture's group separator, resetting the
                // field to the largest allowed amount.
                txtValor.Text = ((ValorPedido - Saldo)).ToString("n2");
                txtValor.Focus();
            }
            else
            {
                bool salva = true;
                // For type 17, every movement row needs a typed line that is neither empty nor
                // "0". A DBNull value converts to an empty string and fails too. The first bad row
                // stops the check and blocks saving.
                if (FormaPagto == 17)
                {
                    for (int i = 0; i < dts1.caixa_movimento.Rows.Count; i++)
                    {
                        if (!string.IsNullOrEmpty(dts1.caixa_movimento.Rows[i]["linha_digitavel"].ToString()))
                        {
                            if (dts1.caixa_movimento.Rows[i]["linha_digitavel"].ToString() == "0")
                            {
                                salva = false;
                                MessageBox.Show("Linha digitável inválido!", "Erro", MessageBoxButtons.OK, MessageBoxIcon.Error);
                                break;
                            }
                            
                        }
                        else
                        {
                            salva = false;
                            MessageBox.Show("Linha digitável inválido!", "Erro", MessageBoxButtons.OK, MessageBoxIcon.Error);
                            break;
                        }
                    }
                }
               
                // Saving and closing happen only after both the amount check and the line check
                // pass. A failed check leaves the form open for correction.
                if (salva)
                {
                    GeraCaixa();
                    Close();
                }
            }
        }
    }
}
