/*
 * Loads one order into the form. It first resets per-order state and, when allowed, releases the
 * in-use mark of the order that was already loaded. It then finds the order, runs its loaders, and
 * either opens a picker when a coupon matches several orders or merges the results into dts4 and
 * dts1 and fills the controls from the first pedido row. When nothing is found, it looks the order
 * up by note or coupon number and reloads through txtPedido_Validating, or falls back to the
 * current order or note. The flags PEDIDO, NOTA, CUPOM, chamadaSeta and chamada_nota choose each
 * path, and the method calls itself again in three places.
 */
using System;
using System.Linq;
using System.Data;
using System.Windows.Forms;
using System.Collections.Generic;
using Meus_Controles;
using Mestre.classes;
using Mestre;
using CrystalDecisions.CrystalReports.Engine;
using System.Threading.Tasks;
using ProjetoNFe.classes_de_apoio;
using ProjetoNFe;


using nota;
using dataset;
using padrao;
using financeiro2;
using static Mestre.Ge_00_00.ClasseArquivo;

namespace financeiro
{
	public partial class Ge_23_23 : Form_pai2
	{
        /// <summary>
        /// Passing true for uso_maquina skips the step that clears em_uso on the previously loaded
        /// order. When PEDIDO is set, txtPedido must already hold the number. Otherwise
        /// Procura_pedido is called first and the number is taken from its first row.
        /// </summary>
        public void Pesquisa_pedido(Boolean uso_maquina)
        {
            // Resets the per-order state before any lookup. tipo_devolucao is set again further
            // down when an item of tipo 12 is found, so it never carries over from the previous
            // order.
            tipo_devolucao = false;
            ck_entregue.Checked = false;
            notas_ref_compra.Clear();
            dtNfRefPesqProd.Rows.Clear();
            dtNotasCoprasRef.Rows.Clear();
            dtPedidosAgrupados.Rows.Clear();
            dtTransportadora.Clear();
            dtProdutosLote.Rows.Clear();
            btn_remover_cupom.Visible = false;
            // Each removal is guarded by Contains, so it is skipped when the page is already gone.
            if (tabControlNota.TabPages.Contains(tabForma))
                tabControlNota.TabPages.Remove(tabForma);
            ops_agrupamentos = new List<int>();
            int pedidomesmo = 0;
            bool tentativa = false;
            liberou_desconto = false;
            if (tabControlNota.TabPages.Contains(tabPageNota))
                tabControlNota.TabPages.Remove(tabPageNota);
            if (tabControlNota.TabPages.Contains(tabForma))
                tabControlNota.TabPages.Remove(tabForma);
            panelCheque.Visible = false;
            // dts4.pedido still holds the previously loaded order at this point. If that order has
            // the same number as txtPedido and this is not a note call, tentativa is set and the
            // release below is skipped. txtPedido must hold a plain integer here, because
            // int.Parse throws otherwise.
            if (dts4.pedido.Rows.Count > 0)
            {
                if (!chamada_nota)
                {
                    pedidomesmo = Convert.ToInt32(dts4.pedido.Rows[0]["pedido"]);
                    if (pedidomesmo == int.Parse(txtPedido.Text))
                    {
                        tentativa = true;
                    }
                }
                // In note mode, txtPedido is cleared and the release block runs even when
                // tentativa is true.
                if (NOTA)
                {
                    txtPedido.Clear();
                }
                if (!tentativa || NOTA)
                {
                    if (dts4.pedido.Rows.Count > 0)
                    {
                        // The release only happens when lblUso is hidden and uso_maquina is false.
                        // The order's uso = 1 row must also exist and name this machine in
                        // nome_maquina_uso.
                        if (lblUso.Visible == false)
                        {
                            if (!uso_maquina)
                            {
                                DataTable blockedRow = sql_.RetornaDataSet("SELECT nome_maquina_uso FROM pedido WHERE empresa_id =" + Empresa_id.ToString() + " AND uso = 1 AND pedido =" + dts4.pedido.Rows[0]["pedido"]?.ToString()).Tables[0];
                                if (blockedRow.Rows.Count > 0)
                                {
                                    if (blockedRow.Rows[0]["nome_maquina_uso"].ToString().Trim() == Environment.MachineName.ToString().Trim())
                                    {
                                        // The old order is released only when it differs from
                                        // txtPedido, after trimming the '_' mask characters, and
                                        // is not 0. For example, if order 150 is held by this
                                        // machine and 151 is typed, 150 gets em_uso = false both
                                        // in the local row and in the database.
                                        if (dts4.pedido.Rows[0]["pedido"].ToString().Trim() != txtPedido.Text.ToString().Trim(new char[] { '_' }) && Convert.ToInt32(dts4.pedido.Rows[0]["pedido"]) != 0)
                                        {
                                            dts4.pedido.Rows[0]["em_uso"] = false;
                                            sql_.RetornaUpdate("UPDATE pedido SET em_uso= false WHERE pedido= " + dts4.pedido.Rows[0]["pedido"].ToString() + "   AND empresa_id =" + Empresa_id.ToString() + " and uso=1");
                                        }
                                    }
                                }
                            }
                        }
                    }
                }
            }
            DTcentro_custo_m.Clear();
            VerificaPedidoPerdeuCaixaMovimento();
            // Convert.ToInt32 throws if txtPedido is not numeric. Parallel.Invoke returns only
            // after all four actions finish. The scheduler comes from the UI synchronization
            // context, so the actions run there and may touch controls. No order among them is
            // guaranteed, so none of them may rely on another having run first.
            if (PEDIDO)
            {
                PedidoNumero = Convert.ToInt32(txtPedido.Text);
                Parallel.Invoke(
                new ParallelOptions()
                {
		            TaskScheduler = TaskScheduler.FromCurrentSynchronizationContext()
                },
		        () => Procura_pedido(),
		        () => Procura_itens_movimento(),
		        () => CarregaMensagem(),
		        () => carrega_comissoes()
                );
            }
            else
            {
                // PedidoNumero and txtPedido are set from the first found row before the other
                // three loaders run. If Procura_pedido returns no row, the loaders are skipped and
                // the check below falls into the not-found branch.
                Procura_pedido();
                if (Pedido_.Rows.Count > 0)
                {
                    PedidoNumero = Convert.ToInt32(Pedido_.Rows[0]["pedido"]);
                    txtPedido.Text = PedidoNumero.ToString();
                    Parallel.Invoke(
                    new ParallelOptions()
                    {
		                TaskScheduler = TaskScheduler.FromCurrentSynchronizationContext()
                    },
		            () => Procura_itens_movimento(),
		            () => CarregaMensagem(),
		            () => carrega_comissoes()
                    );
                }
            }
            // A found order clears the transport fields and the dts4 and dts1 tables before
            // merging. This makes sure the rows shown afterwards belong only to the new order.
            if (Pedido_.Rows.Count > 0)
            {
                txtCnpjTransp.Clear();
                txtDescricaoTransportadora.Clear();
                txtCnpjTransp.Tag = 0;
                dts4.pedido.Clear();
                dts4.pedido_item.Clear();
                dts1.caixa_movimento.Clear();
                // A coupon that matches more than one order opens the Ge_18_00 search modally. It
                // is preset to search by number with the coupon text. Its handlers are called
                // directly with placeholder sender and arguments so their logic runs as if the
                // user had acted. After the dialog closes, the counters are zeroed and CUPOM is
                // cleared, so the revalidation of txtPedido cannot reach this branch again.
                if (CUPOM && Pedido_.Rows.Count > 1)
                {
                    ge_23_00 = this;
                    txtNota.Focus();
                    Ge_18_00 formPesquisa = new Ge_18_00("Ge_23_00", "pedido");
                    formPesquisa.rbPorNumero.Checked = true;
                    formPesquisa.rbPorNumero_CheckedChanged(new object(), new EventArgs());
                    formPesquisa.txtCupom.Text = txtCupom.Text;
                    formPesquisa.Empresa = Empresa_id;
                    formPesquisa.txtCupom_Validating(new object(), new System.ComponentModel.CancelEventArgs());
                    formPesquisa.ShowDialog();
                    txtPedido.Focus();
                    Pedido_Atual = 0;
                    PedidoNumero = 0;
                    CUPOM = false;
                    txtPedido_Validating(new object(), new System.ComponentModel.CancelEventArgs());
                }
                else
                {
                    // Merge copies the loaded rows into the tables the form is bound to. They were
                    // emptied above, so nothing from the previous order remains.
                    dts4.pedido.Merge(Pedido_);
                    dts4.pedido_item.Merge(Pedido_Item_);
                    dts1.caixa_movimento.Merge(Caixa_Movimento);
                    txtDesconto.Clear();
                    txtDescPerc.Clear();
                    // pedido_uso mirrors the stored em_uso flag, except for note calls, where it
                    // is always false.
                    if (!chamada_nota)
                        pedido_uso = Convert.ToBoolean(dts4.pedido.Rows[0]["em_uso"]);
                    else
                        pedido_uso = false;
                    dtHoraEntrega.Text = dts4.pedido.Rows[0]["hora"].ToString();
                    Orcamento = false;
                    txtTransportadoraNota.Clear();
                    // The same UI-context Parallel.Invoke pattern is used here. The checks below
                    // read dts3.nota and dtTransportadora only after all four actions have
                    // returned.
                    Parallel.Invoke(
                    new ParallelOptions()
                    {
                        TaskScheduler = TaskScheduler.FromCurrentSynchronizationContext()
                    },
                    () => Carrega_transportadora_comissao(),
                    () => PesquisaDadosNota(),
                    () => Verifica_situacao_pedido(),
                    () => BuscaNotaComprasRef()
                    );
                    // Looks for a note with uso 6 and modelo_nota 9 already recorded for this
                    // order. It is compared with dts3.nota further down.
                    DataTable nota_ = sql_.RetornaDataSet("SELECT * FROM nota WHERE EMPRESA_ID = " + Empresa.ToString()
                        + " AND PEDIDO = " + PedidoNumero.ToString() + " AND USO = 6 and modelo_nota = 9").Tables[0];
                    // The SEFAZ label and link depend on whether protocolo_nfe has any non-blank
                    // text. panelServico is shown only when servico is non-empty and greater than
                    // 0.
                    if (dts3.nota.Rows.Count > 0)
                    {
                        label_eviada_sefaz.Text = dts3.nota.Rows[0]["protocolo_nfe"].ToString().Trim().Length > 0 ? "SIM" : "NÃO";
                        linkLabel_sefaz.Visible = dts3.nota.Rows[0]["protocolo_nfe"].ToString().Trim().Length > 0;
                        if (!string.IsNullOrEmpty(dts3.nota.Rows[0]["servico"].ToString()))
                            panelServico.Visible = Convert.ToDouble(dts3.nota.Rows[0]["servico"]) > 0;
                        else
                            panelServico.Visible = false;
                        if (dtTransportadora.Rows.Count > 0)
                        {
                            txtTransportadoraNota.Text = dtTransportadora.Rows[0]["nome"].ToString().Trim();
                        }
                    }
                    // If the database has such a note but dts3.nota is empty, every uso = 1
                    // caixa_movimento row of the order is stamped with that note number and
                    // modelo_nota 9. The whole load then restarts, and the field filling below is
                    // skipped in this call.
                    if (nota_.Rows.Count > 0 && dts3.nota.Rows.Count == 0)
                    {
                        string query = "UPDATE caixa_movimento SET nota = " + nota_.Rows[0]["nota"]?.ToString() + ", modelo_nota = 9 WHERE pedido = " + PedidoNumero.ToString() + " AND uso = 1 AND empresa_id = " + Empresa.ToString();
                        var result = ConsultaSQL.RetornaUpdate(query);
                        Pesquisa_pedido(false);
                    }
                    else
                    {
                        // pesquisando_pedido stays true while the controls are filled from the
                        // order and is set back to false after CalculaFrete.
                        pesquisando_pedido = true;
                        txtCupom.Text = dts1.caixa_movimento.Rows.Count > 0 ? dts1.caixa_movimento.Rows[0]["cupom"].ToString() : "";
                        txtPedido.Text = dts4.pedido.Rows[0]["pedido"].ToString();
                        txtEmissao.Text = Convert.ToDateTime(dts4.pedido.Rows[0]["emissao"]).ToShortDateString();
                        dateEntrega.Text = Convert.ToDateTime(dts4.pedido.Rows[0]["entrega"]).ToShortDateString();
                        cb_clientes.SelectedValue = dts4.pedido.Rows[0]["cgc_cic"].ToString();
                        // Matches the order type by the first two characters of each combo item,
                        // with both sides left-padded to two digits. For example, item "03 - X"
                        // and tipo 3 both give "03", so that index is selected. Every item must
                        // have at least two characters, or Substring throws.
                        for (int i = 0; i < cbTipoPedido.Items.Count; i++)
                        {
                            if (cbTipoPedido.Items[i].ToString().Substring(0, 2).PadLeft(2, '0') == dts4.pedido.Rows[0]["tipo"].ToString().PadLeft(2, '0'))
                            {
                                cbTipoPedido.SelectedIndex = i;
                                break;
                            }
                        }
                        // If the order's seller is not in the combo's list, its row is copied from
                        // dtTodosVendedores into Vendedores so SelectedValue can bind to it. If
                        // the seller is in neither table, the combo keeps its previous selection.
                        DataRow[] ver = Vendedores.Select("numero = " + dts4.pedido.Rows[0]["vendedor"].ToString());
                        if (ver.Length > 0)
                        {
                            cb_vendedores.SelectedValue = dts4.pedido.Rows[0]["vendedor"];
                        }
                        else
                        {
                            DataRow[] verificaVendedor = dtTodosVendedores.Select("numero = " + dts4.pedido.Rows[0]["vendedor"].ToString()); // Verifica se o vendedor do pedido faz parte da lista do combox
                            if (verificaVendedor.Length > 0)
                            {
                                DataRow row = Vendedores.NewRow(); // add na lista de vendedores caso o mesmo não esteja listado
                                row["numero"] = verificaVendedor[0]["numero"];
                                row["nome"] = verificaVendedor[0]["nome"];
                                row["vendedor_ativo"] = verificaVendedor[0]["vendedor_ativo"];
                                Vendedores.Rows.Add(row);
                                cb_vendedores.SelectedValue = dts4.pedido.Rows[0]["vendedor"]; //Seta Vendedor no combox
                            }
                        }

                        ValidaVendedor();

                        // The Convert.ToInt16 calls throw if tabela or plano_pagamento exceed the
                        // short range or are DBNull.
                        CfoCliente = dts4.pedido.Rows[0]["cfo"].ToString();
                        TabelaCliente = Convert.ToInt16(dts4.pedido.Rows[0]["tabela"]);
                        plano_pagamento_id = Convert.ToInt16(dts4.pedido.Rows[0]["plano_pagamento"]);
                        Cliente_id = Convert.ToInt32(dts4.pedido.Rows[0]["cliente_id"]);
                        txtNota.Text = NotaNumero.ToString();
                        // The freight text uses a comma decimal separator, as the other amounts on
                        // this form do. Freight is then recalculated from zero.
                        txtFrete.Text = "0,00";
                        CalculaFrete(0, true);
                        pesquisando_pedido = false;
                        btnVoltarP.Enabled = true;
                        btnAvancarP.Enabled = true;
                        ck_entregue.Checked = Convert.ToBoolean(dts4.pedido.Rows[0]["entregue"]);
                        txtRastreio.Text = dts4.pedido.Rows[0]["codigo_rastreio"].ToString();
                        // The courier fields are reset first. An entregador of 0, or an id not
                        // found in diversos, therefore leaves them blank with Tag "0".
                        txtCFPEntregador.Tag = "0";
                        txtCFPEntregador.Clear();
                        txtNomeEntregador.Clear();
                        if (Convert.ToInt32(dts4.pedido.Rows[0]["entregador"]) > 0)
                        {
                            comandos_sql cmd = new comandos_sql();
                            DataTable dt = cmd.RetornaDataSet("SELECT record_id, cgc_cic, nome FROM diversos WHERE record_id = " + dts4.pedido.Rows[0]["entregador"]?.ToString()).Tables[0];
                            if (dt.Rows.Count > 0)
                            {
                                txtCFPEntregador.Tag = dt.Rows[0]["record_id"].ToString();
                                txtCFPEntregador.Text = dt.Rows[0]["cgc_cic"].ToString();
                                txtNomeEntregador.Text = dt.Rows[0]["nome"].ToString();
                            }
                        }
                        // Only the first field before ';' is the payment status code. Split always
                        // returns at least one element, so the else branch never runs. The label
                        // is cleared first, so codes outside 1 to 7 leave it empty.
                        var pagamento_loja = dts4.pedido.Rows[0]["pagto_loja"].ToString().Split(';');
                        lblStatusPagSeguro.Text = "";
                        if (pagamento_loja.Length > 0)
                        {
                            if (pagamento_loja[0].ToString() == "1")
                            {
                                lblStatusPagSeguro.Text = "AGUARDANDO PAGAMENTO";
                            }
                            else if (pagamento_loja[0].ToString() == "2")
                            {
                                lblStatusPagSeguro.Text = "EM ANÁLISE";
                            }
                            else if (pagamento_loja[0].ToString() == "3")
                            {
                                lblStatusPagSeguro.Text = "PAGA";
                            }
                            else if (pagamento_loja[0].ToString() == "4")
                            {
                                lblStatusPagSeguro.Text = "DISPONÍVEL";
                            }
                            else if (pagamento_loja[0].ToString() == "5")
                            {
                                lblStatusPagSeguro.Text = "EM DISPUTA";
                            }
                            else if (pagamento_loja[0].ToString() == "6")
                            {
                                lblStatusPagSeguro.Text = "DEVOLVIDA";
                            }
                            else if (pagamento_loja[0].ToString() == "7")
                            {
                                lblStatusPagSeguro.Text = "CANCELADA";
                            }
                        }
                        else
                        {
                            lblStatusPagSeguro.Text = "";
                        }
                        // Values of 0 or 1 leave both address combos untouched. A larger value is
                        // treated as a diversos_enderecos record id. Its type selects
                        // cbTipoEndereco and the id selects cbEnderecos. If no record is found,
                        // the type is set to 0.
                        if (Convert.ToInt32(dts4.pedido.Rows[0]["tipo_endereco"]) > 1)
                        {
                            DataTable dt = sql_.RetornaDataSet("SELECT  * FROM diversos_enderecos WHERE record_id = " + Convert.ToInt32(dts4.pedido.Rows[0]["tipo_endereco"])).Tables[0];
                            if (dt.Rows.Count > 0)
                            {
                                cbTipoEndereco.SelectedValue = Convert.ToInt32(dt.Rows[0]["tipo_endereco"]);
                                cbEnderecos.SelectedValue = Convert.ToInt32(dts4.pedido.Rows[0]["tipo_endereco"]);
                            }
                            else
                            {
                                cbTipoEndereco.SelectedValue = 0;
                            }
                        }
                        // Switching on the object matches a case only when the boxed value is an
                        // int equal to it. Any other value, including an int outside 1 to 7,
                        // leaves cbCambio and txtCotacaoDia as they were. The day rate has its '.'
                        // replaced by ',' for display. An empty cambio falls back to Real with a
                        // rate of 1,00.
                        if (!string.IsNullOrEmpty(dts4.pedido.Rows[0]["cambio"].ToString()))
                        {
                            switch (dts4.pedido.Rows[0]["cambio"])
                            {
                                case 1:
                                    cbCambio.Text = "1 - REAL(R$)";
                                    txtCotacaoDia.Text = dts4.pedido.Rows[0]["cambio_dia"].ToString().Replace(".", ",");
                                    break;
                                case 2:
                                    cbCambio.Text = "2 - DÓLAR(US$)";
                                    txtCotacaoDia.Text = dts4.pedido.Rows[0]["cambio_dia"].ToString().Replace(".", ",");
                                    break;
                                case 3:
                                    cbCambio.Text = "3 - EURO(€)";
                                    txtCotacaoDia.Text = dts4.pedido.Rows[0]["cambio_dia"].ToString().Replace(".", ",");
                                    break;
                                case 4:
                                    cbCambio.Text = "4 - GUARANI(₲)";
                                    txtCotacaoDia.Text = dts4.pedido.Rows[0]["cambio_dia"].ToString().Replace(".", ",");
                                    break;
                                case 5:
                                    cbCambio.Text = "5 - PESO ARGENTINA($)";
                                    txtCotacaoDia.Text = dts4.pedido.Rows[0]["cambio_dia"].ToString().Replace(".", ",");
                                    break;
                                case 6:
                                    cbCambio.Text = "6 - PESO CHILE($)";
                                    txtCotacaoDia.Text = dts4.pedido.Rows[0]["cambio_dia"].ToString().Replace(".", ",");
                                    break;
                                case 7:
                                    cbCambio.Text = "7 - LIBRA REINO UNIDO(£)";
                                    txtCotacaoDia.Text = dts4.pedido.Rows[0]["cambio_dia"].ToString().Replace(".", ",");
                                    break;

                            }
                        }
                        else
                        {
                            cbCambio.Text = "1 - REAL(R$)";
                            txtCotacaoDia.Text = "1,00";
                        }
                        //Verificar se o pedido faz parte de alguma união dos pedidos
                        try
                        {
                            comandos_sql cmd = new comandos_sql();
                            // The first query finds a type '20' message whose semicolon-separated
                            // descricao contains this order number. For example, descricao
                            // "101;102" matches order 102, and the label then shows that message's
                            // numero.
                            string query_msg = "SELECT *  FROM mensagens WHERE empresa_id = " + Empresa.ToString() + " and tipo = '20' and '" + dts4.pedido.Rows[0]["pedido"].ToString() + "' = ANY(STRING_TO_ARRAY(descricao, ';')) ";
                            DataTable mensagem = cmd.RetornaDataSet(query_msg).Tables[0];
                            if(mensagem.Rows.Count > 0)
                            {
                                lblPedidosAgrupados.Visible = true;
                                lblPedidosAgrupados.Text = "Pedidos Agrupado" + Environment.NewLine + mensagem.Rows[0]["numero"].ToString();
                            }
                            else
                            {
                                lblPedidosAgrupados.Visible = false;
                                lblPedidosAgrupados.Text = "Pedidos Agrupado";
                            }
                            // The second query treats this order as the one generated from a
                            // group. If it matches, it overwrites the label with the source list,
                            // replacing ';' with ", ", so "101;102" becomes "101, 102". Any
                            // exception in either query is swallowed, and the label keeps whatever
                            // state it had reached.
                            query_msg = "SELECT numero, descricao  FROM mensagens WHERE empresa_id = " + Empresa.ToString() + " and tipo = '20' and numero = " + dts4.pedido.Rows[0]["pedido"].ToString();
                            mensagem = cmd.RetornaDataSet(query_msg).Tables[0];
                            if (mensagem.Rows.Count > 0)
                            {
                                lblPedidosAgrupados.Visible = true;
                                lblPedidosAgrupados.Text = "Gerado a partir dos pedidos: " + Environment.NewLine + mensagem.Rows[0]["descricao"].ToString().Replace(";", ", ");
                            }
                        }
                        catch (Exception) {
                        
                        }
                        // Codes 0 to 4 select the same combo index, and code 9 also selects index
                        // 3. Any other code leaves the freight selection unchanged. The (int)
                        // casts require the column to hold a boxed int.
                        if ((int)dts4.pedido.Rows[0]["frete_por_conta"] == 9)
                            cb_frete.SelectedIndex = 3;
                        else if ((int)dts4.pedido.Rows[0]["frete_por_conta"] == 0)
                            cb_frete.SelectedIndex = 0;
                        else if ((int)dts4.pedido.Rows[0]["frete_por_conta"] == 1)
                            cb_frete.SelectedIndex = 1;
                        else if ((int)dts4.pedido.Rows[0]["frete_por_conta"] == 2)
                            cb_frete.SelectedIndex = 2;
                        else if ((int)dts4.pedido.Rows[0]["frete_por_conta"] == 3)
                            cb_frete.SelectedIndex = 3;
                        else if ((int)dts4.pedido.Rows[0]["frete_por_conta"] == 4)
                            cb_frete.SelectedIndex = 4;
                        // When dt_comissao has rows, the text takes the last row whose vendedor
                        // equals the order's seller. If none match, the text is left as it was.
                        // The order's own comissao_vendedor is used only when dt_comissao is
                        // empty.
                        if (dt_comissao.Rows.Count > 0)
                        {
                            for (int i = 0; i < dt_comissao.Rows.Count; i++)
                            {
                                if ((int)dt_comissao.Rows[i]["vendedor"] == (int)dts4.pedido.Rows[0]["vendedor"])
                                {
                                    txtcomissaoVendedor.Text = dt_comissao.Rows[i]["comissao"].ToString();
                                }
                            }
                        }
                        else
                        {
                            txtcomissaoVendedor.Text = dts4.pedido.Rows[0]["comissao_vendedor"].ToString();
                        }

                        // The first item of tipo 1 decides entry or exit from its operacao flag
                        // and ends the loop. Any tipo 12 item seen before it marks a return and
                        // checks entry. For example, items [12, 1 with operacao false] set
                        // tipo_devolucao but end with exit checked.
                        if(dts4.pedido_item.Rows.Count > 0)
                        {
                            for(int i=0;i< dts4.pedido_item.Rows.Count;i++)
                            {
                                if (Convert.ToInt32(dts4.pedido_item.Rows[i]["tipo"]) == 1)
                                {
                                    if (Convert.ToBoolean(dts4.pedido_item.Rows[i]["operacao"]))
                                    {
                                        ckEntrada.Checked = true;
                                        ckSaida.Checked = false;
                                    }
                                    else
                                    {
                                        ckEntrada.Checked = false;
                                        ckSaida.Checked = true;
                                    }
                                    break;
                                }
                                else if (Convert.ToInt32(dts4.pedido_item.Rows[i]["tipo"]) == 12)
                                {
                                    tipo_devolucao = true;
                                    ckEntrada.Checked = true;
                                    ckSaida.Checked = false;
                                }

                            }

                            for (int i = 0; i <dts4.pedido_item.Rows.Count; i++)
                            {
                                // An item with no expense account gets the default from company
                                // parameter item 25. The value is written to row i.
                                DataRow[] parametroDespesa = ge_23_00.dts3.empresa_parametro.Select("item = 25");

                                // Nothing changes unless parameter item 25 exists. An empty
                                // conta_despesa is first normalized to "0" so Convert.ToInt32 can
                                // read it, and any zero account is then replaced by campo_valor.
                                // Non-zero accounts are kept.
                                if (parametroDespesa.Length > 0)
                                {
                                    dts4.pedido_item.Rows[i]["conta_despesa"] = string.IsNullOrEmpty(dts4.pedido_item.Rows[i]["conta_despesa"].ToString()) ? "0" : dts4.pedido_item.Rows[i]["conta_despesa"].ToString();
                                    
                                    if (Convert.ToInt32(dts4.pedido_item.Rows[i]["conta_despesa"]) == 0)
                                    {
                                        dts4.pedido_item.Rows[i]["conta_despesa"] = parametroDespesa[0]["campo_valor"];
                                    }
                                }
                            }
                        }

                        // A true situacao locks freight, entry and exit, rules, address and type,
                        // and enables btnGerar. The stock checkbox then shows atualizou_estoque.
                        // Otherwise those controls are editable and ckAtualizaEstoque is forced
                        // on. VerificaBotaoConcluido recomputes btnConcluido afterwards.
                        if ((Boolean)dts4.pedido.Rows[0]["situacao"])
                        {
                            if ((Boolean)dts4.pedido.Rows[0]["atualizou_estoque"])
                                ckAtualizaEstoque.Checked = true;
                            else
                                ckAtualizaEstoque.Checked = false;
                            txtFrete.Enabled = false;
                            cb_frete.Enabled = false;
                            btnGerar.Enabled = true;
                            ckEntrada.Enabled = false;
                            ckSaida.Enabled = false;
                            btnRegras.Enabled = false;
                            cbTipoEndereco.Enabled = false;
                            cbEnderecos.Enabled = false;
                            ck_entregue.Enabled = false;
                            cbTipoPedido.Enabled = false;
                            btnTrocar.Visible = !ckDesabilitarTroca.Checked;
                            label28.Visible = !ckDesabilitarTroca.Checked;
                            btnConcluido.Visible = true;
                        }
                        else
                        {
                            btnGerar.Enabled = false;
                            txtFrete.Enabled = true;
                            cb_frete.Enabled = true;
                            ckAtualizaEstoque.Checked = true;
                            ckEntrada.Enabled = true;
                            ckSaida.Enabled = true;
                            btnRegras.Enabled = true;
                            cbTipoEndereco.Enabled = true;
                            cbEnderecos.Enabled = true;
                            cbTipoPedido.Enabled = true;                            
                            btnTrocar.Visible = !ckDesabilitarTroca.Checked;
                            label28.Visible = !ckDesabilitarTroca.Checked;
                        }
                        // Discount mode is set to value before CalculaDesconto and totalpedido
                        // run.
                        radioValor.Checked = true;
                        CalculaDesconto();
                        totalpedido();
                        for (int i = 0; i < grid1.RowCount; i++)  // busca total do produto
                        {
                            // Rounds each line total to two places with banker's rounding. For
                            // example, 1 × 0.125 gives 0.12, not 0.13. The cells must hold boxed
                            // doubles for the casts to succeed.
                            grid1.Rows[i].Cells["total"].Value = Math.Round(((double)grid1.Rows[i].Cells["quantidade"].Value * (double)grid1.Rows[i].Cells["unitario"].Value),2,MidpointRounding.ToEven);
                            if (Orcamento)
                            {
                                TotalOrcamento += Math.Round((double)grid1.Rows[i].Cells["total"].Value, 2, MidpointRounding.ToEven);
                            }
                            // Each descricao entry is separated by '|' and split on ';'. Its
                            // second field is compared with the row's codigo: a match writes "Sim"
                            // and stops, and a miss writes "Não". For "1;ABC|2;XYZ" and codigo
                            // XYZ, the cell first gets "Não" and then "Sim". Entries with fewer
                            // than two fields are ignored. Without a row for the order, the cell
                            // is left untouched.
                            DataRow[] notasRef = dtNotasCoprasRef.Select("numero = " + txtPedido.Text);
                            if(notasRef.Length > 0)
                            {
                                var descricao = notasRef[0]["descricao"].ToString().Split('|');
                                foreach(var item in descricao)
                                {
                                    if (!string.IsNullOrEmpty(item))
                                    {
                                        var valores = item.Split(';');
                                        if(valores.Length > 1)
                                        {
                                            if (valores[1] == grid1.Rows[i].Cells["codigo"].Value.ToString())
                                            {
                                                grid1.Rows[i].Cells["notas_ref"].Value = "Sim";
                                                break;
                                            }
                                            else
                                                grid1.Rows[i].Cells["notas_ref"].Value = "Não";
                                        }
                                    }
                                }

                            }

                        }

                        notas_ref.Visible = dtNotasCoprasRef.Rows.Count > 0;
                        // The discount is subtracted from, and the freight added to,
                        // TotalOrcamento, each rounded to two places. Double.Parse requires both
                        // texts to hold numbers in the current culture.
                        if (Double.Parse(txtDesconto.Text) > 0)
                            TotalOrcamento = TotalOrcamento - Math.Round(Double.Parse(txtDesconto.Text),2, MidpointRounding.ToEven);
                        if (Double.Parse(txtFrete.Text) > 0)
                            TotalOrcamento = TotalOrcamento + Math.Round(Double.Parse(txtFrete.Text) , 2, MidpointRounding.ToEven);
                        dtIngrediente.Rows.Clear();

                        DataTable dt_modificadores = new DataTable();
                        // Merging into an empty table with MissingSchemaAction.Add copies both the
                        // columns and the rows. These are the order's uso 33 items, which are
                        // copied into dtIngrediente with tempo_produto stored as codigo_pai.
                        dt_modificadores.Merge(ConsultaSQL.RetornaDataSet("SELECT item, uso, pedido, codigo, produto, quantidade, tempo_produto FROM pedido_item WHERE empresa_id = " + Empresa.ToString() + " AND uso = 33 AND pedido = " + dts4.pedido.Rows[0]["pedido"]?.ToString() + " ").Tables[0],true,MissingSchemaAction.Add);
                        if(dt_modificadores.Rows.Count > 0)
                        {
                            for(int i=0;i< dt_modificadores.Rows.Count;i++)
                            {
                                DataRow newRows = dtIngrediente.NewRow();
                                newRows["codigo"] = dt_modificadores.Rows[i]["codigo"];
                                newRows["produto"] = dt_modificadores.Rows[i]["produto"];
                                newRows["quantidade"] = dt_modificadores.Rows[i]["quantidade"];
                                newRows["item"] = dt_modificadores.Rows[i]["item"];
                                newRows["pedido"] = dt_modificadores.Rows[i]["pedido"];
                                newRows["uso"] = dt_modificadores.Rows[i]["uso"];
                                newRows["codigo_pai"] = dt_modificadores.Rows[i]["tempo_produto"];
                                dtIngrediente.Rows.Add(newRows);
                            }
                        }

                        Verifica_cfos_produtos();
                        colorir_grid();
                        PintaPagamentos();
                        VerificaBotaoConcluido();

                    }
                }

            }
            else
            {
                // Unless the coupon type is CFE, notes are searched with uso and modelo_nota set
                // to 21 and 21 in coupon mode or 6 and 9 in note mode. Both are 0 when neither
                // flag is set. NumeroDocumento makes sure the IN list always gets two numbers. For
                // example, txtNota "__123" and an empty txtCupom give IN(123,0).
                if (cbTipoCupom.Text != "CFE")
                {
                    int uso = 0;
                    int modelo_nota = 0;
                    if (CUPOM)
                    {
                        uso = 21;
                        modelo_nota = 21;
                    }
                    else if (NOTA)
                    {
                        uso = 6;
                        modelo_nota = 9;
                    }

                    DataTable pedidos = sql_.RetornaDataSet("SELECT nota, pedido FROM nota WHERE empresa_id = " + Empresa.ToString() + " AND uso = " + uso.ToString() + "  AND modelo_nota = " + modelo_nota.ToString() + " AND nota IN(" + NumeroDocumento(txtNota.Text).ToString() + "," + NumeroDocumento(txtCupom.Text).ToString() + ")").Tables[0];
                    if (pedidos.Rows.Count > 0)
                    {
                        // On a match, the form referenced by ge_23_00 is switched to order mode
                        // and the other mode flags are cleared. The found order number is written
                        // to txtPedido and its validating handler runs, which reloads the order.
                        // The return skips the not-found message. PEDIDO is set again and
                        // chamada_nota cleared after the handler returns.
                        ge_23_00.PEDIDO = true;
                        ge_23_00.PedidoNumero = 0;
                        CUPOM = false;
                        OP = false;
                        OS = false;
                        NOTA = false;
                        ge_23_00.txtPedido.Text = pedidos.Rows[0]["pedido"].ToString();
                        ge_23_00.txtPedido_Validating(ge_23_00.txtPedido, new System.ComponentModel.CancelEventArgs());
                        ge_23_00.PEDIDO = true;
                        ge_23_00.chamada_nota = false;
                        return;
                    }
                }
                MessageBox.Show("Pedido não encontrado!", "Atenção...", MessageBoxButtons.OK, MessageBoxIcon.Information);
                // Without chamadaSeta, the current order's in-use flag is cleared, but only if the
                // order is non-zero and lblUso is hidden. CarregaDados then runs.
                if (!chamadaSeta)
                {
                    if (lblUso.Visible == false)
                    {
                        if (dts4.pedido.Rows.Count > 0)
                        {
                            if ((int)dts4.pedido.Rows[0]["pedido"] != 0)
                            {
                                dts4.pedido.Rows[0]["em_uso"] = false;
                                sql_.RetornaUpdate("UPDATE pedido SET em_uso= false WHERE pedido= " + dts4.pedido.Rows[0]["pedido"].ToString() + "   AND empresa_id =" + Empresa_id.ToString() + " and uso=1");
                            }
                        }
                    }
                    CarregaDados();
                }
                else
                {
                    // With chamadaSeta, the stored Pedido_Atual or nota_atual is loaded instead.
                    // chamadaSeta is cleared before the recursive call, so a second failure takes
                    // the branch above. The mode flag is reset to false afterwards. A stored value
                    // of 0 falls back to CarregaDados.
                    if (PEDIDO)
                    {
                        if (Pedido_Atual > 0)
                        {
                            txtPedido.Text = Pedido_Atual.ToString();
                            PEDIDO = true;
                            chamadaSeta = false;
                            Pesquisa_pedido(false);
                            PEDIDO = false;
                        }
                        if (Pedido_Atual == 0)
                        {
                            CarregaDados();
                        }
                    }
                    if (NOTA)
                    {
                        if (nota_atual > 0)
                        {
                            txtNota.Text = nota_atual.ToString();
                            NOTA = true;
                            chamadaSeta = false;
                            Pesquisa_pedido(false);
                            NOTA = false;
                        }
                        if (nota_atual == 0)
                        {
                            CarregaDados();
                        }
                    }
                }
            }
        }

        /// <summary>
        /// Null becomes "". Whitespace is trimmed, then '_' mask characters, and the rest is parsed
        /// as a long, with 0 on failure. For example, " _45_ " gives 45, while "12a" or "" gives 0.
        /// </summary>
        internal static long NumeroDocumento(string texto)
        {
            long numero;
            return long.TryParse((texto ?? "").Trim().Trim('_'), out numero) ? numero : 0;
        }

        /// <summary>
        /// btnConcluido is shown only when an order is loaded and its situacao is true. It is then
        /// hidden anyway whenever the menu item table has a row for program 'Et_12_00'.
        /// </summary>
        public void VerificaBotaoConcluido()
        {
            if (dts4.pedido.Rows.Count > 0)
            {
                if (Convert.ToBoolean(dts4.pedido.Rows[0]["situacao"]))
                {
                    btnConcluido.Visible = true;
                }
                else
                {
                    btnConcluido.Visible = false;
                }
            }
            else
            {
                btnConcluido.Visible = false;
            }

            DataRow[] linhaUsuario = Mestre.Ge_00_00.mestre.dt_menus_itens.Select("programa = 'Et_12_00'");

            if (linhaUsuario.Count() > 0) 
            {
                btnConcluido.Visible = false;
                
            }

        }
    }
}
