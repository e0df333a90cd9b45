/*
 * Collects how a payment amount is to be split into instalments. The constructor receives the
 * amount, the order total, the payment form name, a type code, any payment rows already entered,
 * and the name of the calling screen. It merges those rows into dts1.caixa_movimento and shows the
 * card-authorisation button for certain type codes. For some callers it also loads value-range
 * rules into dtRegraFormas. carrega_parametro and carrega_tabelas then load company parameters,
 * payment plans, their day conditions and account titles. MontaPlanos turns plans into dsPlanos
 * rows, filtered by those rules when any exist, and VerificaPlanoPadrao uses parameter item 67 to
 * preselect the instalment mode; both read tables that the two loaders fill, so the loaders must
 * run first.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Data;
using System.Linq;
using System.Windows.Forms;
using Mestre;
using estoque;
using Npgsql;
using Meus_Controles;
using Mestre.classes;
using System.Threading;
using System.Security.Cryptography.X509Certificates;

namespace financeiro
{
    public partial class Fa_10_11 : Meus_Controles.Form_pai2
    {
        dataset.dts4 dts4;
        dataset.dts1 dts1;
        Meus_Controles.TextBox_Monetario txtValor;
        ComboBox cbConta;
        Label label13;
        Label label6;
        RadioButton radioParcelas;
        RadioButton radioDiaFixo;
        RadioButton radioPlano;
        MaskedTextBox txtParcelas_dia;
        MaskedTextBox txtDiaFixo;
        Label label7;
        Label label1;
        ComboBox comboPlano;
        DateTimePicker dateInicio;
        CheckBox ckInicio;
        Label label11;
        Meus_Controles.painel_com_bordas panel_dia_fixo;
        Meus_Controles.painel_com_bordas panel_intervalo;
        MaskedTextBox txtIntervalo;
        Label label15;
        Label label16;
        MaskedTextBox txtCondicao;
        BindingSource caixamovimentoBindingSource;
        Meus_Controles.Grid3 grid31;
        Label label4;
        Label label3;
        PictureBox pictureBox3;
        PictureBox pictureBox1;
        Label label2;
        PictureBox pictureBox2;
        Meus_Controles.BotaoGrad2 btn_gerar;
        Meus_Controles.painel_com_bordas panel_pre_definido;
        PictureBox pic_info;
        ToolTip toolTip1;
        public BindingSource bsContas;
        Meus_Controles.painel_com_bordas painel_com_bordas1;
        Meus_Controles.mascara_validar_campos txtBanco;
        Label label5;
        Meus_Controles.mascara_validar_campos txtAgencia;
        Label label8;
        Label label9;
        Meus_Controles.mascara_validar_campos txtConta;
        Label label10;
        Meus_Controles.mascara_validar_campos txtCheque;
        Meus_Controles.painel_com_bordas panel_cheque;
        Meus_Controles.BotaoGrad2 btn_dados_cheque;
        public DataSet ds;
        DataTable dsPlanos;
        DataColumn dataColumn1;
        DataColumn dataColumn2;
        DataColumn record_id;
        DataTable dataTable1;
        DataColumn dataColumn3;
        DataColumn dataColumn4;
        DataColumn dataColumn5;
        DataColumn dataColumn6;
        DataColumn dataColumn7;
        DataColumn dataColumn8;
        DataGridViewTextBoxColumn colParcela;
        DataGridViewTextBoxColumn colCNPJ;
        DataGridViewTextBoxColumn colBanco;
        DataGridViewTextBoxColumn colAgencia;
        DataGridViewTextBoxColumn colConta;
        DataGridViewTextBoxColumn colCheque;
        DataGridViewTextBoxColumn colVencimento;
        DataGridViewButtonColumn colLinha;
        DataGridViewTextBoxColumn colValor;
        Meus_Controles.BotaoGrad2 btn_salvar;
        ComboBox cb_cartao;
        Label label17;
        Meus_Controles.painel_com_bordas panel_cartao;
        Meus_Controles.Button_2 btnImpostos;
        Meus_Controles.BotaoGrad2 btnLimpaCheque;
        Meus_Controles.BotaoGrad2 btnAddParcela;
        Label label12;
        PictureBox picQrcode;
        Panel pnPix;
        Meus_Controles.BotaoGrad2 btnCopyQrcode;
        TextBox txtQrCodePix;
        TextBox txtChavePix;
        Label label18;
        Label label14;
        Meus_Controles.painel_com_bordas pnCodAutCart;
        Meus_Controles.mascara_validar_campos txtCodigoAutorizacao;
        Label label20;
        Meus_Controles.BotaoGrad2 btnCodAutCard;
        Meus_Controles.BotaoGrad2 botaoGrad21;
        Meus_Controles.BotaoGrad2 btnRegistrarBanco;
        Meus_Controles.BotaoGrad2 btnChavesPIX;
        DataTable dtChavesPix;
        DataColumn dataColumn9;
        DataColumn dataColumn10;
        DataColumn dataColumn11;
        DataColumn dataColumn12;
        Meus_Controles.Grid3 grid32;
        public BindingSource bsPix;
        Panel pnChavesPIX;
        Label label19;
        PictureBox picFecharPIX;
        Label lblAguardandoPagto;
        System.Windows.Forms.Timer timerPagtoPix;
        Panel pnAguardandoPagto;
        ProgressBar pbTempoPagto;
        DataColumn dataColumn13;
        DataGridViewTextBoxColumn tipo_chave;
        DataGridViewTextBoxColumn chavepixDataGridViewTextBoxColumn;
        DataGridViewTextBoxColumn bancoDataGridViewTextBoxColumn;
        DataGridViewTextBoxColumn agenciaDataGridViewTextBoxColumn;
        DataGridViewTextBoxColumn contaDataGridViewTextBoxColumn;
        Meus_Controles.BotaoGrad2 btnParar;
        Label lblErro;
        ComboBox cbTipoChave;

        /// <summary>
        /// Company id read from the application settings; every query in carrega_tabelas and
        /// carrega_parametro is restricted to it.
        /// </summary>
        int Empresa_id = Mestre.Properties.Settings.Default.SettingEmpresa;
        int ParcelaEmpresa = 100;
        int tipo_pagto_ = 0;
        decimal total_pedido_ = 0;
        decimal valor_diferenca_ = 0;
        string forma_pagamento = "";
        string Chamando = "";
        /// <summary>
        /// Receives the three card-operator columns in the constructor, matching the columns added
        /// to dts1.caixa_movimento.
        /// </summary>
        dataset.dts1.caixa_movimentoDataTable dtCaixaMovimento = new dataset.dts1.caixa_movimentoDataTable();
        DataTable dt_parametros = new DataTable();
        DataTable dt_cartoes_emp_clientes = new DataTable();
        int parcelas_criadas = 0;
        double valorImpostos = 0;
        double ValorCaixa = 0;
        string cheque_capturado = "";

        //regras para formas de pagamento
        DataTable dtRegraFormas = new DataTable();
        bool usando_regra = false;

        /// <summary>
        /// Same settings value as Empresa_id; the constructor's rule queries use this copy.
        /// </summary>
        int Empresa = Mestre.Properties.Settings.Default.SettingEmpresa;

        //variaveis para PIX QRCode
        string qrcode_pix = "";
        public string complemento_info = "";
        public string cidade_pix = "";
        public string nome_pix = "";
        int tempo_pagamento = 60;
        int tempo_pagamento_original = 60;
        int tempo_consulta_pix = 0;
        public bool pix_pago_sucesso = false;
        string txtIDPix = "";
        int AmbientePIX = 0;

        System.Collections.Generic.List<string> bancos_disponiveis_consulta_pix = new System.Collections.Generic.List<string>() { "033", "001" };
        string chave_padrao_pix = "";
        string conta_banco_padrao = "";

        private System.ComponentModel.IContainer components = null;

        /// <summary>
        /// pagto is merged into the typed caixa_movimento table, so its columns must be compatible
        /// with that schema. chamando is compared against fixed screen names to decide tax-button
        /// behaviour and whether payment-form rules are loaded.
        /// </summary>
        public Fa_10_11(decimal valor_diferenca, decimal total_pedido, string Forma_pagto, int tipo_pagto, DataTable pagto, string chamando)
        {
            InitializeComponent();
            Mestre.classes.comandos_sql c = new Mestre.classes.comandos_sql();

            total_pedido_ = total_pedido;
            valor_diferenca_ = valor_diferenca;
            forma_pagamento = Forma_pagto;
            label_Controles.Text = forma_pagamento;
            tipo_pagto_ = tipo_pagto;
            // Merge copies the caller's payment rows into this form's own typed table before any
            // card-operator columns are added below.
            dts1.caixa_movimento.Merge(pagto);
            Chamando = chamando;

            pnCodAutCart.Width = 324;

            pnAguardandoPagto.Visible = false; //esconde o painel
            this.Width = 552;//redimensiona a largura do form por padrao

            // DataColumnCollection.Add throws if a column with that name already exists, for
            // example one brought in by the Merge above. The empty catch lets construction
            // continue, but any Add after the one that threw in this block is not attempted.
            try
            {
                dts1.caixa_movimento.Columns.Add("operadora_cartao", typeof(string));
                dts1.caixa_movimento.Columns.Add("cnpj_operadora_cartao", typeof(string));
                dts1.caixa_movimento.Columns.Add("operadora_nome_cartao", typeof(string));

                dtCaixaMovimento.Columns.Add("operadora_cartao", typeof(string));
                dtCaixaMovimento.Columns.Add("cnpj_operadora_cartao", typeof(string));
                dtCaixaMovimento.Columns.Add("operadora_nome_cartao", typeof(string));
            }
            catch { }

            // Type codes 2, 3 and 34 to 37 show the authorisation-code button; every other code
            // hides it.
            switch (tipo_pagto)
            {
                case 2:
                case 3:
                case 34:
                case 35:
                case 36:
                case 37:
                    btnCodAutCard.Visible = true;
                    break;
                default:
                    btnCodAutCard.Visible = false;
                    break;
            }

            //busca regras para formas de pagamento
            switch (Chamando)
            {
                case "Ns_01_00":
                    // When the caller enables its specific financial handling, the tax button is
                    // shown.
                    if (nota.Ns_01_00.ns_01_00.financeiro_especifico)
                        btnImpostos.Visible = true;

                    // The tax parameter dialog opens automatically only when the flag is on and no
                    // parameter rows have been captured yet. This avoids reopening it once the
                    // user has filled it in.
                    if (nota.Ns_01_00.ns_01_00.financeiro_especifico && nota.Ns_01_00.ns_01_00.ParametrosFinanceirosEspecificos.Rows.Count == 0)
                        btnImpostos_Click(new object(), new EventArgs());
                    break;
                case "Co_07_10":
                    if (compras.Co_07_00.ComprasCompleto.financeiro_impostos)
                        btnImpostos.Visible = true;

                    if (compras.Co_07_00.ComprasCompleto.financeiro_impostos && compras.Co_07_10.PagamentoCompras.ParametrosFinanceirosEspecificos.Rows.Count == 0)
                        btnImpostos_Click(new object(), new EventArgs());

                    break;
                case "Fa_10_12":
                    if (nota.Ge_79_00.frmGe_79_00.financeiro_impostos)
                        btnImpostos.Visible = true;

                    if (nota.Ge_79_00.frmGe_79_00.financeiro_impostos && nota.Ge_79_00.frmGe_79_00.dtParametrosFinanceirosEspecificos.Rows.Count == 0)
                        btnImpostos_Click(new object(), new EventArgs());

                    // Rules are rows of mensagens with tipo '27' for the current company. Their
                    // descricao field carries the rule packed as
                    // id_plano|forma_pagto|valor_inicial|valor_final.
                    var derp = c.RetornaDataSet("SELECT * FROM mensagens WHERE tipo = '27' AND empresa_id = " + Empresa.ToString()).Tables[0];
                    // Clears earlier rules so only this company's rules from the current query
                    // remain.
                    dtRegraFormas.Rows.Clear();
                    try
                    {
                        dtRegraFormas.Columns.Add("record_id", typeof(int));
                        dtRegraFormas.Columns.Add("id_plano", typeof(int));
                        dtRegraFormas.Columns.Add("forma_pagto", typeof(string));
                        dtRegraFormas.Columns.Add("valor_inicial", typeof(double));
                        dtRegraFormas.Columns.Add("valor_final", typeof(double));
                    }
                    catch (Exception ey){}

                    for (int i = 0; i < derp.Rows.Count; i++)
                    {
                        // Every descricao must split into at least four parts, or indexing temp[3]
                        // throws an IndexOutOfRangeException that is not caught here. Example:
                        // "5|30/60|100|500" yields id_plano 5, forma_pagto "30/60" and range 100
                        // to 500.
                        var temp = derp.Rows[i]["descricao"].ToString().Split('|');
                        DataRow dr = dtRegraFormas.NewRow();
                        dr["record_id"] = derp.Rows[i]["record_id"];
                        // The parts are strings assigned to typed columns, so DataRow converts
                        // them to int or double. A non-numeric part throws an exception here.
                        dr["id_plano"] = temp[0];
                        // forma_pagto is compared in MontaPlanos with the slash-joined day list of
                        // a plan, so it must be written in that same form, for example "30/60/90".
                        dr["forma_pagto"] = temp[1];
                        dr["valor_inicial"] = temp[2];
                        dr["valor_final"] = temp[3];
                        dtRegraFormas.Rows.Add(dr);
                    }

                    break;
                case "Fa_10_10":
                    // Same rule loading as the Fa_10_12 branch, without the tax-button handling.
                    var plas = c.RetornaDataSet("SELECT * FROM mensagens WHERE tipo = '27' AND empresa_id = " + Empresa.ToString()).Tables[0];
                    dtRegraFormas.Rows.Clear();
                    try
                    {
                        dtRegraFormas.Columns.Add("record_id", typeof(int));
                        dtRegraFormas.Columns.Add("id_plano", typeof(int));
                        dtRegraFormas.Columns.Add("forma_pagto", typeof(string));
                        dtRegraFormas.Columns.Add("valor_inicial", typeof(double));
                        dtRegraFormas.Columns.Add("valor_final", typeof(double));
                    }
                    catch (Exception yyy) { }

                    for (int i = 0; i < plas.Rows.Count; i++)
                    {
                        var temp = plas.Rows[i]["descricao"].ToString().Split('|');
                        DataRow dr = dtRegraFormas.NewRow();
                        dr["record_id"] = plas.Rows[i]["record_id"];
                        dr["id_plano"] = temp[0];
                        dr["forma_pagto"] = temp[1];
                        dr["valor_inicial"] = temp[2];
                        dr["valor_final"] = temp[3];
                        dtRegraFormas.Rows.Add(dr);
                    }

                    break;
                case "Fn_19_00":
                    // Same rule loading as the Fa_10_12 branch, without the tax-button handling.
                    var cho = c.RetornaDataSet("SELECT * FROM mensagens WHERE tipo = '27' AND empresa_id = " + Empresa.ToString()).Tables[0];
                    dtRegraFormas.Rows.Clear();
                    try
                    {
                        dtRegraFormas.Columns.Add("record_id", typeof(int));
                        dtRegraFormas.Columns.Add("id_plano", typeof(int));
                        dtRegraFormas.Columns.Add("forma_pagto", typeof(string));
                        dtRegraFormas.Columns.Add("valor_inicial", typeof(double));
                        dtRegraFormas.Columns.Add("valor_final", typeof(double));
                    }
                    catch (Exception ee) { }

                    for (int i = 0; i < cho.Rows.Count; i++)
                    {
                        var temp = cho.Rows[i]["descricao"].ToString().Split('|');
                        DataRow dr = dtRegraFormas.NewRow();
                        dr["record_id"] = cho.Rows[i]["record_id"];
                        dr["id_plano"] = temp[0];
                        dr["forma_pagto"] = temp[1];
                        dr["valor_inicial"] = temp[2];
                        dr["valor_final"] = temp[3];
                        dtRegraFormas.Rows.Add(dr);
                    }
                    break;
                default:
                    btnImpostos.Visible = false;
                    break;
            }
        }

        /// <summary>
        /// Refills three tables used when building the plan list and choosing accounts. Each table
        /// is cleared before its Merge, so only rows from the current company and type code remain.
        /// </summary>
        private void carrega_tabelas()
        {
            Mestre.classes.comandos_sql c = new Mestre.classes.comandos_sql();
            dts4.planos_condicoes.Clear();
            // The join returns condition rows together with their plan's columns. MontaPlanos
            // relies on the plano_id, dias and plano columns coming from this result.
            dts4.planos_condicoes.Merge(c.RetornaDataSet("SELECT * FROM planos_condicoes pc, planos_pagamento pp WHERE pp.record_id = pc.plano_id AND pp.empresa_id = " + Empresa_id.ToString()).Tables[0]);

            dts4.planos_pagamento.Clear();

            //----------------------------------------------------------------------------------------------------------
            //teste para salvar validar o desconto e o acrescimo maior, não passar do float
            //----------------------------------------------------------------------------------------------------------
            dts4.planos_pagamento.Merge(c.RetornaDataSet("SELECT record_id, empresa_id, plano, CAST(juro as double precision) as juro, Cast(desconto AS double precision) as desconto, web FROM planos_pagamento WHERE empresa_id = " + Empresa_id.ToString() + " ORDER BY plano").Tables[0]);
            //----------------------------------------------------------------------------------------------------------
                        
            dts1.contatitulos.Clear();
            // Loads title accounts of tipo 2 whose titulos column equals the type code passed to
            // the constructor. The rows are joined to contas through auxiliar to obtain each
            // account's description and financial flag.
            dts1.contatitulos.Merge(c.RetornaDataSet("SELECT c.*,co.descricao,co.auxiliar,co.financeiro "
                + " FROM   contatitulos c,contas co"
                + " WHERE  c.empresa =" + Empresa_id.ToString()
                + " AND c.tipo = 2 " //1=   Pagar
                                     // 2=   Receber
                                     // 3=   Notas fiscoais / Pedido de venda
                                     // 4=   Devolucao de vendas
                                     // 5=   Entrada de estoque
                                     // 6=   Provisionamento da comissão
                                     // 7=   Pagamento da comissão
                                     // 8=   NFE
                                     // 10=  Depreciação
                                     
                + " AND c.titulos = " + tipo_pagto_.ToString()
                + " AND co.auxiliar = c.conta " + " AND co.empresa_id = c.empresa").Tables[0]);

        }
        /// <summary>
        /// Replaces dt_parametros with company parameter items 38, 67 and 109, ordered by item.
        /// VerificaPlanoPadrao reads item 67 from this table.
        /// </summary>
        private void carrega_parametro()
        {
            Mestre.classes.comandos_sql c = new Mestre.classes.comandos_sql();
            //Parametro de conta Padrão
            dt_parametros = c.RetornaDataSet("SELECT * FROM empresa_parametro WHERE empresa_id=" + Empresa_id.ToString() + " AND item in(38, 67,109) order by item").Tables[0];
        }

        /// <summary>
        /// Chooses the initial instalment mode from parameter item 67: campo_valor picks the mode
        /// and campo_string supplies the interval or fixed day. Every branch, including the one for
        /// a company with no plans, reads dr1[0], so item 67 must exist in dt_parametros.
        /// carrega_parametro has to run first for that. For mode 1 to pick a plan, MontaPlanos must
        /// already have filled dsPlanos.
        /// </summary>
        private void VerificaPlanoPadrao()
        {
            System.Data.DataRow[] dr1 = dt_parametros.Select("item = 67");

            // If the company has no payment plans, the last else forces fixed-day mode and
            // disables the plan controls whatever item 67 says.
            if (dts4.planos_pagamento.Rows.Count > 0)
            {
                // Mode 1 prefers a plan. Example: campo_valor 1, campo_string "30" and an empty
                // dsPlanos select interval mode with txtIntervalo "30" and disable plan selection.
                // If dsPlanos has rows, the plan radio is checked instead.
                if (Convert.ToInt32(dr1[0]["campo_valor"]) == 1)
                {
                    if (dsPlanos.Rows.Count == 0)
                    {
                        radioParcelas.Checked = true;
                        txtIntervalo.Text = dr1[0]["campo_string"].ToString();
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
                else if (Convert.ToInt32(dr1[0]["campo_valor"]) == 2)
                {
                    radioParcelas.Checked = true;
                    txtIntervalo.Text = dr1[0]["campo_string"].ToString();
                    txtCondicao.Focus();
                    txtCondicao.SelectAll();
                }
                else if (Convert.ToInt32(dr1[0]["campo_valor"]) == 3)
                {
                    radioDiaFixo.Checked = true;
                    txtDiaFixo.Text = dr1[0]["campo_string"].ToString();
                    txtParcelas_dia.Focus();
                    txtParcelas_dia.SelectAll();
                }
                else
                {
                    radioDiaFixo.Checked = true;
                    txtDiaFixo.Text = dr1[0]["campo_string"].ToString();
                    txtParcelas_dia.Focus();
                    txtParcelas_dia.SelectAll();
                }
            }
            else
            {
                radioDiaFixo.Checked = true;
                txtDiaFixo.Text = dr1[0]["campo_string"].ToString();
                radioPlano.Enabled = false;
                comboPlano.Enabled = false;
            }
        }

        /// <summary>
        /// Builds one dsPlanos row per payment plan that has at least one condition. Rows are
        /// appended; dsPlanos is not cleared here. The nested loop compares every plan with every
        /// condition row. Both dts4 tables must already be loaded by carrega_tabelas.
        /// </summary>
        private void MontaPlanos()
        {
            string condicoes = "";
            int plano = 0;
            for (int i = 0; i < dts4.planos_pagamento.Rows.Count; i++)
            {
                // condicoes is reset per plan, so each plan's day list starts empty. plano is not
                // reset, but it is used only when condicoes is non-empty, and that implies it was
                // assigned in this same iteration.
                condicoes = "";

                for (int j = 0; j < dts4.planos_condicoes.Rows.Count; j++)
                {
                    if (dts4.planos_pagamento.Rows[i]["record_id"].ToString().Trim() == dts4.planos_condicoes.Rows[j]["plano_id"].ToString().Trim())
                    {
                        // Builds a list with a leading slash. Conditions with dias 30, 60 and 90
                        // give "/30/60/90", and Substring(1) later turns this into "30/60/90".
                        condicoes = condicoes + "/" + dts4.planos_condicoes.Rows[j]["dias"].ToString();
                        // Takes the value from the last matching condition. The unboxing cast
                        // succeeds only if the column holds an Int16; any other stored type throws
                        // an InvalidCastException.
                        plano = (Int16)dts4.planos_condicoes.Rows[j]["plano"];
                    }
                }

                //filtro de regra de formas
                if (dtRegraFormas.Rows.Count > 0)
                {
                    if (!string.IsNullOrEmpty(condicoes))
                    {
                        // Only the first rule whose forma_pagto equals the day list is used; any
                        // other rules with the same list are ignored.
                        var regra_seg = dtRegraFormas.Select($"forma_pagto = '{condicoes.Substring(1)}'");
                        if (regra_seg.Length > 0)
                        {
                            // txtValor.Text must hold a parseable decimal, or Convert.ToDecimal
                            // throws. Parsing follows the current culture.
                            decimal vlr = Convert.ToDecimal(txtValor.Text);
                            decimal vlr_ini = Convert.ToDecimal(regra_seg[0]["valor_inicial"]);
                            decimal vlr_fim = Convert.ToDecimal(regra_seg[0]["valor_final"]);
                            // Both bounds are inclusive. Example: a rule "30/60" with range 100 to
                            // 500 lists the plan for 250 and also for exactly 500, but not for
                            // 600.
                            if (vlr >= vlr_ini && vlr <= vlr_fim)
                            {
                                DataRow dr = dsPlanos.NewRow();
                                dr["plano"] = plano;
                                dr["parcelas"] = condicoes.Substring(1);
                                dr["record_id"] = dts4.planos_pagamento.Rows[i]["record_id"];
                                dsPlanos.Rows.Add(dr);
                            }
                        }
                    }
                }
                else
                {
                    // With no rules loaded, every plan with at least one condition is listed.
                    if (!string.IsNullOrEmpty(condicoes))
                    {
                        DataRow dr = dsPlanos.NewRow();
                        dr["plano"] = plano;
                        dr["parcelas"] = condicoes.Substring(1);
                        dr["record_id"] = dts4.planos_pagamento.Rows[i]["record_id"];
                        dsPlanos.Rows.Add(dr);
                    }
                }
            }
        }
    }
}
