// The members of the sales order screen Ge_23_23 that its ten files call but that the first commit lacks:
// a new order (CarregaDados), the grid (monta_grid), the tax rules (CarregarRegras, PegaIDRegra), freight
// and discounts (CalculaFrete, CalculaDesc, CalculaDesconto, CalculaDescontoPorItem), the order's lock
// (Verifica_situacao_pedido), the search by number (txtPedido_Validating), the product structure
// (PegaConsumo), the delivery address (cbTipoEndereco_SelectedIndexChanged) and saving the order
// (btnFechaPedido_Click closes it, btnOrcamento_Click keeps it open as a quote).
using System;
using System.Collections.Generic;
using System.Data;
using System.Linq;
using System.Windows.Forms;
using Mestre.classes;

namespace financeiro
{
    public partial class Ge_23_23
    {
        /// <summary>Puts an empty new order (number 0) on the screen, for the default client and seller.</summary>
        public void CarregaDados()
        {
            pesquisando_pedido = false;
            tipo_devolucao = false;
            Orcamento = false;
            TotalOrcamento = 0;
            liberou_desconto = false;
            PedidoNumero = 0;
            NotaNumero = 0;
            CupomNumero = 0;
            NumeroIndice = 0;
            dts4.pedido_item.Clear();
            dts4.pedido.Clear();
            dts1.caixa_movimento.Clear();
            dts3.nota.Clear();
            dtProdutosLote.Rows.Clear();
            dtIngrediente.Rows.Clear();
            dtNotasCoprasRef.Rows.Clear();
            if (tabControlNota.TabPages.Contains(tabForma))
                tabControlNota.TabPages.Remove(tabForma);

            DataRow p = dts4.pedido.NewRow();
            p["empresa_id"] = Empresa_id;
            p["pedido"] = 0;
            p["uso"] = 1;
            p["tipo"] = 1;
            p["emissao"] = DateTime.Today;
            p["entrega"] = DateTime.Today;
            p["hora"] = DateTime.Now.ToString("HH:mm");
            p["itens"] = 0;
            p["situacao"] = false;
            p["em_uso"] = false;
            p["entregue"] = false;
            p["atualizou_estoque"] = false;
            p["pedido_original"] = "";
            p["cambio"] = 1;
            p["cambio_dia"] = 1;
            p["frete_por_conta"] = 9;
            p["tipo_endereco"] = 1;
            p["entregador"] = 0;
            dts4.pedido.Rows.Add(p);

            txtPedido.Text = "";
            txtNota.Text = txtCupom.Text = txtOs.Text = txtOP.Text = txtPo.Text = "";
            txtEmissao.Text = DateTime.Today.ToShortDateString();
            dateEntrega.Value = DateTime.Today;
            txtDesconto.Text = txtDescPerc.Text = txtFrete.Text = "0,00";
            lblProdutos.Text = label7.Text = lblPeso.Text = lblTotalQtde.Text = "0,00";
            txtRodapePedido.Text = txtRodapePadrao.Text;
            cbCambio.Text = "1 - REAL(R$)";
            txtCotacaoDia.Text = "1,00";
            cb_frete.SelectedIndex = 3;
            radioValor.Checked = true;
            txtDesconto.Enabled = true;
            txtDescPerc.Enabled = false;
            txtFrete.Enabled = cb_frete.Enabled = true;
            lblUso.Visible = false;
            btnConcluido.Visible = false;
            btnFechaPedido.Enabled = btnOrcamento.Enabled = false;
            btnGerar.Enabled = false;
            btnAddItem.Enabled = true;
            cbTipoPedido.Enabled = cbTipoEndereco.Enabled = cbEnderecos.Enabled = true;
            ckEntrada.Enabled = ckSaida.Enabled = ck_entregue.Enabled = true;
            ckEntrada.Checked = false;
            ckSaida.Checked = true;
            ck_entregue.Checked = false;
            ckAtualizaEstoque.Checked = true;
            ckAtualizaEstoque.Enabled = true;
            panelDesconto.Enabled = !(tipo_desconto == 1);

            // The default client (item 11) and seller (item 9) of the company.
            if (ClientePadrao.Rows.Count > 0)
            {
                txtCgc.Text = ClientePadrao.Rows[0]["cgc_cic"].ToString();
                cb_clientes.SelectedValue = ClientePadrao.Rows[0]["cgc_cic"].ToString();
                Cliente_id = Convert.ToInt32(ClientePadrao.Rows[0]["cliente_id"]);
                CfoCliente = ClientePadrao.Rows[0]["cfo"].ToString();
                TabelaCliente = Convert.ToInt16(ClientePadrao.Rows[0]["tabela"]);
                plano_pagamento_id = Convert.ToInt16(ClientePadrao.Rows[0]["plano_pagamento"]);
                Cnpj_cpf = ClientePadrao.Rows[0]["cgc_cic"].ToString();
            }
            DataRow[] vendedor = dts3.empresa_parametro.Select("item = 9");
            if (vendedor.Length > 0 && Vendedores.Select("numero = " + Convert.ToInt32(vendedor[0]["campo_valor"])).Length > 0)
            {
                cb_vendedores.SelectedValue = Convert.ToInt32(vendedor[0]["campo_valor"]);
                ValidaVendedor();
            }
            totalpedido();
        }

        /// <summary>Binds the grid to the order's items; an open order lets quantity, price and discount be edited.</summary>
        public void monta_grid(bool novo)
        {
            grid1.DataSource = pedido_itemBindingSource;
            pedido_itemBindingSource.ListChanged -= item_adicionado;
            pedido_itemBindingSource.ListChanged += item_adicionado;
            bool aberto = novo || dts4.pedido.Rows.Count == 0 || !Convert.ToBoolean(dts4.pedido.Rows[0]["situacao"]);
            foreach (DataGridViewColumn c in grid1.Columns)
                c.ReadOnly = !(aberto && (c == quantidade || c == unitario || c == desconto || c == cfo));
            // The price is locked for users other than managers when the screen's option says so.
            unitario.ReadOnly = !aberto || (ckBlocUnitNGerente.Checked && Mestre.Ge_00_00.mestre.TipoUsuario != 2);
            desconto.Visible = tipo_desconto == 1;
            excluir_item.Visible = aberto;
            ColLotes.Visible = controla_lote;
        }

        /// <summary>Mono's DataView tells of an item added through the binding source (AddNew, then EndEdit, as
        /// Ge_22_00 adds them) twice, and the grid shows a second, empty row for it: the grid is read again.</summary>
        private void item_adicionado(object sender, System.ComponentModel.ListChangedEventArgs e)
        {
            if (e.ListChangedType == System.ComponentModel.ListChangedType.ItemAdded && grid1.Rows.Count > pedido_itemBindingSource.Count)
                pedido_itemBindingSource.ResetBindings(false);
        }

        /// <summary>Fills the tax rules ("código-descrição") the client's calcula_impostos picks from.</summary>
        public void CarregarRegras()
        {
            dtRegras = sql_.RetornaDataSet("SELECT item, descricao FROM tabelasitens WHERE tabela_id = 40 ORDER BY item").Tables[0];
            cbRegras.Items.Clear();
            foreach (DataRow r in dtRegras.Rows)
                cbRegras.Items.Add(r["item"] + "-" + r["descricao"].ToString().Trim());
            if (cbRegras.Items.Count > 0)
                cbRegras.SelectedIndex = 0;
        }

        /// <summary>The number of the chosen tax rule (the text before its first '-'), 0 when none is chosen.</summary>
        public int PegaIDRegra()
        {
            int regra;
            return int.TryParse(cbRegras.Text.Split('-')[0].Trim(), out regra) ? regra : 0;
        }

        /// <summary>The live sale items (neither deleted nor of tipo 2 or 12), which freight and discount are shared over.</summary>
        private List<DataRow> ItensRateio()
        {
            return dts4.pedido_item.Rows.Cast<DataRow>()
                .Where(r => r.RowState != DataRowState.Deleted && r.RowState != DataRowState.Detached
                    && Convert.ToInt32(r["tipo"]) != 2 && Convert.ToInt32(r["tipo"]) != 12).ToList();
        }

        /// <summary>
        /// Shares a value over the items in proportion to each item's quantity × price, rounded to cents, the last
        /// item taking what the rounding leaves. Example: 10,00 over items of 100,00 and 200,00 gives 3,33 and 6,67.
        /// </summary>
        private void Rateia(string coluna, double valor)
        {
            List<DataRow> itens = ItensRateio();
            double base_ = itens.Sum(r => Convert.ToDouble(r["quantidade"]) * Convert.ToDouble(r["unitario"]));
            double restante = Math.Round(valor, 2);
            for (int i = 0; i < itens.Count; i++)
            {
                double parte = i == itens.Count - 1 ? restante
                    : base_ > 0 ? Math.Round(valor * Convert.ToDouble(itens[i]["quantidade"]) * Convert.ToDouble(itens[i]["unitario"]) / base_, 2) : 0;
                itens[i][coluna] = parte;
                restante = Math.Round(restante - parte, 2);
            }
        }

        /// <summary>
        /// The order's freight lives in its items (pedido_item.frete). pesquisa true (an order read back) only shows
        /// their sum; false shares the typed freight over the items.
        /// </summary>
        public void CalculaFrete(double valor, bool pesquisa)
        {
            if (!pesquisa)
                Rateia("frete", valor);
            totalpedido();
        }

        /// <summary>The discount value from the typed percentage of products plus freight (10% of 1.000,00 + 50,00 is 105,00).</summary>
        public void CalculaDesc()
        {
            double base_ = double.Parse(lblProdutos.Text) + double.Parse(txtFrete.Text);
            txtDesconto.Text = (double.Parse(txtDescPerc.Text) * base_ / 100).ToString("n2");
        }

        /// <summary>Shows the percentage the discount value is of products plus freight.</summary>
        private void MostraPercentualDesconto()
        {
            double base_ = ItensRateio().Sum(r => Convert.ToDouble(r["quantidade"]) * Convert.ToDouble(r["unitario"]) + Convert.ToDouble(r["frete"]));
            txtDescPerc.Text = (base_ > 0 ? double.Parse(txtDesconto.Text) * 100 / base_ : 0).ToString("n2");
        }

        /// <summary>An order read back: its discount is the sum of its items' discounts.</summary>
        public void CalculaDesconto()
        {
            txtDesconto.Text = ItensRateio().Sum(r => Convert.ToDouble(r["desconto"])).ToString("n2");
            MostraPercentualDesconto();
        }

        /// <summary>
        /// After the items change: with discounts given item by item (item 82 = 1, or the grid's discount column
        /// shown) the order's discount is their sum; a discount given on the whole order is kept. Without items it is zero.
        /// </summary>
        public void CalculaDescontoPorItem()
        {
            if (ItensRateio().Count == 0)
                txtDesconto.Text = "0,00";
            else if (tipo_desconto == 1 || tipo_desconto_aplicado_parametro82 == 1)
                txtDesconto.Text = ItensRateio().Sum(r => Convert.ToDouble(r["desconto"])).ToString("n2");
            MostraPercentualDesconto();
        }

        /// <summary>
        /// The loaded order is locked for this machine (em_uso, nome_maquina_uso). One locked by another machine is
        /// shown as in use (lblUso) and can't be saved from here; a closed one can't be changed.
        /// </summary>
        public void Verifica_situacao_pedido()
        {
            if (dts4.pedido.Rows.Count == 0) return;
            DataRow p = dts4.pedido.Rows[0];
            bool outra_maquina = pedido_uso && p["nome_maquina_uso"].ToString().Trim() != Environment.MachineName.Trim();
            lblUso.Visible = outra_maquina;
            if (outra_maquina)
                lblUso.Text = "PEDIDO EM USO: " + p["nome_maquina_uso"].ToString().Trim();
            else
                sql_.RetornaUpdate("UPDATE pedido SET em_uso = true, nome_maquina_uso = @maquina WHERE empresa_id = @empresa AND uso = 1 AND pedido = @pedido",
                    new Dictionary<string, object> { { "maquina", Environment.MachineName }, { "empresa", Empresa_id }, { "pedido", p["pedido"] } });
            bool aberto = !Convert.ToBoolean(p["situacao"]) && !outra_maquina;
            btnFechaPedido.Enabled = btnOrcamento.Enabled = aberto;
            btnAddItem.Enabled = aberto;
            panelDesconto.Enabled = aberto && !(tipo_desconto == 1);
            monta_grid(false);
            if (!aberto)
                foreach (DataGridViewColumn c in grid1.Columns) c.ReadOnly = true;
            excluir_item.Visible = aberto;
        }

        /// <summary>Reads back the order whose number is typed in txtPedido.</summary>
        public void txtPedido_Validating(object sender, System.ComponentModel.CancelEventArgs e)
        {
            long numero;
            if (!long.TryParse(txtPedido.Text.Trim(), out numero) || numero <= 0) return;
            if (dts4.pedido.Rows.Count > 0 && Convert.ToInt64(dts4.pedido.Rows[0]["pedido"]) == numero && !chamadaSeta) return;
            PEDIDO = true;
            NOTA = CUPOM = OS = OP = false;
            Pesquisa_pedido(false);
            if (dts4.pedido.Rows.Count > 0 && Convert.ToInt32(dts4.pedido.Rows[0]["pedido"]) > 0)
                Pedido_Atual = Convert.ToInt32(dts4.pedido.Rows[0]["pedido"]);
        }

        /// <summary>
        /// Puts the components of a product's structure (produtos_receita) into the structure screen Ge_23_45, each
        /// with its quantity for the given number of the product.
        /// </summary>
        public void PegaConsumo(DataRow produto, double quantidade_produto)
        {
            DataTable componentes = sql_.RetornaDataSet("SELECT r.componente, r.quantidade, e.nome FROM produtos_receita r JOIN estoque e ON e.empresa_id = r.empresa_id AND e.codigo = r.componente " +
                "WHERE r.empresa_id = @empresa AND r.codigo = @codigo ORDER BY r.record_id",
                new Dictionary<string, object> { { "empresa", Empresa_id }, { "codigo", produto["codigo"].ToString() } }).Tables[0];
            foreach (DataRow c in componentes.Rows)
            {
                DataRow dr = Ge_23_45.ge_23_45.dtIngrediente.NewRow();
                dr["codigo"] = c["componente"];
                dr["produto"] = c["nome"];
                dr["quantidade"] = Convert.ToDouble(c["quantidade"]) * quantidade_produto;
                dr["item"] = item_produto;
                dr["pedido"] = dts4.pedido.Rows.Count > 0 ? dts4.pedido.Rows[0]["pedido"] : 0;
                dr["uso"] = 33;
                dr["abc"] = "";
                dr["codigo_pai"] = codigo_produto;
                Ge_23_45.ge_23_45.dtIngrediente.Rows.Add(dr);
            }
        }

        /// <summary>The client's addresses of the chosen type (diversos_enderecos) for the delivery address.</summary>
        private void cbTipoEndereco_SelectedIndexChanged(object sender, EventArgs e)
        {
            if (cbTipoEndereco.SelectedValue == null || Cliente_id == 0) return;
            DataTable enderecos = sql_.RetornaDataSet("SELECT record_id, endereco || ', ' || numero_imovel || ' - ' || cidade AS descricao FROM diversos_enderecos " +
                "WHERE empresa_id = @cliente ORDER BY record_id", new Dictionary<string, object> { { "cliente", Cliente_id } }).Tables[0];
            cbEnderecos.DataSource = enderecos;
            cbEnderecos.DisplayMember = "descricao";
            cbEnderecos.ValueMember = "record_id";
        }

        /// <summary>
        /// The discount of the item whose discount cell was clicked (pnDesconto): the value typed, or the percentage of
        /// the item's total. Above the product's ceiling (teto; the company's, item 37, when the product has none) a
        /// user other than a manager needs the manager's authorisation (Pa_20_00). The rest of the screen is enabled again.
        /// </summary>
        private void btnConfirmaDesconto_Click(object sender, EventArgs e)
        {
            DataRowView item = (DataRowView)pedido_itemBindingSource.Current;
            double total = Convert.ToDouble(item["quantidade"]) * Convert.ToDouble(item["unitario"]);
            double valor = rbDescValor.Checked ? double.Parse(txtDescValor.Text) : Math.Round(total * double.Parse(txtDescPercent.Text) / 100, 2);
            double teto = TetoDescontoProduto > 0 ? TetoDescontoProduto : TetoDescontoEmpresa;
            bool liberar = true;
            if (total > 0 && valor * 100 / total > teto && Mestre.Ge_00_00.mestre.TipoUsuario != 2)
            {
                MessageBox.Show("Desconto maior do que o permitido no produto!", "Atenção...", MessageBoxButtons.OK, MessageBoxIcon.Asterisk);
                financeiro.padrao.Pa_20_00 f = new financeiro.padrao.Pa_20_00();
                f.ShowDialog();
                nome_usuario = f.usuario;
                liberar = f.libera;
            }
            if (liberar)
                item["desconto"] = valor;
            pnDesconto.Visible = false;
            lbl_dados.Enabled = cb_clientes.Enabled = txtCgc.Enabled = btnCliente.Enabled = true;
            panel_botoes.Enabled = tabMae.Enabled = panel_botoes_grid.Enabled = true;
            CalculaDescontoPorItem();
            totalpedido();
        }

        /// <summary>Saves the order as a quote (tipo 2), still open for changes.</summary>
        private void btnOrcamento_Click(object sender, EventArgs e)
        {
            GravaPedido(false);
        }

        /// <summary>Saves and closes the order (situacao true), which the cash desk Fa_10_10 then takes.</summary>
        public void btnFechaPedido_Click(object sender, EventArgs e)
        {
            if (GravaPedido(true) && possiu_menu_financeiro)
            {
                verifica_form("Fa_10_10");
                Fa_10_10 caixa = abrir ? new Fa_10_10() : Fa_10_10.fa_10_10;
                if (abrir)
                {
                    caixa.MdiParent = Mestre.Ge_00_00.mestre;
                    caixa.Show();
                }
                caixa.txt_pedido.Text = txtPedido.Text;
                caixa.pesquisa_pedido();
                caixa.BringToFront();
            }
        }

        /// <summary>
        /// Writes the order and its items (pedido, pedido_item): a new order takes the next number of item 5.
        /// A missing client or item is refused. Freight and the order's discount are kept in the items.
        /// </summary>
        private bool GravaPedido(bool fechar)
        {
            pedido_itemBindingSource.EndEdit();
            grid1.EndEdit();
            if (cb_clientes.SelectedIndex < 0 || Cliente_id == 0)
            {
                MessageBox.Show("Selecione o Cliente!", "Atenção", MessageBoxButtons.OK, MessageBoxIcon.Exclamation);
                return false;
            }
            List<DataRow> itens = dts4.pedido_item.Rows.Cast<DataRow>().Where(r => r.RowState != DataRowState.Deleted && r.RowState != DataRowState.Detached).ToList();
            if (itens.Count == 0)
            {
                MessageBox.Show("Sem produtos!", "Atenção...", MessageBoxButtons.OK, MessageBoxIcon.Asterisk);
                return false;
            }
            if (lblUso.Visible)
            {
                MessageBox.Show("Pedido está em uso, não será possível realizar a atualização até o pedido ser liberado pela máquina: " + dts4.pedido.Rows[0]["nome_maquina_uso"], "Atenção...", MessageBoxButtons.OK, MessageBoxIcon.Information);
                return false;
            }
            if (fechar)
            {
                lista_produtos_pedido_ = string.Join(",", itens.Select(r => "'" + r["codigo"].ToString().Replace("'", "''") + "'").Distinct());
                VerificaEstoqueGeral();
                if (!Verificou_estoque) return false;
            }

            // The order's discount given on the whole order is shared over its items, as the freight is.
            if (!(tipo_desconto == 1 || tipo_desconto_aplicado_parametro82 == 1))
                Rateia("desconto", double.Parse(string.IsNullOrEmpty(txtDesconto.Text) ? "0" : txtDesconto.Text));
            Calcular_Impostos.CalculaPedido(dts4.pedido_item);

            DataRow p = dts4.pedido.Rows[0];
            int numero = Convert.ToInt32(p["pedido"]);
            if (numero == 0)
            {
                numero = (int)sql_.RetornaScalar("UPDATE empresa_parametro SET campo_valor = campo_valor + 1 WHERE empresa_id = @empresa AND item = 5 RETURNING campo_valor",
                    new Dictionary<string, object> { { "empresa", Empresa_id } });
                p["pedido"] = numero;
            }
            p["tipo"] = fechar ? Convert.ToInt32(cbTipoPedido.Text.Substring(0, 2)) : 2;
            p["situacao"] = fechar;
            p["cliente_id"] = Cliente_id;
            p["cgc_cic"] = Cnpj_cpf;
            p["vendedor"] = NVendedor;
            p["comissao_vendedor"] = double.Parse(string.IsNullOrEmpty(txtcomissaoVendedor.Text) ? "0" : txtcomissaoVendedor.Text);
            p["itens"] = itens.Count;
            p["cfo"] = CfoCliente;
            p["tabela"] = TabelaCliente;
            p["plano_pagamento"] = Convert.ToInt16(plano_pagamento_id);
            p["entrega"] = dateEntrega.Value.Date;
            p["hora"] = dtHoraEntrega.Value.ToString("HH:mm");
            p["frete_por_conta"] = Convert.ToInt32(cb_frete.Text.Substring(0, 1));
            p["cambio"] = Convert.ToInt32(cbCambio.Text.Substring(0, 1));
            p["cambio_dia"] = double.Parse(txtCotacaoDia.Text);
            p["pedido_original"] = txtPo.Text.Trim();
            p["entregue"] = ck_entregue.Checked;
            p["em_uso"] = true;
            p["nome_maquina_uso"] = Environment.MachineName;

            var ped = new Dictionary<string, object>();
            foreach (string c in new[] { "empresa_id", "pedido", "tipo", "emissao", "entrega", "hora", "cliente_id", "cgc_cic", "vendedor", "comissao_vendedor", "itens",
                "situacao", "cfo", "tabela", "plano_pagamento", "cambio", "cambio_dia", "frete_por_conta", "pedido_original", "entregue", "em_uso", "nome_maquina_uso" })
                ped[c] = p[c];
            var lista = ped.Keys.ToList();
            var comandos = new List<KeyValuePair<string, Dictionary<string, object>>>();
            comandos.Add(new KeyValuePair<string, Dictionary<string, object>>(
                "DELETE FROM pedido_item WHERE empresa_id = @empresa_id AND uso = 1 AND pedido = @pedido", new Dictionary<string, object> { { "empresa_id", Empresa_id }, { "pedido", numero } }));
            if (p.RowState == DataRowState.Added || (long)sql_.RetornaScalar("SELECT count(*) FROM pedido WHERE empresa_id = @empresa AND uso = 1 AND pedido = @pedido",
                new Dictionary<string, object> { { "empresa", Empresa_id }, { "pedido", numero } }) == 0)
                comandos.Add(new KeyValuePair<string, Dictionary<string, object>>("INSERT INTO pedido (uso, " + string.Join(", ", lista) + ") VALUES (1, @" + string.Join(", @", lista) + ")", ped));
            else
                comandos.Add(new KeyValuePair<string, Dictionary<string, object>>("UPDATE pedido SET " + string.Join(", ", lista.Select(c => c + " = @" + c)) +
                    " WHERE empresa_id = @empresa_id AND uso = 1 AND pedido = @pedido", ped));
            short n = 0;
            foreach (DataRow r in itens)
            {
                r["pedido"] = numero;
                r["empresa_id"] = Empresa_id;
                r["uso"] = 1;
                r["item"] = ++n;
                var it = new Dictionary<string, object>();
                foreach (string c in new[] { "empresa_id", "pedido", "uso", "item", "status", "tipo", "operacao", "codigo", "produto", "produto_id", "estoque_id", "tipo_produto",
                    "unidade", "unidade_nro", "quantidade", "unitario", "desconto", "frete", "peso", "teto", "aliquota", "icmsv", "ipi", "icms_st", "pis", "cofins",
                    "imp_vii", "cfo", "marca", "grade", "observacao", "conta_despesa", "decimaisq", "decimaisu", "despesa", "lotes" })
                    it[c] = r[c] == DBNull.Value && r.Table.Columns[c].DataType != typeof(string) ? (object)0 : r[c] == DBNull.Value ? "" : r[c];
                it["status"] = true;
                comandos.Add(new KeyValuePair<string, Dictionary<string, object>>("INSERT INTO pedido_item (" + string.Join(", ", it.Keys) + ") VALUES (@" + string.Join(", @", it.Keys) + ")", it));
            }
            sql_.RetornaUpdate(comandos);
            dts4.pedido.AcceptChanges();
            dts4.pedido_item.AcceptChanges();
            NumeroIndice = n;
            txtPedido.Text = numero.ToString();
            Pedido_Atual = PedidoNumero = numero;
            Verifica_situacao_pedido();
            MessageBox.Show((fechar ? "Pedido " : "Orçamento ") + numero + " gravado!", "Atenção...", MessageBoxButtons.OK, MessageBoxIcon.Information);
            return true;
        }
    }
}
