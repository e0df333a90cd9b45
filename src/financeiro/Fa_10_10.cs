/*
 * Runs the event handlers of a cashier form that settles a sales order. A register is chosen
 * through a button whose Tag holds its id or a status word. Totals with taxes are shown in labels.
 * Each payment type opens an entry dialog, and payment lines can be removed. The handlers share
 * Caixa_id, nome_caixa, the order tables dt_pedido and dt_pedido_item, the movement table
 * dt_caixa_movimento and the valor_* fields. Every payment dialog or removal ends in
 * calcula_lancamentos, which recomputes what is still owed. Closing the form clears the order's
 * em_uso flag when this machine holds it, and saves the print checkbox.
 */
using System;
using System.Collections;
using System.Collections.Generic;
using System.ComponentModel;
using System.Data;
using System.Drawing;
using System.Reflection;
using System.Windows.Forms;
using Meus_Controles;
using Mestre;
using Mestre.classes;
using nota;
using padrao;
namespace financeiro
{
    public partial class Fa_10_10 : Meus_Controles.Form_pai2
    {
        #region Metodos
        /// <summary>
        /// A register button's Tag is read in one of three ways. "nao_aberto" means the register is
        /// not open for the chosen date. "fechado" means it is closed. Any other Tag is unboxed as
        /// the int register id. Only that last case leaves a register selected.
        /// </summary>
        private void btn_caixa_Click(object sender, EventArgs e)
        {
            if (((Control)sender).Tag.ToString() != "nao_aberto")
            {
                if (((Control)sender).Tag.ToString() != "fechado")
                {
                    // Selecting a register resets valor_caixa to zero. It also locks group_caixas,
                    // so no other register can be picked until btn_trocar_caixa is used.
                    Caixa_id = (int)((Control)sender).Tag;
                    valor_caixa = 0;

                    btn_trocar_caixa.Enabled = true;
                    group_caixas.Enabled = false;

                    nome_caixa = ((Control)sender).Text;

                    // The label joins the button text with date_caixa's short date, so it names
                    // both the register and the day being worked.
                    label_controles2.Text = "Caixa selecionado( " + ((Control)sender).Text + " " + date_caixa.Value.ToShortDateString() + ")";
                }
                else
                {
                    // Caixa_id 0 together with an empty nome_caixa is the "no register" state that
                    // this branch and the not-opened branch both leave behind.
                    nome_caixa = "";

                    label_controles2.Text = "Sem caixa selecionado!";
                    Caixa_id = 0;

                    btn_trocar_caixa.Enabled = false;
                    group_caixas.Enabled = true;
                    toolTip1.ToolTipTitle = "CAIXA SELECIONADO JÁ ESTÁ FECHADO!";
                    toolTip1.Active = true;
                    // The second Show call keeps the tip on pic_info for 60000 ms, which is one
                    // minute.
                    toolTip1.Show("Não é possível realizar lançamentos no caixa com ele fechado!", pic_info, 0);
                    toolTip1.Show("Não é possível realizar lançamentos no caixa com ele fechado!", pic_info, 60000);
                }
            }
            else if (((Control)sender).Tag.ToString() == "nao_aberto")
            {
                btn_trocar_caixa.Enabled = false;
                group_caixas.Enabled = true;
                label_controles2.Text = "Sem caixa selecionado!";

                // A row for program Fa_11_00 in the menu table decides which path runs. With no
                // row the user is only told that the register is not open. With a row the user may
                // open it now.
                DataRow[] rows = Ge_00_00.mestre.dt_menus_itens.Select("programa = 'Fa_11_00'");

                if (rows.Length == 0)
                {
                    // The form is moved back to local_x, local_y before the message box appears.
                    this.Location = new Point(local_x, local_y);
                    MessageBox.Show("Caixa não aberto para esta data !!!", "Atenção...", MessageBoxButtons.OK, MessageBoxIcon.Information);
                }
                else
                {
                    // On Yes, Fa_11_00 opens modally with this form's name, the register button's
                    // text and the selected date. fa_10_10 is pointed at this form first.
                    if (DialogResult.Yes == MessageBox.Show("Caixa não aberto para esta data!!! Deseja abrí-lo agora?", "Atenção...", MessageBoxButtons.YesNo, MessageBoxIcon.Information))
                    {
                        fa_10_10 = this;
                        Fa_11_00 Fa_11_00 = new Fa_11_00("Fa_10_10", ((Control)sender).Text, date_caixa.Value);
                        ((Form)Fa_11_00).ShowDialog();
                    }
                }
            }
        }
        /// <summary>
        /// pesquisa_pedido runs on every validation of the order field, whether or not the text
        /// changed.
        /// </summary>
        private void txt_pedido_Validating(object sender, CancelEventArgs e)
        {
            pesquisa_pedido();
        }
        private void btn_vizualizar_Click(Object sender, EventArgs e)
        {
            // With no order loaded the click does nothing. Otherwise Fi_02_02 receives the order
            // number from the first dt_pedido row.
            if (dt_pedido.Rows.Count > 0)
            {
                Fi_02_02 Fi_02_02 = new Fi_02_02((int)dt_pedido.Rows[0]["pedido"], true, 0, "Fa_10_10");
                // This form is hidden before the modal dialog opens. This handler never makes it
                // visible again.
                this.Visible = false;
                Fi_02_02.ShowDialog();
            }
        }
        private void lbl_itens_Click(object sender, EventArgs e)
        {
            // The item count label works as a link: clicking it opens the order view only when the
            // count is above zero.
            if (int.Parse(lbl_itens.Text) > 0)
                btn_vizualizar_Click(sender, e);
        }
        /// <summary>
        /// This handler and lbl_dados_MouseLeave swap the same two colours on lbl_dados to show a
        /// hover state.
        /// </summary>
        private void label11_MouseEnter(object sender, EventArgs e)
        {
            lbl_dados.BackColor = Color.RoyalBlue;
            lbl_dados.ForeColor = Color.White;
        }
        private void lbl_dados_MouseLeave(object sender, EventArgs e)
        {
            lbl_dados.BackColor = Color.White;
            lbl_dados.ForeColor = Color.RoyalBlue;
        }
        /// <summary>
        /// The customer form is opened only when cliente_id is above zero. Its type is created by
        /// reflection from padrao.dll. The instance is built before verifica_form runs, and it is
        /// simply not shown when an open copy is found instead.
        /// </summary>
        private void lbl_dados_Click(object sender, EventArgs e)
        {
            if (cliente_id > 0)
            {
                Ge_04_00 Ge_04_00;
                Assembly myAssembly = Assembly.LoadFrom("padrao.dll");
                Ge_04_00 = (Ge_04_00)myAssembly.CreateInstance("padrao.Ge_04_00");

                if (verifica_form("Ge_04_00"))
                {
                    // The customer form becomes a child of Ge_00_00.mestre and gets this form's
                    // txtCgcCic text. Its Validating handler is called after Show so it loads that
                    // record.
                    Ge_04_00.MdiParent = Ge_00_00.mestre;
                    Ge_04_00.tbrSalvarDados.Enabled = false;
                    Ge_04_00.txtCgcCic.Text = txtCgcCic.Text;
                    Ge_04_00.Show();
                    Ge_04_00.txtCgcCic_Validating(Ge_04_00.txtCgcCic, new CancelEventArgs());
                    // After the record loads, saving, searching, image, order, TOP10, finance and
                    // contract buttons are all disabled. The window then only displays the
                    // customer.
                    Ge_04_00.tbrSalvarDados.Enabled = false;
                    Ge_04_00.txtCgcCic.Enabled = false;
                    Ge_04_00.btnLocalizar.Enabled = false;
                    Ge_04_00.btnInserirImagem.Enabled = false;
                    Ge_04_00.btnExcluirImagem.Enabled = false;
                    Ge_04_00.btnPedidos.Enabled = false;
                    Ge_04_00.btnTOP10.Enabled = false;
                    Ge_04_00.btnFichaFinanceira.Enabled = false;
                    Ge_04_00.btnContratos.Enabled = false;
                    Ge_04_00.Focus();
                }
            }
        }
        /// <summary>
        /// Scans this form's MdiChildren for a form whose Name matches. A match is restored if
        /// minimized, then focused, and the method returns false. True means no match, and it is
        /// always returned when there are no MDI children.
        /// </summary>
        public bool verifica_form(String lcNomeForm)
        {
            //metodo que verifica se o form em questão já esta aberto pelo seu nome.

            //declaração de variavel do tipo booleana, que vai fazer a verificação. 
            bool lcAbre = true;

            //laço que verifica se tem algum form o MDI pai, se tiver, passa a verificar o nome de cada um deles.
            for (int i = 0; i < this.MdiChildren.GetLength(0); i++)
            {
                //verifica o nome do form.
                if (this.MdiChildren[i].Name.ToString() == lcNomeForm)
                {
                    //caso a janela esteja minimizada, ele volta o tamanho dela
                    if (this.MdiChildren[i].WindowState == FormWindowState.Minimized)
                    {
                        // Restoring the window before Focus makes the existing window visible to
                        // the user, not just active.
                        this.MdiChildren[i].WindowState = FormWindowState.Normal;
                    }
                    //seleciona a janela.
                    this.MdiChildren[i].Focus();

                    //fim da verificação e caso ela exista, não mostra novamente, foca ele somente.
                    lcAbre = false;
                    // Only the first form with a matching name is restored and focused.
                    break;
                }
            }

            //verifica se a variavel ta falsa, caso ela esteja, o form ja deve estar aberto então não é mostrado novamente.
            if (!lcAbre)
            {
                return false;
            }
            else
            {
                return true;
            }
        }
        /// <summary>
        /// The button's text acts as the order status. Three statuses get an explanation, and any
        /// other text does nothing on click.
        /// </summary>
        private void btn_situacao_Click(object sender, EventArgs e)
        {
            if (btn_situacao.Text == "ORÇAMENTO")
            {
                MessageBox.Show("Não é possível gerar financeiro diretamente de um orçamento!\n\nPrimeiro feche o pedido pelo menu de Pedido de Vendas!", "Atenção!",
                    MessageBoxButtons.OK, MessageBoxIcon.Information);
            }
            else if (btn_situacao.Text == "FINANCEIRO FECHADO")
            {
                MessageBox.Show("O Financeiro deste pedido já foi realizado!\n\nCaso queira fazer alguma alteração estorne o pedido!", "Atenção!",
                    MessageBoxButtons.OK, MessageBoxIcon.Information);
            }
            else if (btn_situacao.Text == "PEDIDO EM USO")
            {
                // The machine name comes from the first dt_pedido row, so this branch expects an
                // order to be loaded.
                MessageBox.Show("O Pedido está em uso pela Máquina:" + dt_pedido.Rows[0]["nome_maquina_uso"].ToString() + " não será possível realizar alterações!", "Atenção!",
                    MessageBoxButtons.OK, MessageBoxIcon.Information);

            }
        }
        private void btn_impostos_Click(object sender, EventArgs e)
        {
            calculaImpostos();
        }
        /// <summary>
        /// Calculos_Nota works out the taxes from the order items. For a customer other than
        /// "CONSUMIDOR", valor_impostos becomes V_Icms_s_cabeca plus total_ipi_cabeca. For
        /// "CONSUMIDOR" it keeps whatever value it held before.
        /// </summary>
        private void calculaImpostos()
        {
            Calcular_Impostos = new Calculos_Nota();
            Calcular_Impostos.CalculaPedido(dt_pedido_item);

            if (txtClienteNome.Text != "CONSUMIDOR")
                valor_impostos = Convert.ToDecimal(Calcular_Impostos.V_Icms_s_cabeca) + Convert.ToDecimal(Calcular_Impostos.total_ipi_cabeca);

            // Example: Valor_pedido 100, frete 10, desconto 5, impostos 8. lblValorTotal then
            // shows 108.00 and lblTotal shows 100 + 10 - 5 + 8 = 113.00, both in the current
            // culture's n2 format.
            lblValorTotal.Text = (Valor_pedido + valor_impostos).ToString("n2");
            lblFrete.Text = valor_frete.ToString("n2");
            lblDesconto.Text = valor_desconto.ToString("n2");
            lblTotal.Text = ((Valor_pedido + valor_frete - valor_desconto + valor_impostos)).ToString("n2");

            // Payments are recomputed against the new total. The grid handler later parses
            // lblTotal back with decimal.Parse, so the label must stay a culture-formatted number.
            calcula_lancamentos();
        }
        private void Fa_10_10_FormClosing(Object sender, FormClosingEventArgs e)
        {
            comandos_sql mt = new comandos_sql();

            if (dt_pedido.Rows.Count > 0)
            {
                // Looks for an in-use record of the loaded order for this company. The lock is
                // cleared only when the stored machine name, trimmed, equals this machine's name.
                DataTable dtse = mt.RetornaDataSet("SELECT nome_maquina_uso FROM pedido WHERE empresa_id =" + Empresa_id.ToString() + " AND uso = 1 AND pedido =" + dt_pedido.Rows[0]["pedido"].ToString()).Tables[0];

                if (dtse.Rows.Count > 0)
                {
                    if (dtse.Rows[0]["nome_maquina_uso"].ToString().Trim() == Environment.MachineName.ToString().Trim())
                    {
                        // When the status reads "PEDIDO EM USO" the lock is left in place at
                        // close.
                        if (btn_situacao.Text != "PEDIDO EM USO")
                        {
                            // The machine name has each single quote doubled so it stays a valid
                            // SQL string literal. The order and company ids are numbers joined
                            // straight into the statement.
                            mt.RetornaUpdate("UPDATE pedido SET em_uso= false, nome_maquina_uso = '" + Environment.MachineName.ToString().Replace("'", "''") + "' WHERE pedido= " + dt_pedido.Rows[0]["pedido"].ToString() + "   AND empresa_id =" + Empresa_id.ToString() + " and uso=1");
                        }
                    }
                }
            }

            // The print checkbox is saved under the key "imprimir". The empty catch means a failed
            // save never stops the form from closing.
            try
            {
                List<DictionaryEntry> lst = new List<DictionaryEntry>();
                lst.Add(new DictionaryEntry("imprimir", ck_imprimir.Checked.ToString()));

                config.SalvarCofig(lst);
            }
            catch
            {

            }
        }
        /// <summary>
        /// A click in the valor column opens the dialog for that row's payment type. A click in the
        /// remover_pagto column drops all movement rows of that type.
        /// </summary>
        private void grid_pagamentos_CellContentClick(object sender, DataGridViewCellEventArgs e)
        {
            if (e.ColumnIndex == valor.Index)
            {
                if (dt_pedido.Rows.Count > 0)
                {
                    // Merge followed by Rows.Clear leaves an empty table with dt_caixa_movimento's
                    // columns. Only rows of the current row's tipo are then merged in, so a dialog
                    // sees just its own earlier entries.
                    DataTable db_caixa_m = new DataTable();
                    db_caixa_m.Merge(dt_caixa_movimento);
                    db_caixa_m.Rows.Clear();

                    if (dt_caixa_movimento.Rows.Count > 0)
                    {
                        // The RowFilter is set on dt_caixa_movimento's shared DefaultView and
                        // stays there after this handler returns.
                        DataView dv = (DataView)dt_caixa_movimento.DefaultView;
                        dv.RowFilter = "tipo =" + grid_pagamentos.CurrentRow.Cells["tipo"].Value?.ToString();
                        db_caixa_m.Merge(dv.ToTable());
                    }

                    db_caixa_m.AcceptChanges();
                    // The type code comes from the first grid cell. A type VerificaForma rejects
                    // returns before any dialog opens.
                    if (!VerificaForma((int)grid_pagamentos.Rows[grid_pagamentos.CurrentRow.Index].Cells[0].Value))
                        return;
                    // Each case passes the same five things: the remaining difference and the
                    // total, both parsed from labels, a display name, the type code and the
                    // filtered rows. Type 1 uses Fa_10_11_1. Every other case uses Fa_10_11 with
                    // the caller name "Fa_10_10". A code with no case opens nothing, but
                    // calcula_lancamentos still runs.
                    switch ((int)grid_pagamentos.Rows[grid_pagamentos.CurrentRow.Index].Cells[0].Value)
                    {
                        case 1:

                            db_caixa_m.AcceptChanges();
                            Fa_10_11_1 Fa_10_11_1_dinheiro = new Fa_10_11_1(decimal.Parse(lblValorDiferenca.Text), decimal.Parse(lblTotal.Text), "DINHEIRO", 1, db_caixa_m);
                            Fa_10_11_1_dinheiro.ShowDialog();
                            Fa_10_11_1_dinheiro.Close();

                            break;
                        case 2:

                            db_caixa_m.AcceptChanges();
                            Fa_10_11 Fa_10_11_cartao_debito = new Fa_10_11(decimal.Parse(lblValorDiferenca.Text), decimal.Parse(lblTotal.Text), "CARTÃO DÉBITO", 2, db_caixa_m, "Fa_10_10");
                            Fa_10_11_cartao_debito.ShowDialog();
                            Fa_10_11_cartao_debito.Close();

                            break;
                        case 3:

                            Fa_10_11 Fa_10_11_cartao_credito = new Fa_10_11(decimal.Parse(lblValorDiferenca.Text), decimal.Parse(lblTotal.Text), "CARTÃO CRÉDITO", 3, db_caixa_m, "Fa_10_10");
                            Fa_10_11_cartao_credito.ShowDialog();
                            Fa_10_11_cartao_credito.Close();

                            break;
                        case 4:
                            Fa_10_11 Fa_10_11_cheque = new Fa_10_11(decimal.Parse(lblValorDiferenca.Text), decimal.Parse(lblTotal.Text), "CHEQUE", 4, db_caixa_m, "Fa_10_10");
                            Fa_10_11_cheque.ShowDialog();
                            Fa_10_11_cheque.Close();

                            break;
                        case 5:
                            // The check at the top of the handler has already passed for this same
                            // type. So this call, like the ones for types 25 and 33, returns true
                            // without a message, and its result is not used.
                            VerificaForma(5);
                            Fa_10_11 Fa_10_11_crediario = new Fa_10_11(decimal.Parse(lblValorDiferenca.Text), decimal.Parse(lblTotal.Text), "CREDIÁRIO", 5, db_caixa_m, "Fa_10_10");
                            Fa_10_11_crediario.ShowDialog();
                            Fa_10_11_crediario.Close();

                            break;
                        case 6:

                            db_caixa_m.AcceptChanges();
                            Fa_10_11 Fa_10_11_boleto = new Fa_10_11(decimal.Parse(lblValorDiferenca.Text), decimal.Parse(lblTotal.Text), "BOLETO BANCARIO", 6, db_caixa_m, "Fa_10_10");
                            Fa_10_11_boleto.ShowDialog();
                            Fa_10_11_boleto.Close();
                            break;
                        case 8:
                            Fa_10_11 Fa_10_11_duplicata = new Fa_10_11(decimal.Parse(lblValorDiferenca.Text), decimal.Parse(lblTotal.Text), "DUPLICATA", 8, db_caixa_m, "Fa_10_10");
                            Fa_10_11_duplicata.ShowDialog();
                            Fa_10_11_duplicata.Close();

                            break;
                        case 19:
                            Fa_10_11 Fa_10_11_transferencia_eletronica = new Fa_10_11(decimal.Parse(lblValorDiferenca.Text), decimal.Parse(lblTotal.Text), "TRANSFERENCIA ELETRONICA", 19, db_caixa_m, "Fa_10_10");
                            Fa_10_11_transferencia_eletronica.ShowDialog();
                            Fa_10_11_transferencia_eletronica.Close();

                            break;
                        case 25:

                            VerificaForma(25);
                            // Types 25 and 5 share the display name "CREDIÁRIO". Only the type
                            // code tells their entries apart.
                            Fa_10_11 Fa_10_11_crediario_caixa = new Fa_10_11(decimal.Parse(lblValorDiferenca.Text), decimal.Parse(lblTotal.Text), "CREDIÁRIO", 25, db_caixa_m, "Fa_10_10");
                            Fa_10_11_crediario_caixa.ShowDialog();
                            Fa_10_11_crediario_caixa.Close();

                            break;
                        case 28:

                            Fa_10_11 Fa_10_11_cartao_credito_a_vista = new Fa_10_11(decimal.Parse(lblValorDiferenca.Text), decimal.Parse(lblTotal.Text), "CARTÃO CRÉDITO À VISTA", 28, db_caixa_m, "Fa_10_10");
                            Fa_10_11_cartao_credito_a_vista.ShowDialog();
                            Fa_10_11_cartao_credito_a_vista.Close();

                            break;
                        case 29:
                            Fa_10_11 Fa_10_11_pgto_online = new Fa_10_11(decimal.Parse(lblValorDiferenca.Text), decimal.Parse(lblTotal.Text), "PGTO ONLINE", 29, db_caixa_m, "Fa_10_10");
                            Fa_10_11_pgto_online.ShowDialog();
                            Fa_10_11_pgto_online.Close();

                            break;
                        case 30:
                            Fa_10_11 Fa_10_11_pix = new Fa_10_11(decimal.Parse(lblValorDiferenca.Text), decimal.Parse(lblTotal.Text), "PIX", 30, db_caixa_m, "Fa_10_10");
                            // The PIX dialog also gets a note naming the order, for example
                            // "PEDIDO NRO 1234" when txt_pedido holds 1234.
                            Fa_10_11_pix.complemento_info = "PEDIDO NRO " + txt_pedido.Text.Trim();
                            Fa_10_11_pix.ShowDialog();
                            Fa_10_11_pix.Close();
                            break;

                        case 31:

                            Fa_10_11 Fa_10_11_deposito_bancario = new Fa_10_11(decimal.Parse(lblValorDiferenca.Text), decimal.Parse(lblTotal.Text), "DEPÓSITO BANCÁRIO", 31, db_caixa_m, "Fa_10_10");
                            Fa_10_11_deposito_bancario.ShowDialog();
                            Fa_10_11_deposito_bancario.Close();

                            break;
                        case 32:

                            Fa_10_11 Fa_10_11_cre_devolucao = new Fa_10_11(decimal.Parse(lblValorDiferenca.Text), decimal.Parse(lblTotal.Text), "CASHBACK", 32, db_caixa_m, "Fa_10_10");
                            Fa_10_11_cre_devolucao.ShowDialog();
                            Fa_10_11_cre_devolucao.Close();

                            break;
                        case 33:

                            VerificaForma(33);
                            Fa_10_11 Fa_10_11_pix_parcelado = new Fa_10_11(decimal.Parse(lblValorDiferenca.Text), decimal.Parse(lblTotal.Text), "PIX PARCELADO", 33, db_caixa_m, "Fa_10_10");
                            Fa_10_11_pix_parcelado.ShowDialog();
                            Fa_10_11_pix_parcelado.Close();

                            break;
                        case 34:
                            Fa_10_11 Fa_10_11_cartao_credito_visa = new Fa_10_11(decimal.Parse(lblValorDiferenca.Text), decimal.Parse(lblTotal.Text), "CARTÃO CRÉDITO VISA", 34, db_caixa_m, "Fa_10_10");
                            Fa_10_11_cartao_credito_visa.ShowDialog();
                            Fa_10_11_cartao_credito_visa.Close();

                            break;
                        case 35:
                            Fa_10_11 Fa_10_11_cartao_credito_master = new Fa_10_11(decimal.Parse(lblValorDiferenca.Text), decimal.Parse(lblTotal.Text), "CARTÃO CRÉDITO MASTERCARD", 35, db_caixa_m, "Fa_10_10");
                            Fa_10_11_cartao_credito_master.ShowDialog();
                            Fa_10_11_cartao_credito_master.Close();

                            break;
                        case 36:
                            Fa_10_11 Fa_10_11_cartao_credito_amex = new Fa_10_11(decimal.Parse(lblValorDiferenca.Text), decimal.Parse(lblTotal.Text), "CARTÃO CRÉDITO AMEX", 36, db_caixa_m, "Fa_10_10");
                            Fa_10_11_cartao_credito_amex.ShowDialog();
                            Fa_10_11_cartao_credito_amex.Close();

                            break;
                        case 37:
                            Fa_10_11 Fa_10_11_cartao_credito_elo = new Fa_10_11(decimal.Parse(lblValorDiferenca.Text), decimal.Parse(lblTotal.Text), "CARTÃO CRÉDITO ELO", 37, db_caixa_m, "Fa_10_10");
                            Fa_10_11_cartao_credito_elo.ShowDialog();
                            Fa_10_11_cartao_credito_elo.Close();

                            break;
                    }

                    calcula_lancamentos();
                }
            }
            else if (e.ColumnIndex == remover_pagto.Index)
            {
                // The grid value for the row is zeroed before its movement rows are deleted.
                this.grid_pagamentos.Rows[grid_pagamentos.CurrentRow.Index].Cells["valor"].Value = 0;

                // Delete only marks a row as Deleted until AcceptChanges runs, so the count taken
                // here and the indices stay valid for the whole loop. Reading tipo from a row
                // already marked Deleted throws, and the empty catch skips that row.
                int qtd = dt_caixa_movimento.Rows.Count;

                for (int i = 0; i < qtd; i++)
                {
                    try
                    {
                        if ((int)dt_caixa_movimento.Rows[i]["tipo"] == (int)grid_pagamentos.CurrentRow.Cells["tipo"].Value)
                        {
                            if (dt_caixa_movimento.Rows[i].RowState != DataRowState.Deleted)
                            {
                                dt_caixa_movimento.Rows[i].Delete();
                                i = 0;
                            }
                        }
                    }
                    catch { }
                }
                for (int i = 0; i < qtd; i++)
                {
                    try
                    {
                        if ((int)dt_caixa_movimento.Rows[i]["tipo"] == (int)grid_pagamentos.CurrentRow.Cells["tipo"].Value)
                        {
                            if (dt_caixa_movimento.Rows[i].RowState != DataRowState.Deleted)
                            {
                                dt_caixa_movimento.Rows[i].Delete();
                                i = 0;
                            }
                        }
                    }
                    catch { }
                }

                // AcceptChanges takes the Deleted rows out of the table. The binding source and
                // grid then end their edits and changes are accepted again, before the lines are
                // recomputed.
                dt_caixa_movimento.AcceptChanges();
                movimentoBindingSource.EndEdit();
                grid_pagamentos.EndEdit();
                dt_caixa_movimento.AcceptChanges();
                calcula_lancamentos();
            }
        }
        /// <summary>
        /// When txtCgcCic holds 99999, only types 1, 2, 3, 19 and 30 return true. Any other type
        /// shows the message and returns false. For every other document value any type is allowed.
        /// </summary>
        public bool VerificaForma(int tipo)
        {
            if (txtCgcCic.Text.Trim() == "99999")
            {
                if (tipo == 1 || tipo == 2 || tipo == 3 || tipo == 19 || tipo == 30)
                    return true;
                else
                {
                    MessageBox.Show("Para consumidor só é possível lançar em dinheiro, cartão de crédito e cartão de débito!", "Atenção!", MessageBoxButtons.OK, MessageBoxIcon.Information);
                    return false;
                }
            }
            else
                return true;
        }
        #endregion

    }
}
