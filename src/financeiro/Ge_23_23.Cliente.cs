/*
 * Links a sales order form's client, vendor and discount fields to the client and vendor tables,
 * as part of the Ge_23_23 class. Picking a client, or typing its document number in txtCgc, finds
 * the row in dtClientes and copies its fiscal code, payment plan, id, credit limit and price table
 * into shared fields, repricing when the table changes. A client flagged as blocked or in debt can
 * be replaced by the first row of ClientePadrao unless an authorization dialog releases it. The
 * vendor handlers all end in ValidaVendedor, which sets the commission and discount limit that
 * txtDesconto_Validating later checks the typed discount against. btnNovoPedido_Click resets the
 * form for a new order, and the handlers call one another directly, so state such as Cliente_id,
 * TabelaCliente, bloquear and pesquisando_pedido is shared among them.
 */
using System;
using System.ComponentModel;
using System.Data;
using System.Linq;
using System.Windows.Forms;
using Mestre;
using Meus_Controles;
using Mestre.classes;
using Npgsql;
using dataset;
using financeiro2;

namespace financeiro
{
    public partial class Ge_23_23 : Form_pai2
    {
        /// <summary>
        /// Runs whenever the client combo changes, and is also called directly by
        /// txtCgc_Validating. It copies the chosen client's data into the form fields. It then
        /// applies the block and debt checks, unless an existing order is being loaded or the order
        /// has a receipt. Finally it refreshes the address type.
        /// </summary>
        private void cb_clientes_SelectedIndexChanged(object sender, EventArgs e)
        {
            
            // Set true only when the client row's own bloqueio flag causes the block, and decides
            // later whether the user is told that the default client will be chosen.
            bool padrao_cliente = false;
            
            

            cb_clientesBindingSource.EndEdit();
            if (cb_clientes.SelectedIndex > -1)
            {
                // Cleared for each new selection. It is set by the bloqueio flag below and is read
                // again right after Verifica_cliente_devendo, so that call may also change it.
                bloquear = false;

               
                // The combo's value member is cgc_cic, so the text box shows the selected document
                // number, and the row is then found again by that number.
                txtCgc.Text = cb_clientes.SelectedValue.ToString().Trim();

                DataRow[] nrRows;
                // Select returns every row with that number, and only the first one is used. If no
                // row matches, the fields below keep the previous client's values.
                nrRows = dtClientes.Select("cgc_cic='" + txtCgc.Text.Trim() + "'");

                if (nrRows.Count() > 0)
                {
                    cb_clientes.SelectedValue = nrRows[0]["cgc_cic"].ToString();
                    CfoCliente = nrRows[0]["cfo"].ToString();
                    // Direct casts need plano_pagamento stored as Int16 and cliente_id as Int32. A
                    // DBNull or other type there throws, and this handler does not catch it.
                    plano_pagamento_id = (Int16)nrRows[0]["plano_pagamento"];
                    Cnpj_cpf = nrRows[0]["cgc_cic"].ToString();
                    Cliente_id = (Int32)nrRows[0]["cliente_id"];
                    limite_venda = Convert.ToDouble(nrRows[0]["limite_credito"]);
                // Tax-rule items are text split on '-', and the part before the first dash is
                // compared with calcula_impostos. For example, a value of "3" selects the first
                // item whose text starts with "3-", while "1" selects index 0. If nothing matches,
                // the current rule stays, and any exception here is ignored.
                try
                {
                    string regra_txt = nrRows[0]["calcula_impostos"].ToString();
                    if (regra_txt != "1")
                    {
                        for (int li = 0; li < cbRegras.Items.Count; li++)
                        {
                            string[] ti = cbRegras.Items[li].ToString().Split('-');
                            if (ti[0] == regra_txt)
                            {
                                cbRegras.SelectedIndex = li;
                                break;
                            }
                        }
                    }
                    else
                    {
                        cbRegras.SelectedIndex = 0;
                    }
                }
                catch
                {

                }


                    // When an existing order is being loaded, only the price table is taken from
                    // the client (see the else branch). No block, debt, repricing or contract
                    // checks run then.
                    if (!pesquisando_pedido)
                    {

                         
                        if (!PedidoComCupom)
                        {
                        

                            // The block check runs only when a parameter row with item 66 exists
                            // and its status is false. A missing row skips the check, so bloquear
                            // stays false.
                            DataRow[] rowsbloqueio = dts3.empresa_parametro.Select("item = 66");
                            if (rowsbloqueio.Length > 0)
                            {
                                if (!(bool)rowsbloqueio[0]["status"])
                                {
                                    if ((bool)nrRows[0]["bloqueio"])
                                    {
                                        padrao_cliente = true;
                                        bloquear = true;
                                    }
                                    else
                                    {
                                        DataRow[] b1 = dts3.empresa_parametro.Select("item = 23");
                                        // Unlike items 66 and 22, the item 23 row is read without
                                        // a length check, so it must exist whenever the client is
                                        // not flagged as blocked.
                                        if (!(bool)b1[0]["status"])
                                        {
                                            DataRow[] qtb = dts3.empresa_parametro.Select("item = 22");
                                            if (qtb.Length > 0)
                                            {
                                                if (!String.IsNullOrEmpty(qtb[0]["campo_string"].ToString()))
                                                {
                                                    // campo_string must hold an integer text. A value
                                                    // such as "abc" makes Convert.ToInt32 throw, while
                                                    // only values above zero trigger the debt check.
                                                    if (Convert.ToInt32(qtb[0]["campo_string"]) > 0)
                                                    {
                                                        padrao_cliente = false;
                                                        Verifica_cliente_devendo(Cliente_id, false);
                                                    }
                                                }
                                            }
                                        }
                                    }

                                }
                            }
                            // Reached when the client passed the checks above. Here the price
                            // table and fiscal code are applied, and the debt check runs a second
                            // time with true as its second argument.
                            if (!bloquear )
                            {

                                // Prices are recalculated only when the price table really
                                // changes. For example, switching from a table 2 client to a table
                                // 3 client calls alteraPrecoVenda, while another table 3 client
                                // does not.
                                if (Int16.Parse(nrRows[0]["tabela"].ToString()) != TabelaCliente)
                                {
                                   
                                    TabelaCliente = (Int16)nrRows[0]["tabela"];
                                    alteraPrecoVenda();
                                }


                                // An empty or blank cfo keeps the fiscal codes already set on the
                                // items.
                                if (CfoCliente.Trim().Length > 0)
                                {
                                    alteraCfoCliente();
                                }
                                
                                

                                DataRow[] rowsp = dts3.empresa_parametro.Select("item = 22");
                                if (rowsp.Length > 0)
                                {
                                    if (!String.IsNullOrEmpty(rowsp[0]["campo_string"].ToString()))
                                    {
                                        if (Convert.ToInt32(rowsp[0]["campo_string"]) > 0)
                                        {
                                            Verifica_cliente_devendo(Cliente_id, true);
                                            if (bloquear)
                                            {
                                                // Assigning SelectedValue here can raise this same
                                                // event again. The nested run then processes the
                                                // default client, and the fields below are set from
                                                // ClientePadrao again after it returns.
                                                cb_clientes.SelectedValue = ClientePadrao.Rows[0]["cgc_cic"];
                                                cb_clientesBindingSource.EndEdit();

                                                txtCgc.Text = ClientePadrao.Rows[0]["cgc_cic"].ToString();
                                                cb_clientes.Enabled = true;


                                                CfoCliente = ClientePadrao.Rows[0]["cfo"].ToString();
                                                plano_pagamento_id = (Int16)ClientePadrao.Rows[0]["plano_pagamento"];
                                                Cnpj_cpf = ClientePadrao.Rows[0]["cgc_cic"].ToString();
                                                Cliente_id = (Int32)ClientePadrao.Rows[0]["cliente_id"];
                                                limite_venda = Convert.ToDouble(ClientePadrao.Rows[0]["limite_credito"]); 
                                                
                                            }

                                        }
                                    }
                                }
                            
                            
                            }
                            else
                            {
                                // Blocked path: the reason is read from empresa_clientes for this
                                // company and client. Rows[0] needs the query to return at least
                                // one row.
                                string motivoBloqueio = "";

                                DataTable dtmb = new DataTable();
                                dtmb.Merge(ConsultaSQL.RetornaDataSet("SELECT d.nome, ec.motivo_bloqueio, ec.cliente_id " +
                                    "FROM diversos d, empresa_clientes ec " +
                                    "WHERE d.record_id = ec.cliente_id AND ec.empresa_id = " + Empresa.ToString() +
                                    " AND ec.cliente_id = '" + Cliente_id.ToString() + "' ").Tables[0], true, MissingSchemaAction.Add);

                                motivoBloqueio = dtmb.Rows[0]["motivo_bloqueio"].ToString();


                                // This warning appears only for clients flagged as blocked. A
                                // block set any other way goes straight to the authorization step.
                                if (padrao_cliente == true)
                                {
                                    MessageBox.Show("Cliente bloqueado!\n\n" +
                                    "O cliente padrão será selecionado automaticamente!\n\n" +           
                                    "Motivo do bloqueio: " + motivoBloqueio + " ",
                                    "Atenção!!!",
                                    MessageBoxButtons.OK,
                                    MessageBoxIcon.Asterisk);
                                }

                                bool liberar = true;
                                // Users with TipoUsuario 2 skip the dialog and keep the blocked
                                // client. Everyone else needs the Pa_20_00 dialog's libera result,
                                // and a release also sends a notice e-mail with the order number.
                                if (Mestre.Ge_00_00.mestre.TipoUsuario != 2)
                                {
                                    financeiro.padrao.Pa_20_00 telaAutorizacao = new financeiro.padrao.Pa_20_00();
                                    telaAutorizacao.ShowDialog();
                                    liberar = telaAutorizacao.libera;
                                    if (liberar == true)
                                    {
                                        padrao.utilitarios.EnviarEmail("Autorização Cliente Bloqueado Pedido de Venda", "<b>Pedido de venda: </b>" + txtPedido.Text, true);
                                    }
                                }

                                if (liberar)
                                {
                                }
                                else
                                {
                                    // Denied release: the default client's fields, including its
                                    // price table, replace those of the blocked client.
                                    cb_clientes.SelectedValue = ClientePadrao.Rows[0]["cgc_cic"];
                                    cb_clientesBindingSource.EndEdit();

                                    txtCgc.Text = ClientePadrao.Rows[0]["cgc_cic"].ToString();
                                    cb_clientes.Enabled = true;


                                    CfoCliente = ClientePadrao.Rows[0]["cfo"].ToString();
                                    TabelaCliente = (Int16)ClientePadrao.Rows[0]["tabela"];
                                    plano_pagamento_id = (Int16)ClientePadrao.Rows[0]["plano_pagamento"];
                                    Cnpj_cpf = ClientePadrao.Rows[0]["cgc_cic"].ToString();
                                    Cliente_id = (Int32)ClientePadrao.Rows[0]["cliente_id"];
                                    limite_venda = Convert.ToDouble(ClientePadrao.Rows[0]["limite_credito"]);
                                    
                                }
                            }

                            //Alerta caso o contrato do cliente esteja vencido
                            if (Empresa == 246339 || Empresa == 54)
                            {
                                // Runs only when Empresa equals one of the two listed values. The
                                // message warns when today's date is after data_implantacao, and a
                                // null date shows nothing.
                                System.Data.DataTable dtRel2 = ConsultaSQL.RetornaDataSet("SELECT cliente_id, data_implantacao " +
                                                                                          " FROM empresa_clientes " +
                                                                                          " WHERE empresa_id = " + Empresa.ToString() +
                                                                                          " and cliente_id = " + Cliente_id.ToString()).Tables[0];

                                if (dtRel2.Rows.Count > 0)
                                {
                                    if (!String.IsNullOrEmpty(dtRel2.Rows[0]["data_implantacao"].ToString()))
                                    {
                                        if (DateTime.Now.Date > Convert.ToDateTime(dtRel2.Rows[0]["data_implantacao"]))
                                        {
                                            // The name comes from the row found at the start, even
                                            // when the default client was swapped in above.
                                            MessageBox.Show("O contrato do cliente " + nrRows[0]["nome"].ToString() + " venceu em " + Convert.ToDateTime(dtRel2.Rows[0]["data_implantacao"]).ToString("dd/MM/yyyy").ToLower() + ".",
                                        "Atenção!",
                                        MessageBoxButtons.OK,
                                        MessageBoxIcon.Asterisk);
                                        }
                                    }
                                }
                            }


                        }
                    }
                    else
                    {
                        // When an order is being loaded, only the table number is taken, without
                        // calling alteraPrecoVenda, so the saved item prices stay as they are.
                        TabelaCliente = (Int16)nrRows[0]["tabela"];
                    }


                }
                // Called with a new sender and empty arguments whenever some index is selected,
                // even when the number matched no row, so the address data follows the combo.
                cbTipoEndereco_SelectedIndexChanged(new object(), new EventArgs());
            }
            cb_clientesBindingSource.EndEdit();
        }
        /// <summary>
        /// Runs when the document-number box loses focus. A known number copies the client's data,
        /// syncs the combo and may fill in the client's vendor. An unknown number reloads the list
        /// and tries again, then falls back to the default client.
        /// </summary>
        public void txtCgc_Validating(System.Object sender, System.ComponentModel.CancelEventArgs e)
        {
            if (!String.IsNullOrEmpty(txtCgc.Text.Trim()))
            {
                DataRow[] nrRows;
                nrRows = dtClientes.Select("cgc_cic='" + txtCgc.Text.Trim() + "'");

                if (nrRows.Count() > 0)
                {


                    CfoCliente = nrRows[0]["cfo"].ToString();
                    plano_pagamento_id = (Int16)nrRows[0]["plano_pagamento"];
                    Cnpj_cpf = nrRows[0]["cgc_cic"].ToString();
                    Cliente_id = (Int32)nrRows[0]["cliente_id"];
                    // Setting the combo can start cb_clientes_SelectedIndexChanged. That handler
                    // may already have updated TabelaCliente, in which case the check below finds
                    // no change and skips repricing.
                    cb_clientes.SelectedValue = nrRows[0]["cgc_cic"].ToString();
                    if (Int16.Parse(nrRows[0]["tabela"].ToString()) != TabelaCliente)
                    {
                       
                        TabelaCliente = (Int16)nrRows[0]["tabela"];
                        alteraPrecoVenda();
                    }


                    if (CfoCliente.Trim().Length > 0)
                    {
                        alteraCfoCliente();
                    }
                    
                    // The client row's numero field picks the vendor. Zero or less keeps the
                    // current vendor, and a DBNull makes Convert.ToInt32 throw.
                    if (Convert.ToInt32(nrRows[0]["numero"]) > 0)
                    {
                        txtNumeroVendedor.Text = nrRows[0]["numero"].ToString();
                        // Calling the vendor validator directly selects the vendor, its commission
                        // and its discount limit without waiting for focus to leave that box.
                        txtNumeroVendedor_Validating(txtNumeroVendedor, new System.ComponentModel.CancelEventArgs());
                    }


                }
                else
                {
                    // Reloading the list selects its first client, whose handler writes that client's number here.
                    string cgc_digitado = txtCgc.Text;
                    carrega_clientes();
                    txtCgc.Text = cgc_digitado;
                    DataRow[] nrRows2;
                    // A second lookup covers clients added since the list was last loaded.
                    nrRows2 = dtClientes.Select("cgc_cic='" + txtCgc.Text.Trim() + "'");
                    if (nrRows2.Count() > 0)
                    {
                        cb_clientes.SelectedValue = nrRows2[0]["cgc_cic"].ToString();
                    }
                    else
                    {
                        cb_clientes.SelectedValue = ClientePadrao.Rows[0]["cgc_cic"];

                        // The explicit call makes the client logic run even when the default
                        // client was already selected and the assignment raised no event.
                        cb_clientes_SelectedIndexChanged(sender, e);
                    }
                }
            }
        }
        /// <summary>
        /// The double negation is simply KeyCode == Return. Enter is turned into Tab, so focus
        /// leaves the box and its Validating handler runs.
        /// </summary>
        public void txtCgc_PreviewKeyDown(object sender, PreviewKeyDownEventArgs e)
        {
            if (!(e.KeyCode != Keys.Return))
            {
                SendKeys.Send("{TAB}");
            }
        }

        private void cb_vendedores_SelectedIndexChanged(object sender, EventArgs e)
        {
            // Index -1 occurs while the list is cleared or rebound, and SelectedValue is then
            // unusable.
            if (cb_vendedores.SelectedIndex > -1)
            {
                ValidaVendedor();
            }
        }

        /// <summary>
        /// Takes the vendor number from the combo and reads that vendor's commission and discount
        /// limit from the bound list. When a new order is being edited, it also writes the number
        /// into the first order row. Text that does not parse becomes vendor 0.
        /// </summary>
        private void ValidaVendedor()
        {
            txtNumeroVendedor.Text = cb_vendedores.SelectedValue.ToString();
            cb_vendedores_BindingSource.EndEdit();

            try
            {

                NVendedor = Int32.Parse(txtNumeroVendedor.Text);
            }
            catch
            {
                NVendedor = 0;
            }
            if (!pesquisando_pedido)
            {
                // The order row gets the vendor only when one exists. With no row, only the local
                // fields change.
                if (dts4.pedido.Rows.Count > 0)
                {
                    dts4.pedido.Rows[0]["vendedor"] = NVendedor;
                }
                try
                {
                    // Find searches the bound table by numero to make that vendor current. A
                    // failed lookup, a DBNull or a column that is not double ends in the catch,
                    // which sets both values to zero.
                    cb_vendedores_BindingSource.Position = cb_vendedores_BindingSource.Find("numero", NVendedor);
                    comissao_vendedor = (double)((DataRowView)cb_vendedores_BindingSource.Current)["comissao_vendedor"];
                    txtcomissaoVendedor.Text = comissao_vendedor.ToString();
                    desconto_vendedor = (double)((DataRowView)cb_vendedores_BindingSource.Current)["desconto"];
                }
                catch
                {
                    comissao_vendedor = 0.0;
                    txtcomissaoVendedor.Text = "0";
                    desconto_vendedor = 0.0;
                }
            }
            else
            {
                // While an existing order is loaded, commission and discount limit are zero, and
                // the saved order row is not changed.
                comissao_vendedor = 0;
                desconto_vendedor = 0.0;
            }



            // This overwrites the plain text written above with two decimals. For example, 2.5
            // shows as 2.50, with the current culture's decimal separator.
            txtcomissaoVendedor.Text = comissao_vendedor.ToString("n2");
        }

        /// <summary>
        /// Runs when the vendor number box loses focus. It selects an active vendor, or falls back
        /// to the vendor number stored in campo_valor of parameter item 9. The text is put into the
        /// filter unquoted, so it must be numeric for Select to work.
        /// </summary>
        private void txtNumeroVendedor_Validating(object sender, System.ComponentModel.CancelEventArgs e)
        {
            
            if (!String.IsNullOrEmpty(txtNumeroVendedor.Text.Trim()))
            {
                DataRow[] nrRows;
                nrRows = Vendedores.Select("numero=" + txtNumeroVendedor.Text.Trim());

                if (nrRows.Count() > 0)
                {
                    if (Convert.ToBoolean(nrRows[0]["vendedor_ativo"]))
                    {
                        cb_vendedores.SelectedValue = nrRows[0]["numero"];
                        cb_vendedores_SelectedIndexChanged(sender, e);
                    }
                    else
                    {
                        // An inactive vendor is refused with a message, and the default vendor
                        // from parameter item 9 is chosen, if that row exists.
                        MessageBox.Show("Este número do vendedor está desativado. Acesse o menu CADASTROS - Vendedores e verifique!", "Atenção", MessageBoxButtons.OK, MessageBoxIcon.Exclamation);
                        DataRow[] rowsv = dts3.empresa_parametro.Select("item = 9");
                        if (rowsv.Count() > 0)
                        {
                            cb_vendedores.SelectedValue = rowsv[0]["campo_valor"];
                            cb_vendedores_SelectedIndexChanged(sender, e);
                        }
                    }
                }
                else
                {
                    // An unknown number reloads the vendor table before the second search, so
                    // vendors added since loading are found.
                    CarregaVendedores();
                    DataRow[] nrRows2;
                    nrRows2 = Vendedores.Select("numero=" + txtNumeroVendedor.Text.Trim());
                    if (nrRows2.Count() > 0)
                    {
                        cb_vendedores.SelectedValue = nrRows2[0]["numero"];
                        cb_vendedores_SelectedIndexChanged(sender, e);
                    }
                    else
                    {
                        DataRow[] rowsv = dts3.empresa_parametro.Select("item = 9");
                        if (rowsv.Count() > 0)
                        {
                            cb_vendedores.SelectedValue = rowsv[0]["campo_valor"];
                            cb_vendedores_SelectedIndexChanged(sender, e);
                        }
                    }
                }
            }
        }
        /// <summary>
        /// Same Enter-to-Tab handling as the document-number box, so the vendor Validating handler
        /// runs.
        /// </summary>
        public void txtNumeroVendedor_PreviewKeyDown(object sender, PreviewKeyDownEventArgs e)
        {
            if (!(e.KeyCode != Keys.Return))
            {

                SendKeys.Send("{TAB}");
            }
        }

        /// <summary>
        /// Starts a new order. If the order uses a fiscal receipt, an open receipt on the printer
        /// is cancelled first, or, if the user refuses, the form is left unchanged. After that the
        /// current order is released, the form data is reloaded and the vendor list is refreshed.
        /// </summary>
        public void btnNovoPedido_Click(object sender, EventArgs e)
        {
            bool nao_passar = false;

            // The printer check is skipped once when chamada_cupom is set, and that flag is
            // cleared here so that the next click checks again.
            if (PedidoComCupom && !chamada_cupom)
            {
                DarumaCupom daruma = new DarumaCupom();

                daruma.VerificaImpressoraLigada();
                if (daruma.ligada)
                {
                    daruma.VerificaEstadoImpressora();

                    // Status "1" from the printer's state query leads to the cancel prompt. Any
                    // other status, or a printer that is off, lets the reset go on.
                    if (daruma.StatusCupom == "1")
                    {
                        if (MessageBox.Show("Existe um Cupom fiscal aberto deseja cancelá-lo e continuar ?", "Atenção...",
                                                    MessageBoxButtons.YesNo, MessageBoxIcon.Question) == DialogResult.Yes)
                        {
                            daruma.cancelaCupom();

                            PedidoComCupom = true;
                            panelCpfCupom.Visible = false;
                            CanceladoCupom = true;
                            nao_passar = false;
                        }
                        else
                        {
                            CanceladoCupom = false;
                            // Refusing the cancel sets nao_passar, which skips reloading and
                            // leaves the current order on screen. The vendor list below is still
                            // refreshed.
                            nao_passar = true;
                        }
                    }
                }
                chamada_cupom = false;
            }
            
            if (!nao_passar)
            {
                if (dts4.pedido.Rows.Count > 0)
                {
                    // An order number of 0 means no saved order. Otherwise, when lblUso is hidden,
                    // em_uso is cleared in both the row and the pedido table, and the UPDATE
                    // matches only rows whose uso is 1.
                    if ((Int32)dts4.pedido.Rows[0]["pedido"] != 0)
                    {
                        if (!lblUso.Visible)
                        {
                            dts4.pedido.Rows[0]["em_uso"] = false;
                            sql_.RetornaUpdate("UPDATE pedido SET em_uso= " + dts4.pedido.Rows[0]["em_uso"].ToString() + " WHERE pedido= " + dts4.pedido.Rows[0]["pedido"].ToString() +
                                "   AND empresa_id =" + Empresa_id.ToString() + " and uso=1");
                        }
                    }

                }
                this.CarregaDados();

                // The discount panel stays locked when tipo_desconto is 1.
                panelDesconto.Enabled = !(tipo_desconto == 1);
                notas_ref.Visible = false;
                this.monta_grid(true);

                // The item window opens on its own unless the order is grouped or items come from
                // the barcode flow.
                if (!agrupamento && !chamando_codigo_barra)
                    btnAddItem_Click(sender, e);
            }

            comandos_sql ComandoSQL = new comandos_sql();
            // Vendors are reloaded on every click, even when the reset was skipped, keeping only
            // active vendors whose tipo_cadastro is 4 for this company.
            Vendedores = ComandoSQL.RetornaDataSet("SELECT d.nome,d.cgc_cic,ec.*  FROM diversos d, empresa_clientes ec "
                    + " WHERE ec.empresa_id =" + Empresa_id.ToString() + " AND ec.tipo_cadastro = 4 "
                    +" AND ec.vendedor_ativo = true  AND d.record_id = ec.cliente_id").Tables[0];

            cb_vendedores_BindingSource.EndEdit();
            cb_vendedores_BindingSource.DataSource = Vendedores;

            txtRastreio.Text = "";
            lblStatusPagSeguro.Text = "";


            cbTipoPedido.SelectedIndex = 0;

            // verifica_form sets abrir. As in btnAddItem_Click, false means an instance of that
            // form is already open, and here it is closed. Any error during the close is ignored.
            verifica_form("Fa_10_10");
            if (!abrir)
                try
                {
                    Fa_10_10.fa_10_10.Close();
                }
                catch
                {
                }
        }

        /// <summary>
        /// Opens the item-search window, or brings back the one already open. An existing window is
        /// refreshed with its own filter when its grid has rows. Before a new one is created, this
        /// form is stored in ge_23_00, and the window opens as a child of the main form.
        /// </summary>
        private void btnAddItem_Click(object sender, EventArgs e)
        {
            verifica_form("Ge_23_24");

            if (!abrir)
            {
                if (Ge_23_24.ge_23_24.grid1.Rows.Count > 0)
                {
                    Ge_23_24.ge_23_24.btnFiltrar_Click(sender, e);
                }
                Ge_23_24.ge_23_24.WindowState = FormWindowState.Normal;
                Ge_23_24.ge_23_24.Focus();
                Ge_23_24.ge_23_24.BringToFront();

            }
                
            else
            {
                ge_23_00 = this;

                Ge_23_24 ge_23_24 = new Ge_23_24();
                ge_23_24.MdiParent = Mestre.Ge_00_00.mestre;
                ge_23_24.Show();
            }
        }

        /// <summary>
        /// Handling this event, even with an empty body, stops the grid from showing its default
        /// error dialog for bad cell values.
        /// </summary>
        private void grid1_DataError(object sender, DataGridViewDataErrorEventArgs e)
        {

        }

        /// <summary>
        /// Converts the typed discount amount to a percentage of products plus freight and checks
        /// it against the active discount mode. A refused discount is reset to zero. An accepted
        /// one recalculates the order total.
        /// </summary>
        public void txtDesconto_Validating(System.Object sender, System.ComponentModel.CancelEventArgs e)
        {
            bool liberar = true;
            bool permitir_senha = true;
            Double despercent = 0.0;
            if (String.IsNullOrEmpty(txtDesconto.Text.Trim()))
            {
                // The default "0,00" uses a comma decimal, and the Double.Parse calls below use
                // the current culture, so this relies on a culture with comma decimals.
                txtDesconto.Text = "0,00";
            }
            // For example, a discount of 10 with products of 180 and freight of 20 gives
            // 10*100/200 = 5.00%. A zero base gives infinity or NaN instead of an exception.
            despercent = Double.Parse(txtDesconto.Text) * 100 / (Double.Parse(lblProdutos.Text) + Double.Parse(txtFrete.Text));
            txtDescPerc.Text = despercent.ToString("n2");

            if (grid1.Rows.Count > 0)
            {

                // With discount modes active, the parameter chooses the rule. Mode 1 caps the
                // discount at the company limit, mode 2 only needs it below 100%, and mode 3 caps
                // it at the vendor's own limit. Any other mode value accepts the discount. Users
                // of TipoUsuario 2 skip all three checks.
                if (tipo_desconto_ativo == true)
                {
                    if (tipo_desconto_aplicado_parametro95 == 1)
                    {
                        if (Mestre.Ge_00_00.mestre.TipoUsuario != 2)
                        {
                            // For example, with TetoDescontoEmpresa 10, a discount of 8.5% passes,
                            // while 12% needs authorization. The dialog then sets nome_usuario and
                            // whether the discount is allowed.
                            if (double.Parse(txtDescPerc.Text) <= TetoDescontoEmpresa)
                            {
                                if (txtDesconto.Text.Length > 0)
                                {
                                    liberar = true;
                                }
                            }
                            else
                            {
                                MessageBox.Show("Desconto maior do que o permitido na empresa!", "Atenção...",
                                    MessageBoxButtons.OK, MessageBoxIcon.Asterisk);
                                financeiro.padrao.Pa_20_00 f = new
                                    financeiro.padrao.Pa_20_00();
                                f.ShowDialog();
                                nome_usuario = f.usuario;
                                liberar = f.libera;

                            }
                        }
                    }
                    else if (tipo_desconto_aplicado_parametro95 == 2)
                    {

                        if (Mestre.Ge_00_00.mestre.TipoUsuario != 2)
                        {
                            if (double.Parse(txtDescPerc.Text) < 100)
                            {

                                if (txtDesconto.Text.Length > 0)
                                {
                                    liberar = true;
                                }
                            }
                            else
                            {
                                MessageBox.Show("Desconto incorreto!", "Atenção...",
                                            MessageBoxButtons.OK, MessageBoxIcon.Asterisk);
                                financeiro.padrao.Pa_20_00 f = new
                                    financeiro.padrao.Pa_20_00();
                                f.ShowDialog();
                                nome_usuario = f.usuario;
                                liberar = f.libera;

                            }
                        }
                    }
                    else if (tipo_desconto_aplicado_parametro95 == 3)
                    {
                        // Desconto limitado pelo percentual do vendedor
                        DataRow[] nrRowsVendedores;
                        for (int i = 0; i < Vendedores.Rows.Count; i++)
                        {
                            if (String.IsNullOrEmpty(Vendedores.Rows[i]["desconto"].ToString()))
                            {
                                Vendedores.Rows[i]["desconto"] = 0;
                            }
                        }

                        // An empty vendor box matches no row, and desconto_vendedor keeps the
                        // value that ValidaVendedor set last.
                        nrRowsVendedores = string.IsNullOrEmpty(txtNumeroVendedor.Text.Trim()) ? new DataRow[0] : Vendedores.Select("numero = " + txtNumeroVendedor.Text);
                        if (nrRowsVendedores.Length > 0)
                        {
                            desconto_vendedor = Convert.ToDouble(nrRowsVendedores[0]["desconto"]);
                        }

                        string vendedor_responsavel = "";

                        if (Mestre.Ge_00_00.mestre.TipoUsuario != 2)
                        {                            
                            // Above the vendor's limit, the dialog's user must also be linked to a
                            // vendor whose own limit covers the discount. That link is the third
                            // '|'-separated field of dados_adicionais, so "a|b|7" gives vendor 7.
                            // A blank field or fewer than three fields gives "0".
                            if ((Convert.ToDouble(txtDescPerc.Text) > desconto_vendedor))
                            {
                                MessageBox.Show("Percentual de desconto superior ao definido para o vendedor " + cb_vendedores.Text + "!", "Atenção...",
                                MessageBoxButtons.OK, MessageBoxIcon.Asterisk);
                                financeiro.padrao.Pa_20_00 f = new financeiro.padrao.Pa_20_00();
                                f.ShowDialog();
                                nome_usuario = f.usuario;
                                permitir_senha = f.libera;

                                liberar = permitir_senha;

                                if (liberar == true)
                                {
                                    DataTable dtRel2 = new DataTable();
                                    dtRel2.Merge(ConsultaSQL.RetornaDataSet("SELECT dados_adicionais " +
                                                                                         " FROM empresa_senhas " +
                                                                                         " WHERE empresa_id = " + Empresa.ToString() +
                                                                                         " AND usuario = '" + (nome_usuario ?? "").Replace("'", "''") + "'").Tables[0], true, MissingSchemaAction.Add);

                                    
                                    DataRow[] nrRowsVendedor1;
                                    if (dtRel2.Rows.Count > 0)
                                    {
                                        string[] textoVendedor = dtRel2.Rows[0]["dados_adicionais"].ToString().Split('|');
                                        if (textoVendedor.Length > 2)
                                        {
                                            vendedor_responsavel = textoVendedor[2].Trim();
                                            if (String.IsNullOrEmpty(vendedor_responsavel.ToString()))
                                            {
                                                vendedor_responsavel = "0";
                                            }
                                            else
                                            {
                                                vendedor_responsavel = textoVendedor[2];
                                            }
                                        }
                                        else
                                        {
                                            liberar = true;
                                            vendedor_responsavel = "0";
                                        }
                                    }

                                    // When no vendor has the linked number, liberar keeps the
                                    // dialog's result, and no e-mail is sent.
                                    nrRowsVendedor1 = Vendedores.Select("numero = " + vendedor_responsavel);
                                    if (nrRowsVendedor1.Length > 0)
                                    {
                                        desconto_vendedor1 = Convert.ToDouble(nrRowsVendedor1[0]["desconto"]);

                                        //Vendedor cadastrado no campo dados_adicionais

                                        if (!String.IsNullOrEmpty(vendedor_responsavel) || Convert.ToInt32(vendedor_responsavel) > 0)
                                        {
                                            // A linked vendor whose limit is lower than the
                                            // discount cancels the authorization. Otherwise a
                                            // notice with the order and percentage is e-mailed and
                                            // the discount is accepted.
                                            if ((Convert.ToDouble(txtDescPerc.Text) > desconto_vendedor1))
                                            {
                                                if (liberar)
                                                {
                                                    MessageBox.Show("Percentual de desconto superior ao definido para o vendedor vinculado ao usuário autorizador " + nome_usuario + "! Não será possível efetuar o desconto. Entre em contato com o responsável.", "Atenção...",
                                                    MessageBoxButtons.OK, MessageBoxIcon.Asterisk);
                                                    liberar = false;
                                                }
                                            }
                                            else
                                            {
                                                financeiro.padrao.utilitarios.EnviarEmail("Desconto Pedido de Venda", "<b>Pedido de venda liberado: </b>" + txtPedido.Text + "<br>" + "<b>Valor do Desconto:</b> " + txtDescPerc.Text + "%" + "<br>" + "<br> ", true);
                                                liberar = true;
                                            }
                                        }
                                        else
                                        {
                                            liberar = true;
                                        }
                                        
                                    }
                                    
                                }
                                else
                                {
                                    liberar = false;
                                }
                            }
                            else
                            {
                                liberar = true;
                            }
                        }
                    }
                }
                else
                {
                    // With discount modes inactive, any discount below 100% is accepted without a
                    // dialog, whoever the user is.
                    if (double.Parse(txtDescPerc.Text) < 100)
                    {
                        if (txtDesconto.Text.Length > 0)
                        {
                            liberar = true;
                        }
                    }
                    else
                    {
                        MessageBox.Show("Desconto incorreto!", "Atenção...",
                                    MessageBoxButtons.OK, MessageBoxIcon.Asterisk);
                        liberar = false;
                    }


                }


                // After approval, the percentage is recalculated from the final text, and
                // totalpedido applies the discount to the order total. A refusal resets both boxes
                // instead.
                if (liberar)
                {
                    liberou_desconto = false;
                    despercent = 0.0;
                    despercent = Double.Parse(txtDesconto.Text) * 100 / (Double.Parse(lblProdutos.Text) + Double.Parse(txtFrete.Text));
                    txtDescPerc.Text = despercent.ToString("n2");
                    totalpedido();
                }
                else
                {
                    txtDesconto.Text = "0,00";
                    txtDescPerc.Text = "0,00";
                }
            }
            else
            {
                // A discount needs at least one item in the grid. Without items, both boxes go
                // back to zero.
                MessageBox.Show("Sem produtos!", "Atenção...",
                                    MessageBoxButtons.OK, MessageBoxIcon.Asterisk);
                txtDescPerc.Text = "0,00";
                txtDesconto.Text = "0,00";
            }
        }
        private void txtDesconto_Enter(object sender, EventArgs e)
        {
            // Selecting the whole text means a new amount replaces the old one instead of being
            // added to it.
            txtDesconto.SelectAll();
        }
        private void txtDesconto_PreviewKeyDown(object sender, PreviewKeyDownEventArgs e)
        {
            // Enter moves focus on with Tab, which starts txtDesconto_Validating.
            if (!(e.KeyCode != Keys.Return))
            {
                SendKeys.Send("{TAB}");
            }
        }
    }
}
