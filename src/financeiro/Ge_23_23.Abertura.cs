/*
 * Prepares the sales-order form the first time it is shown, for the company taken from the
 * application settings. One batched call returns twelve result sets, which are merged by position
 * into the form's typed tables and plain DataTables and then bound to the client and seller
 * combos. A run of checks on company parameters reports every missing required item, and only when
 * all are present does the second stage run: combos are wired, footer settings are read from a
 * pipe-separated string, the grid is built and number formats are set. Some optional parameters
 * get a default row inserted into the database when absent. Any exception is logged, shown and
 * closes the form.
 */
using System;
using System.Data;
using System.Linq;
using System.Windows.Forms;
using Meus_Controles;
using Npgsql;
using compras;
using estoque;
using System.Diagnostics;
using System.Collections.Generic;
using System.Drawing.Drawing2D;
using Mestre.classes;

namespace financeiro
{
    public partial class Ge_23_23 : Meus_Controles.Form_pai2
    {
        /// <summary>
        /// Shown handler that loads reference data and sets up the form's controls. Everything runs
        /// inside one try block, so a failure at any step skips the rest and closes the form.
        /// </summary>
        public void Ge_23_23_Shown(object sender, EventArgs e)
        {
            try
            {
                // Both pages are removed from tabControlNota before any data loads. The Contains
                // checks stop Remove from being attempted on a page that is already out.
                if (tabControlNota.TabPages.Contains(tabPageNota))
                    tabControlNota.TabPages.Remove(tabPageNota);
                if (tabControlNota.TabPages.Contains(tabForma))
                    tabControlNota.TabPages.Remove(tabForma);
                //------------------dados iniciais---------------//
                ge_23_00 = this;
                // Every company-filtered query below takes this id, so it must be set before the
                // list is built.
                Empresa_id = Mestre.Properties.Settings.Default.SettingEmpresa;
                // The coupon type starts at the third entry and the default quote option at the
                // first. For cbOrcPadrao this can be replaced later from the footer settings.
                cbTipoCupom.SelectedIndex = 2;
                cbOrcPadrao.SelectedIndex = 0;
                // Each query's position in this list is the index its result table has in
                // ds.Tables. Adding, removing or reordering a str.Add call shifts every Merge
                // index below.
                List<string> str = new List<string>();
                str.Add("SELECT * FROM tabelasitens WHERE tabela_id = 28 ORDER BY descricao");/*28 é a coluna de tipos de pedido de venda na tabela tabelasitens*/
                // Filtering on empresa_id 0 and pedido 0 mainly loads the column shape into
                // pedido_item. The total alias gives the table a total column that is later turned
                // into a computed expression.
                str.Add("SELECT p.*,(p.quantidade*p.unitario) AS total,e.icmsv,e.aliquota, e.teto as teto_produto, e.cf  FROM pedido_item p, estoque e WHERE p.empresa_id= 0 AND p.uso in (0) AND p.pedido=0 AND p.estoque_id = e.record_id  ORDER BY item ");
                str.Add("SELECT DISTINCT tabela  FROM estoque_venda  WHERE empresa_id = " + Empresa_id.ToString() + " ORDER BY tabela Asc");
                // Client names are shown as name, a dash and the cgc_cic value, and cgc_cic later
                // serves as the combo's value. Rows with tipo_cadastro 0 or 7 are left out.
                str.Add("SELECT d.record_id,(d.nome || '-' || d.cgc_cic) as nome , d.cgc_cic, ec.*  FROM diversos d, empresa_clientes ec  WHERE ec.empresa_id = " + Empresa_id.ToString() + "  AND ec.tipo_cadastro not in(0,7)  AND ec.cliente_id = d.record_id  ORDER BY d.nome ");
                // Sellers are the client rows with tipo_cadastro 4. The full result feeds
                // dtTodosVendedores, and only the active ones reach the combo.
                str.Add("SELECT d.nome,d.cgc_cic,ec.*  FROM diversos d, empresa_clientes ec  WHERE ec.empresa_id =" + Empresa_id.ToString() + " AND ec.tipo_cadastro = 4  AND d.record_id = ec.cliente_id");
                str.Add("SELECT * FROM empresa_senhas  WHERE empresa_id = " + Empresa_id.ToString() + " AND tipo_usuario = 2");
                // Only the parameter items in this list can be found later by
                // dts3.empresa_parametro.Select. A check for any other item number would see no
                // row.
                str.Add("SELECT *  FROM empresa_parametro  WHERE empresa_id=" + Empresa_id.ToString() + " AND item in(5, 9, 11, 16, 20, 22,23, 25, 26, 29, 32, 33, 34, 36, 37, 38, 66, 67, 53, 82,93,95,101, 108)");
                str.Add("select * FROM unidade");
                str.Add("SELECT * FROM cfo");
                str.Add("SELECT *  FROM  empresa_parametro WHERE empresa_id=" + Empresa_id.ToString() + "  AND  item=36");
                // The default client is the client whose id is stored in parameter item 11 for the
                // same company, excluding tipo_cadastro 7.
                str.Add("SELECT d.nome,d.cgc_cic, ec.*  FROM diversos d, empresa_clientes ec   WHERE ec.empresa_id =  " + Empresa_id.ToString() + " AND ec.cliente_id = d.record_id   AND ec.cliente_id = (SELECT campo_valor FROM empresa_parametro WHERE item = 11 and empresa_id = ec.empresa_id)  AND ec.tipo_cadastro != 7");
                str.Add("SELECT * FROM empresa_grade_itens WHERE empresa_id=" + Empresa_id.ToString() + " AND tipo = 1 ORDER BY numero ");
                // All twelve queries go through one call. The code reads the tables by index, so
                // it relies on them coming back in list order.
                DataSet ds = sql_.RetornaDataSet(str);
                CarregarTabEndereco();
                dtTodosVendedores.Merge(ds.Tables[4]);
                // The DataView copies no data. ToTable then produces a new table holding only the
                // rows whose vendedor_ativo is true.
                var dv = new System.Data.DataView(ds.Tables[4]);
                dv.RowFilter = "vendedor_ativo = true";
                TipoPedido.Merge(ds.Tables[0]);
                ((System.Data.DataTable)dts4.pedido_item).Merge(ds.Tables[1]);
                tabelas_preco.Merge(ds.Tables[2]);
                dtClientes.Merge(ds.Tables[3]);
                // Vendedores gets only the active sellers, while dtTodosVendedores keeps all of
                // them, inactive ones included.
                Vendedores.Merge(dv.ToTable());
                ((System.Data.DataTable)dts3.empresa_senhas).Merge(ds.Tables[5]);
                ((System.Data.DataTable)dts3.empresa_parametro).Merge(ds.Tables[6]);
                ((System.Data.DataTable)dts5.unidade).Merge(ds.Tables[7]);
                ((System.Data.DataTable)dts1.cfo).Merge(ds.Tables[8]);
                // ImpressoraFiscal holds the item 36 parameter row, whose campo_valor later
                // decides whether the coupon button is shown.
                ImpressoraFiscal.Merge(ds.Tables[9]);
                ClientePadrao.Merge(ds.Tables[10]);
                ((System.Data.DataTable)dts2.empresa_grade_itens).Merge(ds.Tables[11]);
                // Pending edits are committed before each binding source is pointed at a different
                // table. The sources are reassigned again in the success block.
                cb_vendedores_BindingSource.EndEdit();
                cb_vendedores_BindingSource.DataSource = Vendedores;
                cb_clientesBindingSource.EndEdit();
                cb_clientesBindingSource.DataSource = dtClientes;
                // Lookup controls are enabled unconditionally here, before the parameter checks
                // run.
                dateEntrega.Value = DateTime.Today;
                txtCgc.Enabled = true;
                txtNumeroVendedor.Enabled = true;
                btnCliente.Enabled = true;
                btnVendedor.Enabled = true;

                // Each missing required parameter shows its own message and clears this flag
                // without returning. The user therefore sees every missing item at once, and the
                // setup block runs only when none are missing.
                bool sucesso = true;
                //--------------------parametro-----------------------//
                DataRow[] drParam5 = ((System.Data.DataTable)dts3.empresa_parametro).Select(@"item = 5");
                if (drParam5.Length == 0)
                {
                    MessageBox.Show("Falta parâmetro do número sequência pedido venda(5)", "Atenção...", MessageBoxButtons.OK, MessageBoxIcon.Stop);
                    sucesso = false;
                }
                else
                {
                    // If this row's status were null, the conversion would throw, and the catch at
                    // the end would close the form.
                    controla_lote = Convert.ToBoolean(drParam5[0]["status"]);
                }
                // Item 11 only has to exist. Its value is used through the default-client query,
                // not read here.
                DataRow[] drParam11 = ((System.Data.DataTable)dts3.empresa_parametro).Select(@"item = 11");
                if (drParam11.Length == 0)
                {
                    MessageBox.Show("Falta parâmetro de cliente padrão(11) ", "Atenção...", MessageBoxButtons.OK, MessageBoxIcon.Stop);
                    sucesso = false;
                }
                // Item 9's status is also read later to decide whether commission controls appear.
                DataRow[] drParam9 = ((System.Data.DataTable)dts3.empresa_parametro).Select(@"item = 9");
                if (drParam9.Length == 0)
                {
                    MessageBox.Show("Falta parâmetro de Vendedor padrão(9) ", "Atenção...", MessageBoxButtons.OK, MessageBoxIcon.Stop);
                    sucesso = false;
                }
                DataRow[] dr32 = ((System.Data.DataTable)dts3.empresa_parametro).Select(@"item = 32");
                if (dr32.Length == 0)
                {
                    MessageBox.Show("Falta parâmetro de Vende estoque zero ?(32) ", "Atenção...", MessageBoxButtons.OK, MessageBoxIcon.Stop);
                    sucesso = false;
                }
                // Item 33's status is stored as agrupa whenever the row exists, even if other
                // parameters are missing.
                DataRow[] Param33 = ((System.Data.DataTable)dts3.empresa_parametro).Select(@"item = 33");
                if (Param33.Length == 0)
                {
                    MessageBox.Show("Falta parâmetro de Agrupa item no pedido ?(33) ", "Atenção...", MessageBoxButtons.OK, MessageBoxIcon.Stop);
                    sucesso = false;
                }
                else
                {
                    agrupa = Convert.ToBoolean(Param33[0]["status"]);
                }
                // Item 36 has to be present for sucesso to stay true. The success block relies on
                // this when it reads ImpressoraFiscal.Rows[0].
                DataRow[] dtParam36 = ((System.Data.DataTable)dts3.empresa_parametro).Select(@"item = 36");
                if (dtParam36.Length == 0)
                {
                    MessageBox.Show("Falta parâmetro de impressora fiscal(36)", "Atenção...", MessageBoxButtons.OK, MessageBoxIcon.Stop);
                    sucesso = false;
                }
                DataRow[] Param37 = ((System.Data.DataTable)dts3.empresa_parametro).Select(@"item = 37");
                if (Param37.Length == 0)
                {
                    MessageBox.Show("Falta parametro de teto desconto na empresa %(37)", "Atenção...", MessageBoxButtons.OK, MessageBoxIcon.Stop);
                    sucesso = false;
                }
                DataRow[] dtParam38 = ((System.Data.DataTable)dts3.empresa_parametro).Select(@"item = 38");
                if (dtParam38.Length == 0)
                {
                    MessageBox.Show("Falta parâmetro de teto de parcelas na empresa(38) ", "Atenção...", MessageBoxButtons.OK, MessageBoxIcon.Stop);
                    sucesso = false;
                }
                DataRow[] Param16 = ((System.Data.DataTable)dts3.empresa_parametro).Select(@"item = 16");
                if (Param16.Length == 0)
                {
                    MessageBox.Show("Falta parâmetro de Baixa Estoque(16)", "Atenção...", MessageBoxButtons.OK, MessageBoxIcon.Stop);
                    sucesso = false;
                }
                // Item 34's campo_string is the pipe-separated footer settings string parsed in
                // the success block.
                DataRow[] Param34 = ((System.Data.DataTable)dts3.empresa_parametro).Select(@"item = 34");
                if (Param34.Length == 0)
                {
                    MessageBox.Show("Falta parâmetro de Texto Rodapé pedido(34)", "Atenção...", MessageBoxButtons.OK, MessageBoxIcon.Stop);
                    sucesso = false;
                }
                // Parameters 20, 26, 67, 25, 22, 66 and 23 are only checked for presence here.
                DataRow[] dtParam20 = ((System.Data.DataTable)dts3.empresa_parametro).Select(@"item = 20");
                if (dtParam20.Length == 0)
                {
                    MessageBox.Show("Falta parâmetro de Ordem dos itens do pedido(20)", "Atenção...", MessageBoxButtons.OK, MessageBoxIcon.Stop);
                    sucesso = false;
                }
                DataRow[] dtParam29 = ((System.Data.DataTable)dts3.empresa_parametro).Select(@"item = 29");
                if (dtParam29.Length == 0)
                {
                    MessageBox.Show("Falta parâmetro de Casas decimais(29)", "Atenção...", MessageBoxButtons.OK, MessageBoxIcon.Stop);
                    sucesso = false;
                }
                // Presence check only, with no value read at this point.
                DataRow[] Param26 = ((System.Data.DataTable)dts3.empresa_parametro).Select(@"item = 26");
                if (Param26.Length == 0)
                {
                    MessageBox.Show("Falta parâmetro conta padrão baixa caixa(26) ", "Atenção...", MessageBoxButtons.OK, MessageBoxIcon.Stop);
                    sucesso = false;
                }
                DataRow[] Param67 = ((System.Data.DataTable)dts3.empresa_parametro).Select(@"item = 67");
                if (Param67.Length == 0)
                {
                    MessageBox.Show("Falta parâmetro de Tipo plano pagamento na empresa(67)", "Atenção...", MessageBoxButtons.OK, MessageBoxIcon.Stop);
                    sucesso = false;
                }
                DataRow[] Param25 = ((System.Data.DataTable)dts3.empresa_parametro).Select(@"item = 25");
                if (Param25.Length == 0)
                {
                    MessageBox.Show("Falta conta padrão crédito vendas(25)", "Atenção...", MessageBoxButtons.OK, MessageBoxIcon.Stop);
                    sucesso = false;
                }
                DataRow[] dtParam22 = ((System.Data.DataTable)dts3.empresa_parametro).Select(@"item = 22");
                if (dtParam22.Length == 0)
                {
                    MessageBox.Show("Falta parâmetro de Prazo Bloqueio CLiente(22)", "Atenção...", MessageBoxButtons.OK, MessageBoxIcon.Stop);
                    sucesso = false;
                }
                DataRow[] dtParam66 = ((System.Data.DataTable)dts3.empresa_parametro).Select(@"item = 66");
                if (dtParam66.Length == 0)
                {
                    MessageBox.Show("Falta parâmetro de libera cliente bloqueado(66)", "Atenção...", MessageBoxButtons.OK, MessageBoxIcon.Stop);
                    sucesso = false;
                }
                DataRow[] dtParam23 = ((System.Data.DataTable)dts3.empresa_parametro).Select(@"item = 23");
                if (dtParam23.Length == 0)
                {
                    MessageBox.Show("Falta parâmetro de libera cliente bloqueado(23)", "Atenção...", MessageBoxButtons.OK, MessageBoxIcon.Stop);
                    sucesso = false;
                }
                // Item 53 gives the decimal places for quantities. Item 29, checked earlier, gives
                // them for unit prices.
                DataRow[] Param53 = ((System.Data.DataTable)dts3.empresa_parametro).Select(@"item = 53");
                if (Param53.Length == 0)
                {
                    MessageBox.Show("Falta parâmetro de casas decimais quantidade(53)", "Atenção...", MessageBoxButtons.OK, MessageBoxIcon.Stop);
                    sucesso = false;
                }
                // Items 95, 82 and 101 are optional. When one is missing, a default row is written
                // to the database instead of blocking the form.
                DataRow[] Param95 = ((System.Data.DataTable)dts3.empresa_parametro).Select(@"item = 95");
                DataRow[] Param82 = ((System.Data.DataTable)dts3.empresa_parametro).Select(@"item = 82");
                DataRow[] Param101 = ((System.Data.DataTable)dts3.empresa_parametro).Select(@"item = 101");
                // The discount ceiling comes from campo_valor, so a value of 10 in the row sets
                // TetoDescontoEmpresa to 10.0.
                if (Param37.Length != 0)
                    TetoDescontoEmpresa = Convert.ToDouble(Param37[0]["campo_valor"]);
                // When item 95 is absent, a row is inserted with campo_valor 1 and status false,
                // and discount types stay inactive. The in-memory parameter table is not reloaded,
                // so later Selects in this method still find no item 95 row.
                if (Param95.Length == 0)
                {
                    ConsultaSQL.RetornaUpdate(@"INSERT INTO empresa_parametro(empresa_id,item, campo_valor, status,usuario,grupo,tabela ) VALUES(" + Empresa.ToString() + ", 95, 1, false, 4, 1, 2)");
                    tipo_desconto_ativo = false;
                }
                else
                {
                    // Item 95 carries two settings: campo_valor is the applied discount type and
                    // status switches it on.
                    tipo_desconto_aplicado_parametro95 = Convert.ToInt32(Param95[0]["campo_valor"]);
                    tipo_desconto_ativo = Convert.ToBoolean(Param95[0]["status"]);
                }
                // When item 82 is missing, a row with campo_valor 0 is inserted and discount types
                // are turned off. When it is present, its campo_valor is kept as the item 82
                // discount type.
                if (Param82.Length == 0)
                {
                    ConsultaSQL.RetornaUpdate(@"INSERT INTO empresa_parametro(empresa_id,item, campo_valor, status,usuario,grupo,tabela ) VALUES(" + Empresa.ToString() + ", 82, 0, false, 4, 1, 2)");
                    tipo_desconto_ativo = false;
                }
                else
                {
                    tipo_desconto_aplicado_parametro82 = Convert.ToInt32(Param82[0]["campo_valor"]);
                }
                // Without item 101, totals default to 2 decimal places, which matches the
                // campo_valor 2 written in the inserted row.
                if (Param101.Length == 0)
                {
                    ConsultaSQL.RetornaUpdate(@"INSERT INTO empresa_parametro(empresa_id,item, campo_valor, status,usuario,grupo,tabela ) VALUES(" + Empresa.ToString() + ", 101, 2, false, 4, 1, 2)");
                    casas_decimais_total = 2;
                }
                else
                {
                    casas_decimais_total = Convert.ToInt32(Param101[0]["campo_valor"]);
                }
                // With no active sellers, the form is marked as failed and the lots tab is
                // removed, whatever item 5 says.
                if (Vendedores.Rows.Count == 0)
                {
                    MessageBox.Show("Sem vendedores cadastrados!", "Atenção...", MessageBoxButtons.OK, MessageBoxIcon.Information);
                    sucesso = false;
                    tabMae.TabPages.Remove(tabLotes);
                    tabMae.Refresh();
                }
                //--------------------------Fim------------------------------------//
                if (sucesso)
                {
                    // The coupon button appears only for a positive printer setting other than 3.
                    // For example, 1 or 2 show it, while 0, 3 or a negative value leave it as is.
                    if (Convert.ToInt32(ImpressoraFiscal.Rows[0]["campo_valor"]) > 0 && Convert.ToInt32(ImpressoraFiscal.Rows[0]["campo_valor"]) != 3)
                    {
                        btn_cupom.Visible = true;
                    }
                    // The lots tab stays only when item 5's status enabled lot control.
                    if (!controla_lote)
                    {
                        tabMae.TabPages.Remove(tabLotes);
                        tabMae.Refresh();
                    }
                    // drParam9 always has a row here, because its absence clears sucesso. The
                    // logic is inverted: status false means commission is on, so status true hides
                    // the commission controls.
                    if (drParam9.Count() > 0)
                    {
                        if (Convert.ToBoolean(drParam9[0]["status"]) == false)
                            TemComissao = true;
                        else TemComissao = false;
                    }
                    if (TemComissao)
                    {
                        btn_comissao.Visible = true;
                        lbl_comissao.Visible = true;
                    }
                    else
                    {
                        btn_comissao.Visible = false;
                        lbl_comissao.Visible = false;
                    }

                    // The estorno button and label appear only when the menu table loaded by the
                    // main window has an entry for program Fa_21_00. They are never hidden here.
                    DataRow[] drFinEstor = Mestre.Ge_00_00.mestre.dt_menus_itens.Select(@"programa = 'Fa_21_00'");
                    if (drFinEstor.Length != 0)
                    {
                        btn_estornar.Visible = true;
                        lbl_estornar.Visible = true;
                    }
                    /////////////////////VERIFICA SE TEM MENUS FINANCEIROS NO MENU///////////////////
                    DataRow[] drFinanceiro = Mestre.Ge_00_00.mestre.dt_menus_itens.Select(@"programa = 'Fa_10_00'");
                    if (drFinanceiro.Length != 0)
                    {
                        possiu_menu_financeiro = true;
                    }
                    else possiu_menu_financeiro = false;
                    // The link area covers the first 90 characters of the label text.
                    linkLabel_sefaz.Links.Add(0, 90, @"http://www.nfe.fazenda.gov.br/portal/consultaRecaptcha.aspx?tipoConsulta=completa&tipoConteudo=XbSeqxE8pl8=");
                    /////////////////////////ADICIONA COLUNAS AO GRID///////////////////////////////////
                    ((System.Data.DataTable)dts4.pedido_item).Columns["total"].Expression = "(quantidade*unitario)";
                    ((System.Data.DataTable)dts4.pedido_item).Columns.Add("local", typeof(string));
                    ((System.Data.DataTable)dts4.pedido_item).Columns.Add("cf_codigo", typeof(string));
                    ((System.Data.DataTable)dts4.pedido_item).Columns.Add("situacao", typeof(bool)).DefaultValue = true;
                    ((System.Data.DataTable)dts4.pedido_item).Columns.Add("qtd_estoque", typeof(double));
                    /////////////////////////CARREGA COMBOS///////////////////////////////////
                    /*CLIENTE*/
                    cb_clientesBindingSource.DataSource = dtClientes;
                    // The data source is set before DisplayMember and ValueMember, so the combo
                    // shows nome and returns cgc_cic from the already-bound rows.
                    cb_clientes.DataSource = cb_clientesBindingSource;
                    cb_clientesBindingSource.EndEdit();
                    cb_clientes.DisplayMember = "nome";
                    cb_clientes.ValueMember = "cgc_cic";
                    /*VENDEDOR*/
                    cb_vendedores_BindingSource.DataSource = Vendedores;
                    // The seller combo shows nome and returns the seller's numero.
                    cb_vendedores.DataSource = cb_vendedores_BindingSource;
                    cb_vendedores_BindingSource.EndEdit();
                    cb_vendedores.DisplayMember = "nome";
                    cb_vendedores.ValueMember = "numero";
                    // gera_log stores the result of sql_padrao_.gera_log for this form.
                    gera_log = sql_padrao_.gera_log();
                    txtEmissao.Text = System.DateTime.Today.ToShortDateString();
                    dateEntrega.Value = System.DateTime.Today;
                    dtHoraEntrega.Value = System.DateTime.Now;
                    // Param34 has a row here, because its absence clears sucesso. The string is
                    // split on '|'. Each position maps to one setting: 0 is the footer text, 1 the
                    // taxes flag, 2 the CFOP, 3 the server time flag, and so on up to 15.
                    string[] valores2 = Param34[0]["campo_string"].ToString().Split('|');
                    // Split always returns at least one element, so index 0 exists. Any later
                    // index may be missing, and a missing or non-boolean value lands in that
                    // setting's catch.
                    if (valores2.Length != 0)
                    {
                        txtRodapePadrao.Text = valores2[0].ToString();
                        // Index 1 and index 2 share one try. For "texto|true" the check box is
                        // first set, and then the missing index 2 throws, so the catch resets it
                        // to false and sets the CFOP to 5101.
                        try
                        {
                            ckImpostos.Checked = Convert.ToBoolean(valores2[1]);
                            txtCFOP.Text = valores2[2];
                        }
                        catch
                        {
                            ckImpostos.Checked = false;
                            txtCFOP.Text = "5101";
                        }
                        // When index 3 is missing or not a boolean, the server-time box keeps
                        // whatever state it already had.
                        try
                        {
                            ckHoraServidor.Checked = Convert.ToBoolean(valores2[3]);
                        }
                        catch
                        {

                        }
                        try
                        {
                            ckMostrarEstoqueMenor.Checked = Convert.ToBoolean(valores2[4]);
                        }
                        catch
                        { }
                        try
                        {
                            ckDadosTecProd.Checked = Convert.ToBoolean(valores2[5]);
                        }
                        catch { }
                        try
                        {
                            ckMostrarDescImpPedido.Checked = Convert.ToBoolean(valores2[6]);
                        }
                        catch { }
                        // When index 7 is missing, the quote option goes back to its first entry,
                        // the same as the initial value set at the top.
                        try
                        {
                            cbOrcPadrao.Text = valores2[7];
                        }
                        catch
                        {
                            cbOrcPadrao.SelectedIndex = 0;
                        }
                        try
                        {
                            ckImprimeOrcDireto.Checked = Convert.ToBoolean(valores2[8]);
                        }
                        catch
                        {
                            ckImprimeOrcDireto.Checked = false;
                        }
                        try
                        {
                            ckBloqueiaAgrupamento.Checked = Convert.ToBoolean(valores2[9]);
                        }
                        catch
                        {

                            ckBloqueiaAgrupamento.Checked = false;
                        }
                        // The trade button and its label are visible only when trading is not
                        // disabled, so a missing index 10 leaves them visible.
                        try
                        {
                            ckDesabilitarTroca.Checked = Convert.ToBoolean(valores2[10]);
                        }
                        catch
                        {
                            ckDesabilitarTroca.Checked = false;
                        }
                        btnTrocar.Visible = !ckDesabilitarTroca.Checked;
                        label28.Visible = !ckDesabilitarTroca.Checked;
                        try
                        {
                            ckBlocUnitNGerente.Checked = Convert.ToBoolean(valores2[11]);
                        }
                        catch
                        {
                            ckBlocUnitNGerente.Checked = false;
                        }
                        // When index 12 is missing, the report printer falls back to the first
                        // entry.
                        try
                        {
                            cbImpRelPadrao.Text = valores2[12];
                        }
                        catch
                        {
                            cbImpRelPadrao.SelectedIndex = 0;
                        }
                        try
                        {
                            ckBloqueiaSemEstoque.Checked = Convert.ToBoolean(valores2[13]);
                        }
                        catch
                        {
                            ckBloqueiaSemEstoque.Checked = false;
                        }
                        try
                        {
                            ckBloqueiaCoresPesquisa.Checked = Convert.ToBoolean(valores2[14]);
                        }
                        catch
                        {
                            ckBloqueiaCoresPesquisa.Checked = false;
                        }
                        // When index 15 is missing or invalid, the check box keeps its current
                        // state, with no explicit default.
                        try
                        {
                            ckNaoFecharPedidoLimite.Checked = Convert.ToBoolean(valores2[15]);
                        }
                        catch { }
                    }
                    // monta_grid has to run before the grid1.Columns lookups below, because they
                    // index the quantidade, unitario and total columns by name.
                    CarregaDados();
                    CarregarRegras();
                    monta_grid(false);
                    // These fields store each column's ReadOnly flag as monta_grid left it, under
                    // the names used by the rest of the form.
                    QuantidadeHabilitado = grid1.Columns["quantidade"].ReadOnly;
                    UnitarioHabilitado = grid1.Columns["unitario"].ReadOnly;
                    // Param53 and dtParam29 both have rows here, because their absence would have
                    // kept this block from running.
                    casas_decimais_qtd = Convert.ToInt32(Param53[0]["campo_valor"]);
                    casas_decimais_valor = Convert.ToInt32(dtParam29[0]["campo_valor"]);
                    tabControlNota.Refresh();
                    txtPedido.Focus();
                    txtPedido.SelectAll();
                    // Formats are built as N plus a number of places. For example, item 29 = 3
                    // gives "N3", so 12.5 shows three decimals in the current culture.
                    grid1.Columns["unitario"].DefaultCellStyle.Format = @"N" + dtParam29[0]["campo_valor"].ToString();
                    grid1.Columns["total"].DefaultCellStyle.Format = @"N" + casas_decimais_total.ToString();
                    grid1.Columns["quantidade"].DefaultCellStyle.Format = @"N" + Param53[0]["campo_valor"].ToString();
                    // The stock-update box is shown only when item 16's status is false.
                    ckAtualizaEstoque.Visible = !Convert.ToBoolean(Param16[0]["status"]);
                    // The unit-price release button is visible exactly when the unitario column is
                    // read-only.
                    btnLibUnitario.Visible = UnitarioHabilitado;


                }
                // The in-memory parameter table is queried again, so a row inserted at the earlier
                // item 82 check is not found here.
                DataRow[] Param82_ = ((System.Data.DataTable)dts3.empresa_parametro).Select(@"item = 82");
                if (Param82_.Length == 0)
                {
                    // The row for item 82 is already inserted above when Param82 was empty.
                    if (Param82.Length != 0)
                        ConsultaSQL.RetornaUpdate(@"INSERT INTO empresa_parametro(empresa_id,item, status,usuario,grupo,tabela ) VALUES(" + Empresa.ToString() + ", 82, false, 4, 1, 2)");
                }
                else
                {
                    // tipo_desconto is set only from a row that exists. Otherwise it keeps its
                    // prior value.
                    tipo_desconto = Convert.ToInt32(Param82_[0]["campo_valor"]);
                }
                // A value of 1 shows the desconto control and disables panelDesconto. Any other
                // value reverses both.
                if (tipo_desconto == 1)//LIBERA DESCONTO NA NOTA
                {
                    desconto.Visible = true;
                    panelDesconto.Enabled = false;
                }
                else
                {
                    desconto.Visible = false;
                    panelDesconto.Enabled = true;
                }
                // This centres pnDesconto on the form. For example, a form width of 1000 and a
                // panel width of 400 give Left = 500 − 200 = 300.
                pnDesconto.Left = this.Width / 2 - pnDesconto.Width / 2;
                pnDesconto.Top = this.Height / 2 - pnDesconto.Height / 2;
                // A missing item 93 is inserted with campo_valor −1. A stored value of 0 or below
                // leaves the decimal places from item 29 in force.
                DataRow[] Param93 = ((System.Data.DataTable)dts3.empresa_parametro).Select(@"item = 93");
                if (Param93.Length == 0)
                {
                    ConsultaSQL.RetornaUpdate(@"INSERT INTO empresa_parametro(empresa_id,item, campo_valor,usuario,grupo,tabela ) VALUES(" + Empresa.ToString() + ", 93, -1, 4, 1, 2)");
                }
                else
                {
                    // A positive item 93 overrides the unit-price decimal places. For example, 4
                    // makes the unitario format "N4" and replaces the value set from item 29.
                    if (Convert.ToInt32(Param93[0]["campo_valor"]) > 0)
                    {
                        casas_decimais_valor = Convert.ToInt32(Param93[0]["campo_valor"]);
                        grid1.Columns["unitario"].DefaultCellStyle.Format = @"N" + casas_decimais_valor.ToString();
                        grid1.Columns["total"].DefaultCellStyle.Format = @"N" + casas_decimais_total.ToString();
                    }
                }
                // Item 108's status sets verifica_financeiro. When the row is missing, it is
                // treated as false and a default row with status false is inserted.
                DataRow[] Param108 = ((System.Data.DataTable)dts3.empresa_parametro).Select(@"item = 108");
                if (Param108.Length != 0)
                {
                    verifica_financeiro = Convert.ToBoolean(Param108[0]["status"]);
                }
                else
                {
                    verifica_financeiro = false;
                    sql_.RetornaUpdate(@"INSERT INTO public.empresa_parametro( empresa_id, item, campo_valor, campo_string, status) VALUES (" + Empresa.ToString() + ", 108, 0, '', false)");
                }
                // Users whose TipoUsuario is not 2 get the footer and configuration panels locked.
                // For type 2, those controls stay enabled and the unlock button is hidden.
                if (Mestre.Ge_00_00.mestre.TipoUsuario != 2)
                {
                    txtRodapePadrao.Enabled = false;
                    panel4.Enabled = false;
                    panel20.Enabled = false;
                    btnSalvaRodape.Enabled = false;
                }
                else
                {
                    btnDesbloquearConfig.Visible = false;
                }
                // When an order number was passed in from outside, it is placed in txtPedido and
                // an Enter key press is simulated, so the order is loaded the same way as typed
                // input.
                if (pedidoExterno > 0)
                {
                    txtPedido.Text = pedidoExterno.ToString();
                    txtPedido_PreviewKeyDown(txtPedido, new PreviewKeyDownEventArgs(Keys.Enter));
                }
                if (pedidoExterno > 0)
                {
                    txtPedido.Text = pedidoExterno.ToString();
                    txtPedido_PreviewKeyDown(txtPedido, new PreviewKeyDownEventArgs(Keys.Enter));
                }

            }
            catch (Exception ex)
            {
                // The error is recorded under this form's name and the handler's name, then shown
                // with its stack trace. The form is closed, so a failed setup never leaves a
                // half-initialised screen open.
                sql_padrao_.relata_erros(Name, ex.Message, @"Ge_23_23_Shown", ex.StackTrace);
                MessageBox.Show(ex.Message + @" " + ex.StackTrace);
                this.Close();
            }
        }
    }
}
