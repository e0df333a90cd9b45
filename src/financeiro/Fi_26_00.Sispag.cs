/*
 * Sets up and drives the supplier-payment mode of this payment form. TelaPadraoSispag loads the
 * supplier's registered bank accounts and fills the bank, branch and account boxes from the first
 * one; later combo selections refill them. A typed 47-digit code is parsed into the current grid
 * row's value, bank, branch and account cells. especificos lowers ValorCaixa by tax amounts read
 * from the Ge_79_00 note form, and may add a separate caixa_movimento row for them. The sispag
 * flag set during setup gates the combo handler, so setup must run before selections are handled.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Data;
using System.Windows.Forms;
using Meus_Controles;
using Mestre;
using Mestre.classes;
using nota;
using nota.calculos;
using dataset;
using Npgsql;
using System.Data.Common;
using compras;
namespace financeiro
{
    public partial class Fi_26_00 : Form_pai2
    {
        private void TelaPadraoSispag()
        {
            // Raised first so comboBancos_SelectedIndexChanged, fired as the bound list changes,
            // parses the account text.
            sispag = true;

            lblTipoBanco.Text = "Selecione a Conta Bancária";

            comandos_sql cs = new comandos_sql();

            // The supplier id comes from the purchase screen when opened from Co_07_10, otherwise
            // from the tag of the order form's document field; if TryParse fails, cliente stays 0
            // and the query matches no accounts.
            string cliente_id = Formulario == "Co_07_10" ? Co_07_00.ComprasCompleto.Fornecedor_id.ToString() : Oc_02_00.oc_02_00.txtCgcCic.Tag.ToString();

            long cliente;
            long.TryParse(cliente_id, out cliente);

            dts1.banco.Rows.Clear();
            // The computed nome column joins bank, bank name, branch-digit and account-digit with
            // " - " separators, which is the layout comboBancos_SelectedIndexChanged splits apart;
            // the old rows are cleared first so Merge does not keep accounts from a previous
            // supplier.
            dts1.banco.Merge(cs.RetornaDataSet("SELECT db.banco || ' - ' || b.nome || ' - ' || db.agencia || '-' || db.dig_agencia || ' - ' || db.conta || '-' || db.dig_conta AS nome, db.*  FROM diversos_bancos db, banco b WHERE empresa_id =  " + Empresa.ToString() + " AND cliente_id = " + cliente.ToString() + " AND b.banco = db.banco").Tables[0], true, MissingSchemaAction.Add);

            pnBoleto.Visible = true;

            if (dts1.banco.Rows.Count == 0)
            {
                MessageBox.Show("Não é possível fazer um lançamento para Sistema de Pagamento, pois não nenhuma conta associada a este fornecedor. Entre como usuário Gerente e no menu Cadastros, selecione Contas Bancárias por fornecedor.", "Não é possível utilizar esta forma de pagamento", MessageBoxButtons.OK, MessageBoxIcon.Error);
                // With no account registered, the form closes instead of letting the user pick an
                // unusable payment method.
                this.Close();
            }
            else
            {
                // Defaults the boxes to the first returned account; digits are appended directly,
                // so account 1234 with digit 5 shows as 12345.
                txtBanco.Text = dts1.banco.Rows[0]["banco"].ToString();

                txtConta.Text = dts1.banco.Rows[0]["conta"].ToString() + dts1.banco.Rows[0]["dig_conta"].ToString();

                txtAgencia.Text = dts1.banco.Rows[0]["agencia"].ToString() + dts1.banco.Rows[0]["dig_agencia"].ToString();
            }
        }


        private void comboBancos_SelectedIndexChanged(object sender, EventArgs e)
        {
            if (sispag)
            {

                // The combo text is built as "bank - name - branch-digit - account-digit", so
                // splitting on '-' gives at least six parts. Branch and account are read from the
                // last four parts, so a bank name that contains '-' does not move them.
                String[] conta = comboBancos.Text.Split('-');

                if (conta.Length > 5)
                {
                    txtBanco.Text = conta[0].ToString().Trim();

                    txtAgencia.Text = conta[conta.Length - 4].ToString().Trim() + conta[conta.Length - 3].ToString().Trim();

                    txtConta.Text = conta[conta.Length - 2].ToString().Trim() + conta[conta.Length - 1].ToString().Trim();
                }
            }

            // Runs even when sispag is false, so for payment type 30 every selection change
            // refreshes the PIX keys.
            if (FormaPagto == 30) btnChavesPIX_Click(new object(), new EventArgs());
        }

        private void mascara_verifica_Validating(object sender, CancelEventArgs e)
        {

            // Spaces and dots are stripped before counting, so a formatted code with separators
            // still passes if it holds exactly 47 characters.
            if (mascara_verifica.Text.Replace(" ", "").Replace(".", "").Trim().Length == 47)
            {
                string Valor = "";
                string Banco = "";
                string Agencia = "";
                string Conta = "";
                string Existe = "";

                // The raw text, separators included, is stored first; an unsupported bank later
                // blanks it again.
                grid31.CurrentRow.Cells["colLinha"].Value = mascara_verifica.Text;

                Banco = mascara_verifica.Text.Replace(" ", "").Replace(".", "").Trim().Substring(0, 3);

                // Each supported bank code reads branch and account from fixed offsets of the
                // stripped code, while the value is always the trailing part from offset 37, ten
                // characters for a 47-character code. Any other code sets Existe and nothing is
                // read.
                switch (Banco)
                {
                    case "237":
                        Agencia = mascara_verifica.Text.Replace(" ", "").Replace(".", "").Trim().Substring(4, 4);
                        Conta = mascara_verifica.Text.Replace(" ", "").Replace(".", "").Trim().Substring(23, 7);
                        Valor = mascara_verifica.Text.Replace(" ", "").Replace(".", "").Trim().Substring(37);
                        break;
                    case "341":
                        Conta = mascara_verifica.Text.Replace(" ", "").Replace(".", "").Trim().Substring(22, 6);
                        Agencia = mascara_verifica.Text.Replace(" ", "").Replace(".", "").Trim().Substring(17, 5);
                        // The five characters at offset 17 lose their fourth character, leaving a
                        // four-character branch.
                        Agencia = Agencia.Remove(3, 1);
                        Valor = mascara_verifica.Text.Replace(" ", "").Replace(".", "").Trim().Substring(37);
                        break;
                    case "033":
                        Conta = mascara_verifica.Text.Replace(" ", "").Replace(".", "").Trim().Substring(6, 13);
                        // This layout carries no branch, so only the 13-character account is kept.
                        Agencia = "";
                        Valor = mascara_verifica.Text.Replace(" ", "").Replace(".", "").Trim().Substring(37);
                        break;
                    case "104":
                        Conta = mascara_verifica.Text.Replace(" ", "").Replace(".", "").Trim().Substring(26, 5);
                        Agencia = mascara_verifica.Text.Replace(" ", "").Replace(".", "").Trim().Substring(15, 4);
                        Valor = mascara_verifica.Text.Replace(" ", "").Replace(".", "").Trim().Substring(37);
                        break;
                    case "001":
                        Conta = mascara_verifica.Text.Replace(" ", "").Replace(".", "").Trim().Substring(24, 5);
                        Agencia = mascara_verifica.Text.Replace(" ", "").Replace(".", "").Trim().Substring(16, 5);
                        Valor = mascara_verifica.Text.Replace(" ", "").Replace(".", "").Trim().Substring(37);
                        break;
                    default:
                        Existe = "S";
                        break;
                }

                if (string.IsNullOrEmpty(Existe))
                {
                    // The last two characters become decimals joined with a comma, e.g. 0000012345
                    // becomes 00000123,45 and converts to 123.45 where the current culture uses a
                    // comma decimal separator.
                    grid31.CurrentRow.Cells["colValor"].Value = System.Convert.ToDouble(Valor.Substring(0, Valor.Length - 2) + "," + Valor.Substring(Valor.Length - 2));
                    grid31.CurrentRow.Cells["colBanco"].Value = Banco;
                    grid31.CurrentRow.Cells["colAgencia"].Value = Agencia;
                    grid31.CurrentRow.Cells["colConta"].Value = Conta;
                }
                else
                {
                    grid31.CurrentRow.Cells["colLinha"].Value = "";
                    MessageBox.Show("Banco Inválido! O Banco não é suportado ou não existe!", "Erro", MessageBoxButtons.OK, MessageBoxIcon.Error);
                }

                // Commits the edited cells to the grid before the code editor is hidden.
                grid31.EndEdit();
                mascara_verifica.Visible = false;
            }
            else
            {
                // Any length other than 47 discards the typed text and leaves the row's cells
                // unchanged.
                MessageBox.Show("Codigo inválido!", "Erro", MessageBoxButtons.OK, MessageBoxIcon.Error);
                mascara_verifica.Clear();
                mascara_verifica.Visible = false;
            }
        }

        private void mascara_verifica_KeyDown(object sender, KeyEventArgs e)
        {
            if (e.KeyCode == Keys.Return || e.KeyCode == Keys.Tab)
            {
                // Enter and Tab run the same parsing as validation; the fresh CancelEventArgs
                // means a cancel flag set there is never read.
                mascara_verifica_Validating(new object(), new CancelEventArgs());
            }
        }

        private void grid31_CellContentClick(object sender, DataGridViewCellEventArgs e)
        {
            // The code editor is only used for payment type 17; for other types clicks do nothing
            // here.
            if (FormaPagto == 17)
            {
                if (e.ColumnIndex == 7)
                {
                    // Clicking column index 7 opens the editor, preloaded and fully selected when
                    // the row already has a code; any other column hides it.
                    mascara_verifica.Visible = true;

                    if (!string.IsNullOrEmpty(Convert.ToString(grid31.CurrentRow.Cells["colLinha"].Value)))
                    {
                        mascara_verifica.Text = grid31.CurrentRow.Cells["colLinha"].Value.ToString();
                        mascara_verifica.Focus();
                        mascara_verifica.SelectionStart = 0;
                        mascara_verifica.SelectAll();
                    }
                    else
                    {
                        mascara_verifica.Focus();
                        mascara_verifica.SelectionStart = 0;
                    }

                }
                else mascara_verifica.Visible = false;
            }
        }

        private void btnImpostos_Click(object sender, EventArgs e)
        {
            // Opens the tax form modally with this form's origin and the fixed argument 12;
            // control returns only after it closes.
            financeiro2.Fn_02_00 fn = new financeiro2.Fn_02_00(Formulario, 12);

            fn.ShowDialog();
        }

        private void Fi_26_00_Load(object sender, EventArgs e)
        {

        }

        /// <summary>
        /// Adjusts ValorCaixa and valorImpostos for taxes before installments are saved; parcelas
        /// is the count already planned, used to number the extra tax installment.
        /// </summary>
        void especificos(int parcelas)
        {
            double i = 0, s = 0;
            bool boleto = true;
            // Combined IPI and ICMS-ST totals from the note calculator, used only by the
            // Config_financ 1 branch below.
            decimal icms_s = Convert.ToDecimal(nota.Ge_79_00.frmGe_79_00.calc_nota.total_ipi_cabeca) + Convert.ToDecimal(nota.Ge_79_00.frmGe_79_00.calc_nota.V_Icms_s_cabeca);

            switch (Empresa)
            {
                // Company 83 deducts ICMS-ST from the cash value when the payment is split or the
                // chosen plan is not a single term.
                case 83:
                    valorImpostos = 0;
                    boleto = true;

                    if (radioPlano.Checked)
                    {
                        String[] Conta = comboPlano.Text.Split('/');

                        // A plan text without '/' is treated as a single term; one with '/' lists
                        // several terms, so it is not a single boleto.
                        if (Conta.Length == 1) boleto = true;

                        else boleto = false;
                    }

                    // txtParcelas_dia is parsed whenever the installment test fails, so it must
                    // hold an integer even if the fixed-day option is not chosen.
                    if ((radioParcelas.Checked && Convert.ToInt32(txtCondicao.Text) > 1) || (Convert.ToInt32(txtParcelas_dia.Text) > 1 && radioDiaFixo.Checked) || !boleto)
                    {

                        // The saved note row's ICMS-ST is used when one exists, otherwise the
                        // value typed by hand on the note form.
                        if (nota.Ge_79_00.frmGe_79_00.dts3.nota.Rows.Count > 0) i = Convert.ToDouble(nota.Ge_79_00.frmGe_79_00.dts3.nota.Rows[0]["icms_s"]);
                        else
                            i = Convert.ToDouble(nota.Ge_79_00.frmGe_79_00.valor_icms_s_manual);
                        ValorCaixa -= i;

                        valorImpostos = i;
                    }
                    break;
            }

            if (nota.Ge_79_00.frmGe_79_00.configuracoes_automaticas)
            {
                if (nota.Ge_79_00.frmGe_79_00.calc_nota.Configuracoes.Config_financ == 1)
                {
                    // Adds one extra installment carrying the taxes, due the next day; e.g. IPI 10
                    // plus ICMS-ST 5 gives a 15 row and ValorCaixa 100 drops to 85.
                    if (icms_s > 0)
                    {

                        DataRow dr = dts1.caixa_movimento.NewRow();

                        dr["parcela"] = 1;
                        dr["vencimento"] = DateTime.Now.Date.AddDays(1);
                        dr["valor"] = icms_s;
                        dr["auxiliar"] = 0;
                        // Requires the order form's pedido table to have at least one row, which
                        // supplies both client and order number.
                        dr["diversos_id"] = Convert.ToInt32(Ge_23_23.ge_23_00.dts4.pedido.Rows[0]["cliente_id"]);
                        dr["nota"] = 0;
                        dr["cupom"] = 0;
                        dr["status"] = false;
                        dr["numero"] = 0;
                        dr["nrocomum"] = -1;
                        dr["titulo"] = 0;
                        dr["caixa_id"] = -1;
                        dr["empresa_id"] = Empresa;
                        dr["tipo"] = FormaPagto;
                        dr["banco"] = 0;
                        dr["agencia"] = 0;
                        dr["cheque"] = 0;
                        dr["pedido"] = Ge_23_23.ge_23_00.dts4.pedido.Rows[0]["pedido"];
                        dr["uso"] = 1;
                        // Numbered after the planned installments, so three planned ones make this
                        // the fourth.
                        dr["parcelas"] = parcelas + 1;
                        dr["conta"] = 0;
                        dr["nome_conta"] = Nome_Cliente;
                        dr["historico"] = 1;
                        dr["linha_digitavel"] = -1;
                        dr["juros_dia"] = 0;
                        dr["nosso_numero"] = -1;
                        dr["hora"] = DateTime.Now.Hour.ToString("00") + ":" + DateTime.Now.Minute.ToString("00");
                        dr["convenio_id"] = 0;
                        dr["codigo_barra"] = -1;
                        dr["data"] = DateTime.Now;
                        dr["modelo_nota"] = 0;


                        dts1.caixa_movimento.Rows.Add(dr);

                        // Counted with the generated installments so later totals include the tax
                        // row.
                        parcelas_criadas++;
                        ValorCaixa -= Convert.ToDouble(icms_s);
                    }

                }
                else if (nota.Ge_79_00.frmGe_79_00.calc_nota.Configuracoes.Config_financ == 2)
                {
                    valorImpostos = 0;
                    // Unlike the company-83 case, single-term status follows whichever mode is
                    // selected: plan terms, fixed-day count or condition count.
                    bool boleto2 = true;

                    if (radioPlano.Checked)
                    {
                        String[] Conta = comboPlano.Text.Split('/');

                        if (Conta.Length == 1) boleto2 = true;

                        else boleto2 = false;
                    }
                    else if (radioDiaFixo.Checked)
                    {
                        boleto2 = Convert.ToInt32(txtParcelas_dia.Text) == 1;
                    }
                    else if(radioParcelas.Checked)
                    {
                        boleto2 = Convert.ToInt32(txtCondicao.Text) == 1;
                    }

                    if ((radioParcelas.Checked && Convert.ToInt32(txtCondicao.Text) > 1) || (Convert.ToInt32(txtParcelas_dia.Text) > 1 && radioDiaFixo.Checked) || !boleto2)
                    {

                        if (nota.Ge_79_00.frmGe_79_00.dts3.nota.Rows.Count > 0) i = Convert.ToDouble(nota.Ge_79_00.frmGe_79_00.dts3.nota.Rows[0]["icms_s"]);

                        else i = Convert.ToDouble(nota.Ge_79_00.frmGe_79_00.calc_nota.V_Icms_s_cabeca) + Convert.ToDouble(nota.Ge_79_00.frmGe_79_00.calc_nota.total_ipi_cabeca);

                        ValorCaixa -= i;

                        valorImpostos = i;
                    }
                }
            }
        }

        protected override bool ProcessCmdKey(ref Message msg, Keys keyData)
        {
            // Returning true stops F5, F12 and Escape from reaching focused controls, so Escape
            // closes the form even while the grid is editing.
            switch (keyData) {
                case Keys.F5:
                    btnGerar_Click(new object(), new EventArgs());
                    return true;
                case Keys.F12:
                    btnSalvar_Click(new object(), new EventArgs());
                    return true;
                case Keys.Escape:
                    this.Close();
                    return true;
                default:
                    return base.ProcessCmdKey(ref msg, keyData);
            }
        }

        protected override void Dispose(bool disposing)
        {
            // Releases designer components only on explicit disposal; the base class then frees
            // the form itself.
            if (disposing && components != null)
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }
    }
}
