/*
 * Event handlers for a sales order form. They cover several tasks: approving a seller's commission
 * with the manager's password, opening a fiscal coupon with or without the customer's document,
 * search and layout dialogs, freight validation, and closing. The integer in
 * `ImpressoraFiscal.Rows[0]["campo_valor"]` picks the printer class: 1 selects `DarumaCupom` and 2
 * selects `BematechCupom`. The coupon flow follows a fixed order. `btn_cupom_Click` checks the
 * printer and shows `panelCpfCupom`. Then `btnEnvia_Click` or `btnNaoEnvia_Click` opens the
 * coupon, starts a new order and adds an item, while `btnCancelar_Click` or `btnXCupom_Click` back
 * out. The handlers share the flags `PedidoComCupom`, `EnviaCPF`, `CanceladoCupom` and
 * `chamada_cupom`, the `ClienteNotaPaulista` table and the `ge_23_00` form reference, and closing
 * reads them to decide whether a coupon must be cancelled.
 */
using System;
using System.Drawing;
using System.Windows.Forms;
using Mestre;
using padrao;
using dataset;
using System.Data;
using compras;
using nota;
using Meus_Controles;
using financeiro2;
using estoque;

namespace financeiro
{
    public partial class Ge_23_23
    {

        /// <summary>Keeps the seller's commission (ComissaoAtual, restored when the manager's password fails or the
        /// panel is closed) and opens the manager's panel that authorises the new one typed in txtcomissaoVendedor.</summary>
        private void btn_comissao_Click(object sender, EventArgs e)
        {
            // An empty box counts as 0. `double.Parse` reads the text in the current culture, so a
            // value that is not a number throws here, before the panel opens.
            ComissaoAtual = double.Parse(string.IsNullOrEmpty(txtcomissaoVendedor.Text) ? "0" : txtcomissaoVendedor.Text);
            txtSenha.Clear();
            panelUserSenha.Visible = true;
            // Focus goes back to the commission box while the password panel is visible, so the
            // new value can be typed before `btnOk_Click` checks it.
            txtcomissaoVendedor.Focus();
        }

        /// <summary>
        /// Approves the commission typed in `txtcomissaoVendedor`. A password that is wrong or too
        /// large puts the box back to `ComissaoAtual`, and an empty password only shows a prompt
        /// and changes nothing.
        /// </summary>
        private void btnOk_Click(object sender, EventArgs e)
        {
            if (txtSenha.Text.Trim().Length > 0)
            {
                // The password is accepted when it equals the `SelectedValue` of the user picked
                // in `comboUsuario`, both sides trimmed.
                if (txtSenha.Text.Trim() == comboUsuario.SelectedValue.ToString().Trim())
                {
                    // The limit is strictly below 100. For example, 99.5 passes and is mailed,
                    // while 100 or 150 is refused and the old commission comes back.
                    if(Double.Parse(txtcomissaoVendedor.Text) < 100)
                    {
                        panelUserSenha.Visible = false;
                        // The message carries the order number from `txtPedido` and the approved
                        // percentage as HTML, and the panel is hidden before it is sent.
                        padrao.utilitarios.EnviarEmail("Comissão Vendedores", "<b>Pedido de venda: </b>" + txtPedido.Text + "<br><b>% Comissão:</b> " + txtcomissaoVendedor.Text + "%<br><br> ", true);
                    }
                    else
                    {
                        MessageBox.Show("Valor máximo de comissão é de 100%", "Atenção...", MessageBoxButtons.OK, MessageBoxIcon.Information);
                        txtcomissaoVendedor.Text = ComissaoAtual.ToString();
                    }

                }
                else
                {
                    MessageBox.Show("Senha Incorreta!", "Atenção...", MessageBoxButtons.OK, MessageBoxIcon.Information);
                    // The rejected commission is undone and the password box is emptied and
                    // focused for another try.
                    txtcomissaoVendedor.Text = ComissaoAtual.ToString();
                    txtSenha.Focus();
                    txtSenha.Clear();
                    txtSenha.SelectAll();
                }
            }
            else { MessageBox.Show("Digite a senha!", "Atenção...", MessageBoxButtons.OK, MessageBoxIcon.Information); }
        }

        /// <summary>
        /// Closing the manager's panel without approval restores the commission saved by
        /// `btn_comissao_Click`.
        /// </summary>
        private void btnFecharGerente_Click(object sender, EventArgs e)
        {
            panelUserSenha.Visible = false;
            txtcomissaoVendedor.Text = ComissaoAtual.ToString();
        }

        /// <summary>
        /// Leaving a non-empty password box runs the same check as the OK button. Together with the
        /// Enter handler below, this lets Enter alone submit the password.
        /// </summary>
        private void txtSenha_Validating(object sender, System.ComponentModel.CancelEventArgs e)
        {
            if (txtSenha.Text.Trim().Length > 0)
            {
                this.btnOk_Click(sender, e);
            }
        }

        /// <summary>
        /// Enter is turned into Tab, which moves focus out of the box and so raises
        /// `txtSenha_Validating`.
        /// </summary>
        private void txtSenha_PreviewKeyDown(object sender, PreviewKeyDownEventArgs e)
        {
            if (e.KeyCode == Keys.Return)
            {
                SendKeys.Send("{TAB}");
            }
        }

        private void btnImporta_Click(object sender, EventArgs e)
        {

        }

        /// <summary>
        /// Gets the form ready for a fiscal coupon. It resets the document box to "99999", clears
        /// any earlier customer, checks the printer, and shows the document panel when a coupon may
        /// be opened.
        /// </summary>
        private void btn_cupom_Click(object sender, EventArgs e)
        {
            CNPJCUPOM = null;
            ClienteNotaPaulista.Rows.Clear();
            txtCupomCpf.Text = "99999";
            txtCupomCpf.ReadOnly = false;
            txtCupomCpf.Enabled = true;

            // `ImpressoraFiscal` must have at least one row whose `campo_valor` holds an Int32;
            // the unboxing cast throws otherwise. The two blocks test different values, so at most
            // one of them runs.
            if ((int)ImpressoraFiscal.Rows[0]["campo_valor"] == 1)
            {
                // Discounts are zeroed before the coupon, and item entry plus quantity and unit
                // price editing are locked while the coupon is being prepared.
                txtDesconto.Text = "0,00";
                txtDescPerc.Text = "0,00";

                CanceladoCupom = false;

                btnAddItem.Enabled = false;
                btnNovoPedido.Enabled = false;

                grid1.Columns["quantidade"].ReadOnly = true;
                grid1.Columns["unitario"].ReadOnly = true;

                DarumaCupom daruma = new DarumaCupom();

                // These calls fill `ligada` and `StatusCupom`, which the tests below read, so they
                // must come first.
                daruma.VerificaEstadoImpressora();
                daruma.VerificaVinculado();

                // With the printer reported off, `btnNovoPedido` is enabled again so the user can
                // still start a plain order.
                if (daruma.ligada == false)
                {
                    btnNovoPedido.Enabled = true;
                }

                // A `StatusCupom` of "1" is treated as a coupon already open on the printer. The
                // panel only opens after that coupon is cancelled, and answering No leaves the
                // panel hidden.
                if (daruma.StatusCupom == "1")
                {
                    if (DialogResult.Yes == MessageBox.Show("Existe um Cupom fiscal aberto. Deseja cancelá-lo e continuar ?", "Atenção...", MessageBoxButtons.YesNo, MessageBoxIcon.Question))
                    {
                        daruma.cancelaCupom();
                        PedidoComCupom = true;
                        panelCpfCupom.Visible = true;
                        panelCpfCupom.Enabled = true;
                        txtCupomCpf.Enabled = true;
                        txtCupomCpf.ReadOnly = false;
                        txtCupomCpf.SelectAll();
                        txtCupomCpf.Focus();
                    }
                }
                else
                {
                    // With no open coupon, the document panel is shown only when `PainelCpfCnpj`
                    // is set.
                    if (PainelCpfCnpj)
                    {
                        PedidoComCupom = true;
                        panelCpfCupom.Visible = true;
                        panelCpfCupom.Enabled = true;
                        txtCupomCpf.Enabled = true;
                        txtCupomCpf.ReadOnly = false;
                        txtCupomCpf.SelectAll();
                        txtCupomCpf.Focus();
                    }

                }
            }

            if ((int)ImpressoraFiscal.Rows[0]["campo_valor"] == 2)
            {
                CanceladoCupom = false;

                btnAddItem.Enabled = false;
                btnNovoPedido.Enabled = false;

                BematechCupom bematech = new BematechCupom();

                // For this printer, the power check runs first and the state check runs only when
                // `ligada` is true, and `parar` then blocks any further step.
                bematech.VerificaImpressoraLigada();

                if (bematech.ligada)
                {
                    bematech.VerificaEstadoImpressora();


                    grid1.Columns["quantidade"].ReadOnly = true;
                    grid1.Columns["unitario"].ReadOnly = true;

                    if (bematech.parar == false)
                    {

                        if (bematech.StatusCupom == "1")
                        {

                            if (DialogResult.Yes == MessageBox.Show("Existe um Cupom fiscal aberto deseja cancelá-lo e continuar ?", "Atenção...", MessageBoxButtons.YesNo, MessageBoxIcon.Question))
                            {
                                bematech.cancelaCupom();
                                // After the open coupon is cancelled, the handler calls itself to
                                // redo every check from the start. That call sets `CanceladoCupom`
                                // back to false at its top.
                                PedidoComCupom = true;
                                txtCupomCpf.Enabled = true;
                                txtCupomCpf.ReadOnly = false;
                                txtCupomCpf.SelectAll();
                                txtCupomCpf.Focus();
                                CanceladoCupom = true;
                                btn_cupom_Click(sender, e);
                            }
                            else
                            {
                                CanceladoCupom = false;
                            }
                        }
                        else
                        {
                            // This printer shows the panel with no `PainelCpfCnpj` test and
                            // without setting `panelCpfCupom.Enabled`.
                            PedidoComCupom = true;
                            panelCpfCupom.Visible = true;
                            txtCupomCpf.Enabled = true;
                            txtCupomCpf.ReadOnly = false;
                            txtCupomCpf.Focus();
                            txtCupomCpf.SelectAll();
                        }
                    }
                }
                else
                {
                    MessageBox.Show("A Impressora fiscal está desligada!" +
                            "\n\nVerifique se os cabos estão encaixados corretamente!", "Atenção...", MessageBoxButtons.OK, MessageBoxIcon.Information);
                }
            }
        }

        /// <summary>
        /// Opens the fiscal coupon with the document typed in `txtCupomCpf`, then starts the order
        /// and its first item. When a customer with that document exists, it is loaded into the
        /// form.
        /// </summary>
        private void btnEnvia_Click(object sender, EventArgs e)
        {
            grid1.ReadOnly = true;
            btnAddItem.Enabled = true;
            btnNovoPedido.Enabled = true;
            // Moving focus to this button takes it off `txtCupomCpf`, so the `Focused == false`
            // test below can pass even when the click came from the keyboard while the box still
            // held the caret.
            btnEnvia.Focus();

            if (txtCupomCpf.Text.Length > 0 && txtCupomCpf.Focused == false)
            {
                // An empty document box skips the whole block: no coupon is opened and the panel
                // stays visible.
                CNPJCUPOM = txtCupomCpf.Text;

               {


                   if ((int)ImpressoraFiscal.Rows[0]["campo_valor"] == 1)
                   {
                       EnviaCPF = true;
                       DarumaCupom daruma = new DarumaCupom();

                       // On this printer the coupon is opened with the bare document before the
                       // customer lookup, so no name or address goes to the printer.
                       daruma.AbreCupom(txtCupomCpf.Text);

                       chamada_cupom = true;
                       // `chamada_cupom` is set before `btnNovoPedido_Click` runs, and
                       // `PedidoComCupom` is set before `btnAddItem_Click`, so both handlers see
                       // that the order comes from a coupon.
                       btnNovoPedido_Click(sender, e);

                       ClienteNotaPaulista.Clear();
                       
                       // "99999" skips the lookup. `ClienteNotaPaulista` was just cleared, so it
                       // stays empty and no customer is filled in.
                       if (txtCupomCpf.Text.Trim() != "99999")
                       {
                           // Matches the document against `cgc_cic` for this `Empresa_id`,
                           // excluding `tipo_cadastro` 7 and joining the address of
                           // `tipo_endereco` 1. Single quotes are doubled, so a typed `O'B`
                           // becomes `O''B` inside the literal.
                           ClienteNotaPaulista = sql_.RetornaDataSet
                                    (" SELECT DISTINCT d.*, c.situacao_cliente, c.plano_pagamento,c.tabela, c.cfo, de.endereco "+
                                    " FROM empresa_clientes c, diversos d, diversos_enderecos de "+
                                    " WHERE c.cliente_id = d.record_id "+
	                                " AND c.empresa_id = "+Empresa_id+
	                                " AND c.tipo_cadastro != 7 "+
	                                " AND d.cgc_cic ='"+txtCupomCpf.Text.Trim().Replace("'", "''")+"' "+
	                                " AND de.empresa_id = d.record_id "+
                                    " AND de.tipo_endereco = 1").Tables[0];
                       }

                       if (ClienteNotaPaulista.Rows.Count > 0)
                       {
                           // The first matching row fills the document box, the customer combo and
                           // `Cliente_id` of the form held in `ge_23_00`, and its `limite_credito`
                           // becomes `limite_venda`.
                           ge_23_00.txtCgc.Focus();
                           ge_23_00.txtCgc.Text = ClienteNotaPaulista.Rows[0]["cgc_cic"].ToString().Trim();
                           ge_23_00.cb_clientes.SelectedValue = ClienteNotaPaulista.Rows[0]["cgc_cic"].ToString().Trim();
                           ge_23_00.Cliente_id = Convert.ToInt32(ClienteNotaPaulista.Rows[0]["record_id"]);
                           limite_venda = Convert.ToDouble(ClienteNotaPaulista.Rows[0]["limite_credito"]);
                       }


                       PedidoComCupom = true;
                       btnAddItem_Click(sender, e);
                   }

                   if ((int)ImpressoraFiscal.Rows[0]["campo_valor"] == 2)
                   {
                       EnviaCPF = true;
                       ClienteNotaPaulista.Clear();

                       // Here the lookup runs before the coupon opens, even for "99999", because a
                       // found customer's name and address are sent with the opening call.
                       ClienteNotaPaulista = sql_.RetornaDataSet
                                        (" SELECT DISTINCT d.*, c.situacao_cliente, c.plano_pagamento,c.tabela,c.cfo,de.endereco " +
                                        " FROM empresa_clientes c, diversos d, diversos_enderecos de " +
                                        " WHERE c.cliente_id = d.record_id " +
                                        " AND c.empresa_id = " + Empresa_id +
                                        " AND c.tipo_cadastro != 7 " +
                                        " AND d.cgc_cic ='" + txtCupomCpf.Text.Trim().Replace("'", "''") + "' " +
                                        " AND de.empresa_id = d.record_id " +
                                        " AND de.tipo_endereco = 1 ").Tables[0];

                       string nomeC50 = String.Empty;
                       string enderecoC50 = String.Empty;
                       BematechCupom bematech = new BematechCupom();


                       if (ClienteNotaPaulista.Rows.Count > 0)
                       {
                           // The name is cut to 30 characters and the address to 80. For example,
                           // a 45-character name sends its first 30, and a 60-character address
                           // goes whole.
                           nomeC50 = (ClienteNotaPaulista.Rows[0]["nome"].ToString().Trim().Length > 30 ? ClienteNotaPaulista.Rows[0]["nome"].ToString().Trim().Substring(0, 30) : ClienteNotaPaulista.Rows[0]["nome"].ToString().Trim());
                           enderecoC50 = (ClienteNotaPaulista.Rows[0]["endereco"].ToString().Trim().Length > 80 ? ClienteNotaPaulista.Rows[0]["endereco"].ToString().Trim().Substring(0, 80) : ClienteNotaPaulista.Rows[0]["endereco"].ToString().Trim());                           
                           // With a customer found, `AbreCupomMFD` gets the document, name and
                           // address; otherwise `AbreCupom` gets the document alone.
                           bematech.AbreCupomMFD(txtCupomCpf.Text.Trim(), nomeC50, enderecoC50);
                       }
                       else
                           bematech.AbreCupom(txtCupomCpf.Text.Trim());

                       chamada_cupom = true;
                       btnNovoPedido_Click(sender, e);

                       
                       if (ClienteNotaPaulista.Rows.Count > 0)
                       {
                           ge_23_00.txtCgc.Focus();
                           ge_23_00.txtCgc.Text = ClienteNotaPaulista.Rows[0]["cgc_cic"].ToString().Trim();
                           ge_23_00.cb_clientes.SelectedValue = ClienteNotaPaulista.Rows[0]["cgc_cic"].ToString().Trim();
                           // This unboxing cast needs `record_id` to hold an Int32, whereas the
                           // other printer path uses `Convert.ToInt32`.
                           ge_23_00.Cliente_id = (int)ClienteNotaPaulista.Rows[0]["record_id"];
                           limite_venda = Convert.ToDouble(ClienteNotaPaulista.Rows[0]["limite_credito"]);
                       }

                       PedidoComCupom = true;
                       btnAddItem_Click(sender, e);
                   }

                   // The panel is hidden only when one of the two printer values matched.
                   panelCpfCupom.Visible = false;
               }
            }
        }

        /// <summary>
        /// Opens the coupon with "99999" instead of a typed document. `EnviaCPF` is false, no
        /// customer lookup is done, and grid, grouping and import stay locked afterwards.
        /// </summary>
        private void btnNaoEnvia_Click(object sender, EventArgs e)
        {
            grid1.ReadOnly = true;
            btnAddItem.Enabled = true;
            btnNovoPedido.Enabled = true;

            // Clearing the customer table means the new order gets no customer from an earlier
            // coupon.
            ClienteNotaPaulista.Clear();

            if ((int)ImpressoraFiscal.Rows[0]["campo_valor"] == 1)
            {
                EnviaCPF = false;

                txtCupomCpf.Text = "99999";

                DarumaCupom daruma = new DarumaCupom();

                // The coupon is opened before `btnNovoPedido_Click` and `btnAddItem_Click`, the
                // same order `btnEnvia_Click` uses.
                daruma.AbreCupom("99999");
                chamada_cupom = true;
                btnNovoPedido_Click(sender, e);

                PedidoComCupom = true;
                btnAddItem_Click(sender, e);
                grid1.ReadOnly = true;
                btn_agrupamento.Enabled = false;
                btnImporta.Enabled = false;

            }

            if ((int)ImpressoraFiscal.Rows[0]["campo_valor"] == 2)
            {
                EnviaCPF = false;

                txtCupomCpf.Text = "99999";

                BematechCupom bematech = new BematechCupom();

                bematech.AbreCupom("99999");
                chamada_cupom = true;
                btnNovoPedido_Click(sender, e);

                PedidoComCupom = true;
                // The grid and the two buttons are locked both before and after
                // `btnAddItem_Click`, so they end locked whatever that handler sets.
                grid1.ReadOnly = true;
                btn_agrupamento.Enabled = false;
                btnImporta.Enabled = false;
                btnAddItem_Click(sender, e);
                grid1.ReadOnly = true;
                btn_agrupamento.Enabled = false;
                btnImporta.Enabled = false;
            }
            panelCpfCupom.Visible = false;
        }

        /// <summary>
        /// Backs out of the coupon panel without touching the printer. It clears `PedidoComCupom`
        /// and `EnviaCPF` and unlocks the grid and every button the coupon flow disabled.
        /// </summary>
        private void btnCancelar_Click(object sender, EventArgs e)
        {
            PedidoComCupom = false;
            btnAddItem.Enabled = true;
            btnNovoPedido.Enabled = true;
            EnviaCPF = false;
            panelCpfCupom.Visible = false;
            grid1.ReadOnly = false;
            btn_agrupamento.Enabled = true;
            btnImporta.Enabled = true;
        }

        /// <summary>
        /// Points `ge_23_00` at this form and opens the search dialog with the "Ge_23_00" key and
        /// the "pedido" field. After the modal dialog closes, Tab moves focus out of `txtPedido`,
        /// which was focused beforehand, so that box's own leave handling runs.
        /// </summary>
        private void btnPesquisaPedido_Click(object sender, EventArgs e)
        {
            ge_23_00 = this;
            this.txtPedido.Focus();
            Ge_18_00 ge_12_11 = new Ge_18_00("Ge_23_00", "pedido");
            ge_12_11.ShowDialog();
            SendKeys.Send("{TAB}");
        }

        /// <summary>
        /// Does the same as the order search, but for the "nota" field, with focus put on `txtNota`
        /// first.
        /// </summary>
        private void button_24_Click(object sender, EventArgs e)
        {
            ge_23_00 = this;
            this.txtNota.Focus();
            Ge_18_00 ge_12_11 = new Ge_18_00("Ge_23_00", "nota");
            ge_12_11.ShowDialog();
            SendKeys.Send("{TAB}");
        }

        /// <summary>
        /// Recomputes freight only for an order whose `situacao` is false and that has grid rows.
        /// Without an order, or with an empty grid, the box goes back to "0,00", and with
        /// `situacao` true it is left as typed.
        /// </summary>
        public void txtFrete_Validating(object sender, System.ComponentModel.CancelEventArgs e)
        {            
            if (dts4.pedido.Rows.Count > 0)
            {
                if ((bool)dts4.pedido.Rows[0]["situacao"] == false)
                { 
                    if (grid1.Rows.Count > 0)
                        CalculaFrete(Convert.ToDouble(txtFrete.Text.Trim()), false);
                    else
                        txtFrete.Text = "0,00";
                }
            }
            else
            {
                txtFrete.Text = "0,00";
            }
        }

        /// <summary>
        /// Enter moves to the next control the same way in the freight, service order and order
        /// boxes.
        /// </summary>
        private void txtFrete_PreviewKeyDown(object sender, PreviewKeyDownEventArgs e)
        {
            if (e.KeyCode == Keys.Return)
            {
                SendKeys.Send("{TAB}");
            }
        }

        private void txtOs_PreviewKeyDown(object sender, PreviewKeyDownEventArgs e)
        {
            if (e.KeyCode == Keys.Return)
            {
                SendKeys.Send("{TAB}");
            }
        }

        private void txtPedido_PreviewKeyDown(object sender, PreviewKeyDownEventArgs e)
        {
            if (e.KeyCode == Keys.Return)
            {
                SendKeys.Send("{TAB}");
            }
        }

        private void picNtEntradaFechar_Click(object sender, System.EventArgs e)
        {
            
            panel_notas_ref.Visible = false;

        }

        /// <summary>
        /// Shows the field menu where the button was clicked. The click point inside `btnCampos`
        /// plus the button's and panel's offsets gives a point in form client space. For example,
        /// panel (10,400) + button (50,5) + click (3,4) = (63,409), which `PointToScreen` then
        /// converts.
        /// </summary>
        private void btnCampos_MouseClick(object sender, System.Windows.Forms.MouseEventArgs e)
        {
            if (e.Button == MouseButtons.Left)
            {
                Point p = new Point(this.panel_botoes.Location.X + this.btnCampos.Location.X + e.Location.X,
                    this.panel_botoes.Location.Y + this.btnCampos.Location.Y + e.Location.Y);
                this.contextMenuStrip2.Show(this.PointToScreen(p));
            }
        }

        private void btn_ordem_Click(object sender, System.EventArgs e)
        {
            ge_23_00 = this;

            Ge_14_02 ge_14_02 = new Ge_14_02();
            ge_14_02.ShowDialog();
        }

        /// <summary>
        /// Opens the column dialog with this form's `Name`, non-modally, so the handler returns
        /// while that dialog stays open.
        /// </summary>
        private void btn_colunas_Click(object sender, System.EventArgs e)
        {
            ge_23_00 = this;

            Ge_14_01 ge_14_01 = new Ge_14_01(this.Name);
            ge_14_01.Show();
        }

        /// <summary>
        /// Double buffering is switched on again on each scroll event of the grid.
        /// </summary>
        private void grid1_Scroll(object sender, ScrollEventArgs e)
        {
            padrao.utilitarios.DoubleBufferedGrid(grid1, true);
        }

        /// <summary>
        /// Prints two copies. Taxes are recalculated first only when `ckImpostos` is checked and
        /// `VerificaNotaFechada()` returns true.
        /// </summary>
        private void btn_duas_vias_Click(object sender, System.EventArgs e)
        {
            if (ckImpostos.Checked && VerificaNotaFechada())
                CalcImpostos(PegaIDRegra());

            // `duas_vias` is true only while the modal print dialog is open, and it is reset after
            // the dialog is disposed.
            duas_vias = true;

            ge_23_00 = this;
            
            Fa_17_00 fa_17_00 = new Fa_17_00("Ge_23_00", false);
            fa_17_00.ShowDialog();
            fa_17_00.Dispose();
            GC.Collect();
            
            duas_vias = false;
        }


        private void btn_danfe_Click(object sender, System.EventArgs e)
        {            
            // `txtNota` must hold an integer: `Convert.ToInt32` throws `FormatException`
            // otherwise, empty text included.
            Ge_79_22 ge_79_22 = new Ge_79_22(this.Name, Convert.ToInt32(txtNota.Text));
            ge_79_22.ShowDialog();
        }

        /// <summary>Closing validates none of the boxes, each validated as the user leaves it (Mono's Close would
        /// validate every box, shown or not, where .NET validates only the one the focus is in).</summary>
        public override bool ValidateChildren()
        {
            return true;
        }

        /// <summary>
        /// On closing, releases the order's in-use mark and, when a coupon is in progress, asks
        /// before cancelling the coupon still open on the printer. Answering No sets `e.Cancel` and
        /// keeps the form open.
        /// </summary>
        private void Ge_23_23_FormClosing(object sender, FormClosingEventArgs e)
        {
            if (dts4.pedido.Rows.Count > 0)
            {
                if (PedidoComCupom == false)
                {
                    #region Verifica se o pedido pode ser gravado na máquina
                    // The in-use mark is handled only while `lblUso` is hidden. The query finds
                    // the order when it is still recorded with `uso` = 1.
                    if (lblUso.Visible == false)
                    {
                        DataTable dts = sql_.RetornaDataSet("SELECT nome_maquina_uso FROM pedido WHERE empresa_id =" + Empresa_id + " AND uso = 1 AND pedido =" + dts4.pedido.Rows[0]["pedido"]).Tables[0];
                        if (dts.Rows.Count > 0)//foi verificado se o pedido da nota constante na tela ainda esta gravado como usado, limpando-o caso afirmativo
                        {
                            // The mark is cleared only when the recording machine is this one and
                            // the order number is not 0. The local row and the database are
                            // updated together.
                            if (dts.Rows[0]["nome_maquina_uso"].ToString().Trim() == Environment.MachineName.ToString().Trim())
                            {
                                if ((int)dts4.pedido.Rows[0]["pedido"] != 0)
                                {

                                    dts4.pedido.Rows[0]["em_uso"] = false;
                                    sql_.RetornaUpdate("UPDATE pedido SET em_uso= false WHERE pedido= " + dts4.pedido.Rows[0]["pedido"] + "   AND empresa_id =" + Empresa_id + " and uso=1");                                    
                                }
                            }
                            else
                            {
                                // With another machine holding the order, the order, note, model,
                                // coupon and service numbers are zeroed and the order search
                                // reruns with `PEDIDO` set around it. `e.Cancel` stays false, so
                                // the close goes ahead afterwards.
                                MessageBox.Show("Pedido está em uso, não será possível realizar a atualização até o pedido ser liberado pela máquina: " + dts.Rows[0]["nome_maquina_uso"].ToString().Trim() + "!", "Atenção!", MessageBoxButtons.OK, MessageBoxIcon.Information);
                                PedidoNumero = 0;
                                NotaNumero = 0;
                                modelo_nota = 0;
                                CupomNumero = 0;
                                osNumero = 0;
                                PEDIDO = true;
                                Pesquisa_pedido(false);
                                txtPedido.Focus();
                                PEDIDO = false;
                            }
                        }
                    }
                                        
                    #endregion
                }
                else
                {
                    // With a coupon in progress, the printer's state is read before the form may
                    // close; a `StatusCupom` of "1" means a coupon is still open.
                    if ((int)ImpressoraFiscal.Rows[0]["campo_valor"] == 1)
                    {
                        DarumaCupom daruma = new DarumaCupom();

                        daruma.VerificaEstadoImpressora();

                        if (daruma.StatusCupom == "1")
                        {
                            if (DialogResult.Yes == MessageBox.Show("Cupom fiscal aberto, Deseja cancelá-lo e fechar assim mesmo ?", "Atenção...", MessageBoxButtons.YesNo, MessageBoxIcon.Question))
                            {
                                // `CanceladoCupom` is set before the printer cancel call, and
                                // `PedidoComCupom` is cleared before `Close`. If `Close` raises
                                // this event again, it then skips the coupon branches.
                                CanceladoCupom = true;

                                daruma.cancelaCupom();

                                PedidoComCupom = false;

                                if (lblUso.Visible == false)
                                {
                                    if ((int)dts4.pedido.Rows[0]["pedido"] != 0)
                                    {
                                        dts4.pedido.Rows[0]["em_uso"] = false;
                                        sql_.RetornaUpdate("UPDATE pedido SET em_uso= false WHERE pedido= " + dts4.pedido.Rows[0]["pedido"] + "   AND empresa_id =" + Empresa_id + " and uso=1");
                                    }
                                }

                                // The in-use release above runs before `Close`, so the order is
                                // freed even when the coupon was the reason for the prompt.
                                this.Close();

                            }
                            else
                            {
                                e.Cancel = true;
                            }
                        }
                        else
                        {
                            // No open coupon on the printer, so the order is released and the form
                            // closes without a question.
                            PedidoComCupom = false;

                            if (lblUso.Visible == false)
                            {
                                if ((int)dts4.pedido.Rows[0]["pedido"] != 0)
                                {
                                    dts4.pedido.Rows[0]["em_uso"] = false;
                                    sql_.RetornaUpdate("UPDATE pedido SET em_uso= false WHERE pedido= " + dts4.pedido.Rows[0]["pedido"] + "   AND empresa_id =" + Empresa_id + " and uso=1");
                                }
                            }

                            this.Close();
                        }
                    }

                    // This is the same sequence for the other printer class, which is selected by
                    // `campo_valor` 2.
                    if ((int)ImpressoraFiscal.Rows[0]["campo_valor"] == 2)
                    {
                        BematechCupom bematech = new BematechCupom();

                        bematech.VerificaEstadoImpressora();

                        if (bematech.StatusCupom == "1")
                        {
                            if (DialogResult.Yes == MessageBox.Show("Cupom fiscal aberto, Deseja cancelá-lo e fechar assim mesmo ?", "Atenção...", MessageBoxButtons.YesNo, MessageBoxIcon.Question))
                            {
                                CanceladoCupom = true;

                                bematech.cancelaCupom();

                                PedidoComCupom = false;

                                if (lblUso.Visible == false)
                                {
                                    if ((int)dts4.pedido.Rows[0]["pedido"] != 0)
                                    {
                                        dts4.pedido.Rows[0]["em_uso"] = false;
                                        sql_.RetornaUpdate("UPDATE pedido SET em_uso= false WHERE pedido= " + dts4.pedido.Rows[0]["pedido"] + "   AND empresa_id =" + Empresa_id + " and uso=1");
                                    }
                                }

                                this.Close();

                            }
                            else
                            {
                                e.Cancel = true;
                            }
                        }
                        else
                        {
                            PedidoComCupom = false;

                            if (lblUso.Visible == false)
                            {
                                if ((int)dts4.pedido.Rows[0]["pedido"] != 0)
                                {
                                    dts4.pedido.Rows[0]["em_uso"] = false;
                                    sql_.RetornaUpdate("UPDATE pedido SET em_uso= false WHERE pedido= " + dts4.pedido.Rows[0]["pedido"] + "   AND empresa_id =" + Empresa_id + " and uso=1");
                                }
                            }

                            this.Close();
                        }
                    }
                }
            }
            else
            {
                // Without an order row, only an unfinished coupon matters; with `PedidoComCupom`
                // false, nothing happens here and the form closes.
                if (PedidoComCupom)
                {
                    if ((int)ImpressoraFiscal.Rows[0]["campo_valor"] == 1)
                    {
                        DarumaCupom daruma = new DarumaCupom();

                        daruma.VerificaEstadoImpressora();

                        if (daruma.StatusCupom == "1")
                        {
                            if (DialogResult.Yes == MessageBox.Show("Cupom fiscal aberto, Deseja cancelá-lo e fechar assim mesmo ?", "Atenção...", MessageBoxButtons.YesNo, MessageBoxIcon.Question))
                            {
                                CanceladoCupom = true;

                                daruma.cancelaCupom();

                                PedidoComCupom = false;

                                // This branch starts with no order row, so `Rows.Count` is tested
                                // before row 0 is read. The release therefore runs only when an
                                // order appeared meanwhile.
                                if (lblUso.Visible == false && dts4.pedido.Rows.Count > 0)
                                {
                                    if ((int)dts4.pedido.Rows[0]["pedido"] != 0)
                                    {
                                        dts4.pedido.Rows[0]["em_uso"] = false;
                                        sql_.RetornaUpdate("UPDATE pedido SET em_uso= false WHERE pedido= " + dts4.pedido.Rows[0]["pedido"] + "   AND empresa_id =" + Empresa_id + " and uso=1");
                                    }
                                }

                                this.Close();
                            }
                            else
                            {
                                e.Cancel = true;
                            }
                        }
                        else
                        {
                            PedidoComCupom = false;

                            if (lblUso.Visible == false && dts4.pedido.Rows.Count > 0)
                            {
                                if ((int)dts4.pedido.Rows[0]["pedido"] != 0)
                                {
                                    dts4.pedido.Rows[0]["em_uso"] = false;
                                    sql_.RetornaUpdate("UPDATE pedido SET em_uso= false WHERE pedido= " + dts4.pedido.Rows[0]["pedido"] + "   AND empresa_id =" + Empresa_id + " and uso=1");
                                }
                            }

                            this.Close();
                        }
                    }

                    if ((int)ImpressoraFiscal.Rows[0]["campo_valor"] == 2)
                    {
                        BematechCupom bematech = new BematechCupom();

                        bematech.VerificaEstadoImpressora();

                        if (bematech.StatusCupom == "1")
                        {
                            if (DialogResult.Yes == MessageBox.Show("Cupom fiscal aberto, Deseja cancelá-lo e fechar assim mesmo ?", "Atenção...", MessageBoxButtons.YesNo, MessageBoxIcon.Question))
                            {
                                CanceladoCupom = true;

                                bematech.cancelaCupom();

                                PedidoComCupom = false;

                                if (lblUso.Visible == false && dts4.pedido.Rows.Count > 0)
                                {
                                    if ((int)dts4.pedido.Rows[0]["pedido"] != 0)
                                    {
                                        dts4.pedido.Rows[0]["em_uso"] = false;
                                        sql_.RetornaUpdate("UPDATE pedido SET em_uso= false WHERE pedido= " + dts4.pedido.Rows[0]["pedido"] + "   AND empresa_id =" + Empresa_id + " and uso=1");
                                    }
                                }

                                this.Close();
                            }
                            else
                            {
                                e.Cancel = true;
                            }
                        }
                        else
                        {
                            PedidoComCupom = false;

                            if (lblUso.Visible == false && dts4.pedido.Rows.Count > 0)
                            {
                                if ((int)dts4.pedido.Rows[0]["pedido"] != 0)
                                {
                                    dts4.pedido.Rows[0]["em_uso"] = false;
                                    sql_.RetornaUpdate("UPDATE pedido SET em_uso= false WHERE pedido= " + dts4.pedido.Rows[0]["pedido"] + "   AND empresa_id =" + Empresa_id + " and uso=1");
                                }
                            }

                            this.Close();
                        }
                    }
                }
            }
        }

        /// <summary>
        /// `tipo_devolucao` is cleared before the grouping dialog opens, so that dialog does not
        /// run as a return.
        /// </summary>
        private void btn_agrupamento_Click(object sender, System.EventArgs e)
        {
            tipo_devolucao = false;

            Ge_22_00 ge_22_00 = new Ge_22_00();
            ge_22_00.ShowDialog();
        }

        private void btnGerar_Click(object sender, EventArgs e)
        {
            Nt_02_50 nt_02_50 = new Nt_02_50();
            nt_02_50.ShowDialog();
        }

        /// <summary>
        /// Hides the coupon panel and drops the coupon flags like `btnCancelar_Click`, but leaves
        /// the grid, grouping and import locks as they are.
        /// </summary>
        private void btnXCupom_Click(object sender, EventArgs e)
        {
            PedidoComCupom = false;
            btnAddItem.Enabled = true;
            btnNovoPedido.Enabled = true;
            EnviaCPF = false;
            panelCpfCupom.Visible = false;
        }

    }
}
