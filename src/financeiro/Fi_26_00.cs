/*
 * Builds the installment schedule for one payment type of an order and keeps it in the bound
 * caixa_movimento table. The constructor copies the caller's cash-movement rows, shows only rows
 * of the requested type, adds up the other types into Saldo, and proposes the amount still open.
 * btnGerar_Click clears the bound table and rebuilds it with one of three schemes: a count at a
 * day interval, a fixed day of each month, or a stored plan. Each scheme splits the amount evenly
 * and puts the rounding remainder on the last row. When the caller is "Fa_10_12", especificos can
 * shift the numbering, and the first row can carry taxes or freight.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.Linq;
using System.Windows.Forms;
using padrao;
using Mestre;
using Mestre.classes;
using Mestre.Pix;
using Meus_Controles;
using Cobranca_classes;
using Mestre.Pix.brasil;
using nota;

namespace financeiro
{
    public partial class Fi_26_00 : Meus_Controles.Form_pai2
    {
        /// <summary>
        /// Number written into the next generated row. It is reset to 1 on every generation and
        /// advanced past any rows counted in parcelas_criadas.
        /// </summary>
        int parcela = 1;
        int cheque = 0;
        int mes = 0;
        int ano = 0;
        int Linhas = 0;
        int bgConcluido = 0;
        int Pedido = 0;
        int IDCaixa = 0;
        int Tipo_conta = 1; // 1* - Entradas / 2 - SAidas
        double ValorPedido = 0;
        double lancado = 0;
        /// <summary>
        /// Sum of the non-deleted caller rows whose tipo differs from FormaPagto, each rounded to 2
        /// places. It is computed once in the constructor, and ValorPedido - Saldo is the most this
        /// form may schedule.
        /// </summary>
        double Saldo = 0;
        string Nome_Cliente = "";        
        DateTime data1 = new DateTime(), data2 = new DateTime(), data3= new DateTime();
        /// <summary>
        /// Upper limit on installments. Each scheme accepts a count n only when n &lt;=
        /// ParcelaEmpresa.
        /// </summary>
        int ParcelaEmpresa;
        int Empresa = Mestre.Properties.Settings.Default.SettingEmpresa;
        public int FormaPagto = 0;
        private int Diversos_id;
        public long ContaPadrao = 0;
        private double prestacao, totPar, diferenca, Tot;
        /// <summary>
        /// Holds every row passed in by the caller, of all payment types, while the bound table
        /// keeps only the filtered view for this form.
        /// </summary>
        public dataset.dts1.caixa_movimentoDataTable dtCaixaMovimento = new dataset.dts1.caixa_movimentoDataTable();
        bool lanca = false;
        bool sispag = false;
        bool usando_regra = false;
        Mestre.classes.comandos_sql Consulta = new Mestre.classes.comandos_sql();
        Mestre.classes.comandos_sql Consulta2 = new Mestre.classes.comandos_sql();
        DataTable dtRegraFormas = new DataTable();
        string Formulario;
        string qrcode_pix = "";
        private double valorImpostos = 0;
        double ValorCaixa = 0;
        int parcelas_criadas = 0;
        string cheque_capturado = "";
        public string complemento_info = "";
        public string cidade_pix = "";
        public string nome_pix = "";
        List<string> bancos_disponiveis_consulta_pix = new List<string> { "033", "001" };
        int tempo_pagamento = 60;
        int tempo_pagamento_original = 60;
        int tempo_consulta_pix = 0;
        public bool pix_pago_sucesso = false;
        /// <summary>
        /// Set to the most recently constructed instance so other code can reach the open form
        /// through the class.
        /// </summary>
        public static Fi_26_00 fi_26_00;
        private string txtIDPix = "";
        private int AmbientePIX = 0;
        public DataTable dtCartao = new DataTable();
        /// <summary>
        /// The caller passes the order, the party id, the order total and its existing cash rows.
        /// FormaPagto picks which rows this form edits, and habilitado decides whether editing is
        /// allowed when an amount is still open.
        /// </summary>
        public Fi_26_00(int pedido, int diversos_id, string nome_cliente, double valorpedido, DataTable dtCaixa, int id_caixa, string formulario, int formapagto, bool habilitado, int tipo_conta)
        {            
            InitializeComponent();
            fi_26_00 = this;
            Formulario = formulario;
            FormaPagto = formapagto;
            ValorPedido = valorpedido;
            IDCaixa = id_caixa;            
            Nome_Cliente = nome_cliente;
            Diversos_id = diversos_id;
            Pedido = pedido;
            Tipo_conta = tipo_conta;

            //Preenchendo o dataset de programação de caixa sendo criado ou alterando.
            dtCaixaMovimento.Merge(dtCaixa, true, MissingSchemaAction.Add);
            //Preenchendo o dataset de movimento de caixa apenas com as linhas do tipo solicitado.
            DataRow[] rows = dtCaixa.Select("tipo = " + FormaPagto);
            // The whole caller table, all types included, is merged into the bound table only when
            // at least one row of this type exists. The binding-source filter then hides the rows
            // of other types.
            if (rows.Length != 0)
                dts1.caixa_movimento.Merge(dtCaixa, true, MissingSchemaAction.Add);
            //Filtrando no binding source as linhas do tipo solicitado.
            caixamovimentoBindingSource.Filter = "tipo = " + FormaPagto;
            // Total_Prog collects the amount already scheduled for this type. For example, with an
            // order of 100, other types holding 30 and 20, and none of this type, Saldo is 50 and
            // the proposed amount is 50.00.
            double Total_Prog = 0;
            for (int i = 0; i < dtCaixa.Rows.Count; i++)
            {
                // Reading fields from a row in the Deleted state throws, so those rows are left
                // out of both sums.
                if (dtCaixa.Rows[i].RowState != DataRowState.Deleted)
                {
                    if (dtCaixa.Rows[i]["tipo"].ToString() == FormaPagto.ToString())
                        Total_Prog += Convert.ToDouble(dtCaixa.Rows[i]["valor"]);
                    else
                        Saldo += Math.Round(Convert.ToDouble(dtCaixa.Rows[i]["valor"]), 2);
                }
            }
            // With nothing yet scheduled for this type, the open remainder is proposed. Otherwise
            // the existing total for this type is shown, so editing keeps the earlier amount.
            if (Total_Prog == 0)
                txtValor.Text = (ValorPedido - Saldo).ToString("n2");
            else
                txtValor.Text = Total_Prog.ToString("n2");

            txtValorRecebido.Text = txtValor.Text;

            // When the other types already cover the whole order, the form is disabled whatever
            // habilitado says.
            if (ValorPedido - Saldo == 0)
            {
                DesabilitaForm(false);
                MessageBox.Show("O valor do pedido já foi completado com as formas escolhidas.", "Valor já completado", MessageBoxButtons.OK, MessageBoxIcon.Information);
            }
            else
                DesabilitaForm(habilitado);

            // Id of the party whose name and city become the PIX receiver. Depending on the
            // calling screen it is either the company setting or diversos_id.
            int empresa = 0;
            switch (formulario)
            {
                case "Ns_01_00"://Nota de entrada e cadastro de despesa da nota de saída
                    txtValor.Enabled = false;
                    if (Ns_01_00.ns_01_00.financeiro_especifico)
                        btnImpostos.Visible = true;
                    if (Ns_01_00.ns_01_00.financeiro_especifico && Ns_01_00.ns_01_00.ParametrosFinanceirosEspecificos.Rows.Count == 0)
                        btnImpostos_Click(new object(), new EventArgs());
                    empresa = Empresa;
                    break;
                case "Co_07_10"://Compras
                    if (compras.Co_07_00.ComprasCompleto.financeiro_impostos)
                        btnImpostos.Visible = true;
                    if (compras.Co_07_00.ComprasCompleto.financeiro_impostos && compras.Co_07_10.PagamentoCompras.ParametrosFinanceirosEspecificos.Rows.Count == 0)
                        btnImpostos_Click(new object(), new EventArgs());
                    empresa = diversos_id;
                    break;
                case "Fa_10_12"://Saida
                    if (Ge_79_00.frmGe_79_00.financeiro_impostos)
                        btnImpostos.Visible = true;
                    if (Ge_79_00.frmGe_79_00.financeiro_impostos && Ge_79_00.frmGe_79_00.dtParametrosFinanceirosEspecificos.Rows.Count == 0)
                        btnImpostos_Click(new object(), new EventArgs());
                    empresa = Empresa;
                    break;
                case "Ns_04_10": //Biblioteca.
                    btnImpostos.Visible = false;
                    txtValor.Enabled = true;
                    // For this caller, tipo_conta 2 takes the receiver from diversos_id, and any
                    // other value takes it from the company setting.
                    if (tipo_conta == 2)
                    {
                        empresa = diversos_id;//puxa id do fornecedor
                    }
                    else
                    {
                        empresa = Empresa;
                    }
                    break;
                case "Cp_01_20": //Parcelas do cliente.
                    btnImpostos.Visible = false;
                    txtValor.Enabled = true;
                    empresa = Empresa;
                    break;
                case "Cp_06_20": //Parcelas do cliente ao fechar a caixa.
                    btnImpostos.Visible = false;
                    txtValor.Enabled = true;
                    empresa = Empresa;
                    break;
                case "Cp_04_10":
                    btnImpostos.Visible = false;
                    txtValor.Enabled = true;
                    empresa = diversos_id;
                    break;
                case "Nt_02_20":
                    empresa = Empresa;
                    break;

                case "Nt_08_20":
                    empresa = Empresa;
                    break;
                case "Fn_19_00":
                    empresa = Empresa;
                    // Copies the order text from the open Fn_19_00 form. That form instance must
                    // exist when this constructor runs.
                    complemento_info = financeiro2.Fn_19_00.fn_19_00.txt_loc_pedido.Text;
                    break;
                case "Oc_02_00":
                    empresa = diversos_id;
                    break;
                default:
                    btnImpostos.Visible = false;
                    txtValor.Enabled = true;
                    break;
            }
            //dados do recebedor para o pix
            if (formapagto == 30)
            {
                // The id is an int, so the concatenated filter holds only digits. Only the first
                // row is read, and the query must return at least one address of type 1 for that
                // id.
                DataTable DT = Consulta.RetornaDataSet("SELECT d.cgc_cic, d.nome, de.cidade " +
                                                               " FROM diversos d, diversos_enderecos de " +
                                                               " WHERE d.record_id = de.empresa_id " +
                                                               " AND de.tipo_endereco = 1 " +
                                                               " AND d.record_id = " + empresa).Tables[0];
                cidade_pix = DT.Rows[0]["cidade"].ToString();
                nome_pix = DT.Rows[0]["nome"].ToString();
            }

        }

        /// <summary>
        /// Every accumulator is reset first, so pressing the button again rebuilds the schedule
        /// from scratch rather than adding to the last one.
        /// </summary>
        public void btnGerar_Click(object sender, EventArgs e)
        {
            totPar = 0;
            diferenca = 0;
            parcela = 1;
            cheque = 0;
            mes = 0;
            Tot = ValorPedido;
            ValorCaixa = 0;
            parcelas_criadas = 0;
            mascara_verifica.Visible = false;
            // Empty interval or day fields fall back to 30.
            if (String.IsNullOrEmpty(txtDiaFixo.Text))
                txtDiaFixo.Text = "30";
            if (String.IsNullOrEmpty(txtIntervalo.Text))
                txtIntervalo.Text = "30";
            if (txtValor.Text != "")
            {
                // An amount above the open remainder is replaced by the remainder after a warning,
                // and generation continues with the corrected value.
                if (Convert.ToDouble(txtValor.Text) > Math.Round(ValorPedido - Saldo, 2))
                {
                    MessageBox.Show("O valor não pode ser maior que a venda ou que a soma das formas de pagamento!", "Valor incorreto!", MessageBoxButtons.OK, MessageBoxIcon.Information);
                    txtValor.Text = (ValorPedido - Saldo).ToString("n2");
                }
                string banco, agencia, conta;
                int cheqInic;
                // These are masked fields: trimming the underscore prompt characters detects an
                // empty entry, which becomes "0" or 0.
                banco = txtBanco.Text.Trim('_').Length == 0 ? "0" : txtBanco.Text;
                cheqInic = txtCheque.Text.Trim('_').Length == 0 ? 0 : Convert.ToInt32(txtCheque.Text);
                agencia = txtAgencia.Text.Trim('_').Length == 0 ? "0" : txtAgencia.Text;
                conta = txtConta.Text.Trim('_').Length == 0 ? "0" : txtConta.Text;

                ValorCaixa = Convert.ToDouble(txtValor.Text);
                double valorFrete = 0;
                // When the Ge_79_00 form or its freight field is unavailable, the exception is
                // swallowed, so valorFrete stays 0 and ValorCaixa is unchanged. Under setting 3
                // with no existing financial rows, freight is taken out of the split base here and
                // added back to the first row below.
                try
                {
                    valorFrete = Convert.ToDouble(Ge_79_00.frmGe_79_00.txtValorFrete.Text);
                    if (Ge_79_00.frmGe_79_00.configuracoes_automaticas && Ge_79_00.frmGe_79_00.calc_nota.Configuracoes.Config_financ == 3 && nota.Fa_10_12.fa_10_12.dtFinanceiro.Rows.Count == 0)
                    {
                        ValorCaixa -= valorFrete;
                    }
                }
                catch
                { }
                // With the start box ticked, the schedule begins at the chosen date. Otherwise it
                // begins today.
                if (ckInicio.Checked)
                {
                    data1 = dateInicio.Value;
                }
                else
                {
                    data1 = DateTime.Today;
                }
                // Removes every row from the bound table, including rows of other types merged in
                // by the constructor. dtCaixaMovimento still holds them.
                dts1.caixa_movimento.Rows.Clear();

                if (radioParcelas.Checked)
                {
                    // The length test runs first, so an empty field never reaches int.Parse.
                    if (txtCondicao.Text.Trim().Length > 0 && int.Parse(txtCondicao.Text) > 0)
                    {
                        if (!(ParcelaEmpresa < int.Parse(txtCondicao.Text)))
                        {
                            if (Formulario == "Fa_10_12")
                            {
                                if (Fa_10_12.fa_10_12.dtFinanceiro.Rows.Count == 0)
                                {
                                    // Runs only for "Fa_10_12" with no financial rows yet.
                                    // Numbering then starts after the parcelas_criadas rows, so
                                    // parcela == 1 below no longer matches and the first generated
                                    // row gets no tax or freight.
                                    especificos(Convert.ToInt32(txtCondicao.Text));
                                    parcela += parcelas_criadas;
                                }
                            }
                            // Each installment is the base rounded to cents. For example, 100 over
                            // 3 gives 33.33, and the missing 0.01 is fixed on the last row.
                            prestacao = Math.Round(ValorCaixa / Convert.ToInt32(txtCondicao.Text), 2);
                            for (int i = 0; i < Convert.ToInt32(txtCondicao.Text); i++)
                            {
                                // With a start date, the first row falls on that date and each
                                // later row one interval after the previous one. Without it, the
                                // first row is already one interval after today, so interval 30
                                // gives today+30, today+60, and so on.
                                if (ckInicio.Checked)
                                {
                                    if (i > 0)
                                    {
                                        data1 = data1.AddDays(double.Parse(txtIntervalo.Text));
                                    }
                                }
                                else
                                {
                                    data1 = data1.AddDays(double.Parse(txtIntervalo.Text));
                                }
                                DataRow dr = dts1.caixa_movimento.NewRow();
                                dr["parcela"] = parcela;
                                if (ckInicio.Checked && i == 0)
                                {
                                    dr["vencimento"] = dateInicio.Value;
                                }
                                else
                                {
                                    dr["vencimento"] = data1;
                                }
                                // Every row gets the payment-form text that the Shown handler
                                // placed in label_Controles.
                                dr["codigo_barra"] = label_Controles.Text.Trim();
                                // Only the row numbered 1 may carry the extra amount, and the
                                // extra depends on Config_financ: 2 adds valorImpostos, 3 adds
                                // freight back.
                                if (parcela == 1)
                                {
                                    if (Formulario == "Fa_10_12")
                                    {
                                        if (Ge_79_00.frmGe_79_00.configuracoes_automaticas && Ge_79_00.frmGe_79_00.calc_nota.Configuracoes.Config_financ == 2 && Fa_10_12.fa_10_12.dtFinanceiro.Rows.Count == 0) //calculo de pis e cofins
                                        {
                                            dr["valor"] = prestacao + valorImpostos;
                                        }
                                        else if (Ge_79_00.frmGe_79_00.configuracoes_automaticas && Ge_79_00.frmGe_79_00.calc_nota.Configuracoes.Config_financ == 3 && Fa_10_12.fa_10_12.dtFinanceiro.Rows.Count == 0)//valor frete
                                        {
                                            dr["valor"] = prestacao +  Convert.ToDouble(Ge_79_00.frmGe_79_00.txtValorFrete.Text);
                                        }
                                        else
                                        {
                                            dr["valor"] = prestacao;
                                        }
                                    }
                                    else
                                        dr["valor"] = prestacao;
                                }
                                else
                                {
                                    dr["valor"] = prestacao;
                                }
                                dr["tipo"] = FormaPagto;
                                dr["banco"] = banco;
                                dr["agencia"] = agencia;
                                dr["conta"] = conta;
                                dr["cheque"] = cheqInic;
                                dr["nota"] = 0;

                                dts1.caixa_movimento.Rows.Add(dr);
                                // Consecutive rows get consecutive cheque numbers starting from
                                // the typed one, or from 0 when none was typed.
                                cheqInic++;
                                parcela++;
                                mes++;
                            }
                            // Adds up, cent-rounded, every row now in the table, not only the ones
                            // this loop created.
                            for (int i = 0; i < dts1.caixa_movimento.Rows.Count; i++)
                            {
                                totPar += Math.Round(Convert.ToDouble(dts1.caixa_movimento.Rows[i]["valor"]), 2);
                            }
                            // The remainder is measured against the amount field, not ValorCaixa,
                            // so freight added back to the first row is counted. Example: amount
                            // 110 with freight 10 over 3 installments gives a base of 100 and
                            // prestacao 33.33. The rows are 43.33, 33.33 and 33.33, which total
                            // 109.99, so the last row becomes 33.34.
                            diferenca = Convert.ToDouble(txtValor.Text) - totPar;

                            // The rounding remainder, positive or negative, goes onto the last
                            // row. The count was checked to be above zero, so at least one row
                            // exists.
                            dts1.caixa_movimento.Rows[dts1.caixa_movimento.Rows.Count - 1]["valor"] = Convert.ToDouble(dts1.caixa_movimento.Rows[dts1.caixa_movimento.Rows.Count - 1]["valor"]) + diferenca;
                            lancado = ValorPedido;

                        }
                        else
                        {
                            MessageBox.Show("Número de parcelas não permitido !", "Atenção...", MessageBoxButtons.OK, MessageBoxIcon.Information);
                        }

                    }
                }
                if (radioDiaFixo.Checked)
                {
                    // These locals hide the mes and ano fields. The loop further down uses
                    // this.mes and this.ano to step through months.
                    int mes = System.DateTime.Today.Month;
                    int ano = System.DateTime.Today.Year;
                    if (int.Parse(txtParcelas_dia.Text) > 0 && !(ParcelaEmpresa < int.Parse(txtParcelas_dia.Text)))
                    {

                        // One month is subtracted because the loop advances the month before
                        // building each date, so the first due date lands in the start date's own
                        // month. For example, a March start gives February here and a first due
                        // date in March.
                        if (ckInicio.Checked)
                        {
                            mes = dateInicio.Value.Month;
                            if (mes == 1)
                            {
                                mes = 12;
                                ano = dateInicio.Value.Year - 1;
                            }
                            else
                            {
                                mes = mes - 1;
                                ano = dateInicio.Value.Year;
                            }
                        }
                        else
                        {
                            // Without a start date the current month is used, so the first due
                            // date falls in the following month. For Empresa 33, after day 25 the
                            // starting month moves one further, wrapping December into January of
                            // the next year.
                            mes = DateTime.Now.Month;
                            ano = DateTime.Now.Year;
                            switch (Empresa)
                            {
                                case 33:
                                    if (DateTime.Now.Day > 25)
                                    {
                                        mes = mes + 1;
                                        if (mes > 12)
                                        {
                                            mes = 1;
                                            ano = ano + 1;
                                        }
                                    }
                                    break;
                            }
                        }

                        if (ckInicio.Checked)
                        {
                            try
                            {
                                // A day that does not exist in that month makes the DateTime
                                // constructor throw, and the last day of the month is used
                                // instead. data3 only supplies the starting month and year to the
                                // loop.
                                data3 = new DateTime(ano, mes, int.Parse(txtDiaFixo.Text));
                            }
                            catch (Exception)
                            {
                                data3 = new DateTime(ano, mes, DateTime.DaysInMonth(ano, mes));
                            }
                        }
                        else
                        {
                            try
                            {
                                data3 = new DateTime(ano, mes, System.DateTime.Now.Day);
                            }
                            catch (Exception)
                            {
                                data3 = new DateTime(ano, mes, DateTime.DaysInMonth(ano, mes));
                            }
                        }

                        if (Formulario == "Fa_10_12")
                        {
                            if (Fa_10_12.fa_10_12.dtFinanceiro.Rows.Count == 0)
                            {
                                especificos(Convert.ToInt32(txtParcelas_dia.Text));
                                parcela += parcelas_criadas;
                            }
                        }
                        prestacao = Math.Round(ValorCaixa / Convert.ToInt32(txtParcelas_dia.Text), 2);
                        this.mes = data3.Month;
                        this.ano = data3.Year;
                        for (int i = 0; i < int.Parse(txtParcelas_dia.Text); i++)
                        {
                            // The month is advanced before the date is built, and it wraps from 13
                            // to January of the next year.
                            this.mes++;
                            if (this.mes == 13)
                            {
                                this.mes = 1;
                                this.ano++;
                            }
                            try
                            {
                                // Each due date uses the chosen day, clamped to the month's
                                // length. Day 31, for example, becomes the last day of a 30-day
                                // month or of February.
                                data3 = new DateTime(this.ano, this.mes, int.Parse(txtDiaFixo.Text));
                            }
                            catch (Exception)
                            {
                                data3 = new DateTime(this.ano, this.mes, DateTime.DaysInMonth(this.ano, this.mes));
                            }
                            DataRow dr = dts1.caixa_movimento.NewRow();
                            dr["parcela"] = parcela;
                            dr["vencimento"] = data3;
                            if (parcela == 1)
                            {
                                if (Formulario == "Fa_10_12")
                                {
                                    if (Ge_79_00.frmGe_79_00.configuracoes_automaticas && Ge_79_00.frmGe_79_00.calc_nota.Configuracoes.Config_financ == 2 && Fa_10_12.fa_10_12.dtFinanceiro.Rows.Count == 0) //calculo de pis e cofins
                                    {
                                        dr["valor"] = prestacao + valorImpostos;
                                    }
                                    else if (Ge_79_00.frmGe_79_00.configuracoes_automaticas && Ge_79_00.frmGe_79_00.calc_nota.Configuracoes.Config_financ == 3 && Fa_10_12.fa_10_12.dtFinanceiro.Rows.Count == 0)//valor frete
                                    {
                                        dr["valor"] = prestacao + Convert.ToDouble(Ge_79_00.frmGe_79_00.txtValorFrete.Text);
                                    }
                                    else
                                    {
                                        dr["valor"] = prestacao;
                                    }
                                }
                                else
                                    dr["valor"] = prestacao;
                            }
                            else
                            {
                                dr["valor"] = prestacao;
                            }
                            dr["tipo"] = FormaPagto;
                            dr["codigo_barra"] = label_Controles.Text.Trim();
                            dr["tipo"] = FormaPagto;
                            dr["banco"] = banco;
                            dr["agencia"] = agencia;
                            dr["conta"] = conta;
                            dr["cheque"] = cheqInic;
                            dr["nota"] = 0;

                            dts1.caixa_movimento.Rows.Add(dr);
                            parcela++;
                            cheqInic++;
                        }
                        for (int i = 0; i < dts1.caixa_movimento.Rows.Count; i++)
                        {
                            totPar += Math.Round(Convert.ToDouble(dts1.caixa_movimento.Rows[i]["valor"]), 2);
                        }
                        diferenca = Convert.ToDouble(txtValor.Text) - totPar;
                        dts1.caixa_movimento.Rows[dts1.caixa_movimento.Rows.Count - 1]["valor"] = Convert.ToDouble(dts1.caixa_movimento.Rows[dts1.caixa_movimento.Rows.Count - 1]["valor"]) + diferenca;

                        // Unlike the other two schemes, this one records ValorCaixa, which is the
                        // amount after any freight deduction, rather than ValorPedido.
                        lancado = ValorCaixa;

                    }
                    else
                    {
                        MessageBox.Show("Número de parcelas não permitido !", "Atenção...", MessageBoxButtons.OK, MessageBoxIcon.Information);
                    }
                }
                if (radioPlano.Checked)
                {
                    // An empty plan list stops generation before Save is enabled. The bound table
                    // has already been cleared at this point.
                    if (comboPlano.Items.Count == 0)
                    {
                        MessageBox.Show("Não existe forma de pagametros! Selecione outra opção!", "Atenção...", MessageBoxButtons.OK, MessageBoxIcon.Information);
                        return;
                    }
                    Linhas = 0;
                    parcela = 1;
                    mes = 0;
                    // Counts the conditions of the selected plan. The casts require the plano
                    // column and SelectedValue to hold short values.
                    for (int i = 0; i < dts4.planos_condicoes.Rows.Count; i++)
                    {
                        if ((short)dts4.planos_condicoes.Rows[i]["plano"] == (short)comboPlano.SelectedValue)
                        {
                            Linhas++;
                        }
                    }
                    // The number of plan conditions is the installment count, so it must be
                    // positive and no greater than ParcelaEmpresa.
                    if (Linhas > 0 && !(ParcelaEmpresa < Linhas))
                    {
                        if (Formulario == "Fa_10_12")
                        {
                            if (Fa_10_12.fa_10_12.dtFinanceiro.Rows.Count == 0)
                            {
                                especificos(Convert.ToInt32(Linhas));
                                parcela += parcelas_criadas;
                            }
                        }
                        prestacao = Math.Round(ValorCaixa / Linhas, 2);
                        for (int i = 0; i < dts4.planos_condicoes.Rows.Count; i++)
                        {
                            if ((short)dts4.planos_condicoes.Rows[i]["plano"] == (short)comboPlano.SelectedValue)
                            {
                                // Each due date is the start date plus that condition's day
                                // offset. data1 is not reassigned inside this loop, so every
                                // offset is counted from the same start.
                                data2 = data1.AddDays((short)dts4.planos_condicoes.Rows[i]["dias"]);
                                Tot -= prestacao;
                                DataRow dr = dts1.caixa_movimento.NewRow();
                                dr["parcela"] = parcela;
                                dr["vencimento"] = data2;
                                if (parcela == 1)
                                {
                                    if (Formulario == "Fa_10_12")
                                    {
                                        if (Ge_79_00.frmGe_79_00.configuracoes_automaticas && Ge_79_00.frmGe_79_00.calc_nota.Configuracoes.Config_financ == 2 && Fa_10_12.fa_10_12.dtFinanceiro.Rows.Count == 0) //calculo de pis e cofins
                                        {
                                            dr["valor"] = prestacao + valorImpostos;
                                        }
                                        else if (Ge_79_00.frmGe_79_00.configuracoes_automaticas && Ge_79_00.frmGe_79_00.calc_nota.Configuracoes.Config_financ == 3 && Fa_10_12.fa_10_12.dtFinanceiro.Rows.Count == 0)//valor frete
                                        {
                                            dr["valor"] = prestacao + Convert.ToDouble(Ge_79_00.frmGe_79_00.txtValorFrete.Text);
                                        }
                                        else
                                        {
                                            dr["valor"] = prestacao;
                                        }
                                    }
                                    else
                                        dr["valor"] = prestacao;
                                }
                                else
                                {
                                    dr["valor"] = prestacao;
                                }
                                dr["tipo"] = FormaPagto;
                                dr["codigo_barra"] = label_Controles.Text.Trim();
                                dr["tipo"] = FormaPagto;
                                dr["banco"] = banco;
                                dr["agencia"] = agencia;
                                dr["conta"] = conta;
                                dr["cheque"] = cheqInic;
                                dr["nota"] = 0;

                                dts1.caixa_movimento.Rows.Add(dr);
                                data1.AddMonths(mes);
                                parcela++;
                                mes++;
                                // Cheque numbers advance only for payment type 4. For any other
                                // type, the first row keeps the typed number and later rows get 0.
                                if (FormaPagto == 4)
                                    cheqInic++;
                                else
                                    cheqInic = 0;

                            }
                        }
                        for (int i = 0; i < dts1.caixa_movimento.Rows.Count; i++)
                        {
                            totPar += Math.Round(Convert.ToDouble(dts1.caixa_movimento.Rows[i]["valor"]), 2);
                        }
                        diferenca = Convert.ToDouble(txtValor.Text) - totPar;
                        // The plan option also puts its rounding remainder on the last row. A plan
                        // with no conditions does not reach this point.
                        dts1.caixa_movimento.Rows[dts1.caixa_movimento.Rows.Count - 1]["valor"] = Convert.ToDouble(dts1.caixa_movimento.Rows[dts1.caixa_movimento.Rows.Count - 1]["valor"]) + diferenca;

                        lancado = ValorPedido;
                    }
                    else
                    {
                        MessageBox.Show("Número de parcelas não permitido !", "Atenção...", MessageBoxButtons.OK, MessageBoxIcon.Information);
                    }
                }
                // Save becomes available once the amount field was non-empty, after whichever
                // scheme ran.
                btnSalvar.Enabled = true;
            }
        }

        private void Fi_26_00_Shown(object sender, EventArgs e)
        {
            // The whole form stays disabled while the two background workers load, so the user
            // cannot generate a schedule before that data is in place.
            Enabled = false;
            bg1.RunWorkerAsync();
            bg2.RunWorkerAsync();
            // The payment-form text shown here is copied into codigo_barra of every row that
            // btnGerar_Click generates.
            label_Controles.Text = PegaForma(FormaPagto);
            txtValor.Focus();
        }
    }
}
