/*
 * Builds the printed form of a sales order with Crystal Reports and then prints it or shows it.
 * When the window is first shown, ImprimirRelatorio copies the order, its items, payment
 * installments and messages from the calling screen named in Chamando. It then reads seller,
 * carrier, client address and company settings from the database and binds them to four report
 * layouts. All layouts share the same typed datasets, and each layout receives its text values as
 * report parameters. The flags duas_vias, uma_via, retrato_ and impressao_direta then pick one
 * layout and either send it to the configured printer or load it into the embedded viewer. Closing
 * the window closes and disposes all four layouts.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Data;
using System.Windows.Forms;
using padrao;
using System.Linq;
using CrystalDecisions.Windows.Forms;
using CrystalDecisions.CrystalReports.Engine;
using CrystalDecisions.Shared;
using System.Drawing.Printing;
using dataset;
using Mestre.classes;

namespace financeiro
{
    /// <summary>
    /// Window that hosts the order report viewer. All of its work runs in the Shown handler, so
    /// callers must set the constructor arguments, the public impressao_direta flag and any dataset
    /// content before the form is displayed.
    /// </summary>
    public class Fa_17_00 : Meus_Controles.Form_pai2
    {
        /// <summary>
        /// Every database read in this form goes through this helper, and each call here uses only
        /// Tables[0] of the result.
        /// </summary>
        private Mestre.classes.comandos_sql sql_ = new Mestre.classes.comandos_sql();
        /// <summary>
        /// Holds the client address rows, each with phone, e-mail, document and name, before they
        /// are merged into dts2.diversos_enderecos. Each load assigns a new query result to it
        /// instead of appending.
        /// </summary>
        private DataTable DadosCliente = new DataTable();

        /// <summary>
        /// Company id read from application settings at the start of ImprimirRelatorio. It filters
        /// almost every query and is compared with 239615 to choose the cf_codigo/NCM variant of
        /// the item column.
        /// </summary>
        private int Empresa;
        /// <summary>
        /// Owner of the addresses that are loaded. It comes from the calling screen, becomes
        /// Empresa if reading it throws, and stays 0 when Chamando names neither known screen.
        /// </summary>
        int idCliente;
        /// <summary>
        /// Name of the calling screen, set by the two-argument constructor. Only "Ge_23_00" and
        /// "Fa_10_10" select a data source; any other value leaves dts4 and dts3.mensagens holding
        /// only what was already in them.
        /// </summary>
        string Chamando;
        /// <summary>
        /// Holds caixa_movimento (installments with their payment-type description) and comissao
        /// (commissioned sellers), both refilled on each call.
        /// </summary>
        private dts1 dts1;
        /// <summary>
        /// Its diversos_enderecos table receives the client addresses and is the address source
        /// bound to every layout.
        /// </summary>
        private dts2 dts2;
        private Fa_17_05 Fa_17_051;
        string Vendedor_;
        /// <summary>
        /// All four layouts are created with the form and all receive parameters, but at most one
        /// is printed or shown. The final block of ImprimirRelatorio chooses DuasVias first, then
        /// UmaVia, then Retrato or Paisagem by retrato_.
        /// </summary>
        public Fa_17_01 rptPedidoRetrato = new Fa_17_01();
        public Fa_17_05 rptPedidoPaisagem = new Fa_17_05();
        public Fa_17_06 rptPedidoDuasVias = new Fa_17_06();
        public Fa_17_22 rptPedidoUmaVia = new Fa_17_22();


        /// <summary>
        /// Set from company parameter item 9 as the negation of its status column, so a false
        /// status turns on the multi-seller text built into Vendedor_.
        /// </summary>
        bool TemComissao = false;
        string vendedor_pedido = "";
        /// <summary>
        /// Defaults used when Chamando selects no source: portrait layout, values hidden, discounts
        /// suppressed. The Ge_23_00 and Fa_10_10 branches overwrite ocultaValores and
        /// suprimir_desconto.
        /// </summary>
        bool retrato_ = true;
        bool ocultaValores = true;
        bool suprimir_desconto = true;
        /// <summary>
        /// When true, the two-copy, portrait and landscape layouts go straight to the configured
        /// printer instead of the viewer. The single-copy layout ignores this flag.
        /// </summary>
        public bool impressao_direta = false;
        /// <summary>
        /// Printed freight mode. It keeps "Sem frete" when frete_por_conta holds a code other than
        /// 9, 0, 1 or 2, because the mapping chains end without a final else.
        /// </summary>
        string tipo_frete_ = "Sem frete";

        /// <summary>
        /// Sum of the desconto column over all order items, rounded to two decimals after each
        /// addition and sent as the valorDesconto parameter.
        /// </summary>
        double ValorDesconto = 0;
        /// <summary>
        /// Typed table for the item 9 company parameter; it is cleared and merged again on each
        /// call so that row 0 is always the current company's row.
        /// </summary>
        dts3.empresa_parametroDataTable dtTemComissao = new dts3.empresa_parametroDataTable();
        /// <summary>
        /// Currency label chosen from pedido.cambio. Only the label passed to the layouts matters;
        /// the field itself is not read afterward.
        /// </summary>
        string cambio = "";
        private CrystalReportViewer rptViewerPedido;
        /// <summary>
        /// dts3 supplies mensagens and empresa_parametro (item 34) and is public so its messages
        /// can be prepared outside this form. dts4 holds pedido, pedido_item and tabelasitens.
        /// </summary>
        public dts3 dts3;
        public dts4 dts4;
        /// <summary>
        /// Carrier document and name. It is filled only when the order has a positive
        /// transporte_id, and its row count sets the bool_transportadora parameter.
        /// </summary>
        DataTable dtTransp = new DataTable();
        private System.ComponentModel.IContainer components = null;

        /// <summary>
        /// Leaves Chamando null and retrato_ true, so ImprimirRelatorio works only from whatever
        /// dts4 and dts3 already contain.
        /// </summary>
        public Fa_17_00()
        {
            InitializeComponent();
        }

        /// <summary>
        /// Form is stored in Chamando and decides which screen supplies the data. retrato picks
        /// portrait over landscape when neither the two-copy nor the single-copy option is active.
        /// </summary>
        public Fa_17_00(string Form, bool retrato)
        {
            InitializeComponent();
            Chamando = Form;
            retrato_ = retrato;
        }

        /// <summary>
        /// Recebe o código de um CNPJ ou CPF e retorna-o formatado!
        /// </summary>
        /// <param name="tipo">1. cpf - 2. cnpj</param>
        public string CriaMascara(int tipo, string valor)
        {
            // Any tipo other than 1 takes the CNPJ path. Only an exact length is masked: an
            // 11-character CPF such as 12345678901 becomes 123.456.789-01, and a 14-character CNPJ
            // such as 12345678000199 becomes 12.345.678/0001-99. Any other length, including
            // already masked text, is returned unchanged, and a null valor throws at Length.
            if (tipo == 1)   
                if (valor.Length == 11)
                    return String.Format(@"{0}.{1}.{2}-{3}", valor.Substring(0, 3), valor.Substring(3,3), valor.Substring(6,3), valor.Substring(9,2));
                else
                    return valor;
            else  
                if (valor.Length == 14)
                    return String.Format(@"{0}.{1}.{2}/{3}-{4}", valor.Substring(0,2), valor.Substring(2,3),valor.Substring(5,3), valor.Substring(8,4),valor.Substring(12,2));
                else
                    return valor;
        }

        /// <summary>
        /// WinForms raises Shown once, on first display, so the report is built exactly once per
        /// window. Everything it reads must be ready before Show is called.
        /// </summary>
        public void Fa_17_00_Shown(object sender, EventArgs e)
        {
            ImprimirRelatorio();
        }

        private void Fa_17_00_FormClosed(object sender, FormClosedEventArgs e)
        {
            // Both orientation layouts are closed here, and the two-copy layout is always closed.
            rptPedidoRetrato.Close();
            rptPedidoRetrato.Dispose();

            rptPedidoPaisagem.Close();
            rptPedidoPaisagem.Dispose();

            rptPedidoDuasVias.Close();
            rptPedidoDuasVias.Dispose();
            // The single-copy layout is closed inside a try whose empty catch swallows any
            // exception, so a failure there does not stop the closing sequence.
            try
            {
                rptPedidoUmaVia.Close();
                rptPedidoUmaVia.Dispose();
            }
            catch
            {
                
            }
            MemoryManagement.FlushMemory();
        }

        /// <summary>
        /// Chama a rotina de impressão dos relatórios de pedidos de acordo com as configurações do programa
        /// </summary>
        public void ImprimirRelatorio()
        {
            // uma_via is always read from the Ge_23_00 screen's static instance, whatever Chamando
            // is. duas_vias is taken from that screen only in the Ge_23_00 branch, so a call from
            // Fa_10_10 never chooses the two-copy layout.
            bool uma_via = Ge_23_23.ge_23_00.uma_via;
            bool duas_vias = false;
            string texto_pedido = string.Empty;
            // Seller list text from the calling screen. It becomes vendedor_pedido only when
            // TemComissao is true.
            string lista_vendedores = "";

            Empresa = Mestre.Properties.Settings.Default.SettingEmpresa;

            //verifica se TEM COMISSAO
            dtTemComissao.Clear();
            // Row 0 is read right after the merge, so the method expects company parameter item 9
            // to exist for Empresa. Clearing first keeps rows from an earlier call from piling up.
            dtTemComissao.Merge(sql_.RetornaDataSet("SELECT *  FROM  empresa_parametro WHERE empresa_id=" + Empresa + "  AND  item=9").Tables[0]);
            TemComissao = !(bool)dtTemComissao.Rows[0]["status"];

            //----------------------------------------------
            //Menu chamando == Telas de Orçamento/Pedido/DAV
            //----------------------------------------------
            dts1.caixa_movimento.Clear();
            // caixa_movimento is cleared just above because both branches merge into it. This
            // branch copies the whole order dataset from the Ge_23_00 screen, then loads the
            // installments of the first order row, joined with their payment-type text and ordered
            // by type and installment.
            if (Chamando == "Ge_23_00")
            {
                duas_vias = Ge_23_23.ge_23_00.duas_vias;

                //pedidos
                dts4.Merge(Ge_23_23.ge_23_00.dts4); 
                
                //mensagens
                dts3.mensagens.Merge(Ge_23_23.ge_23_00.dts3.mensagens); 

                //Vendas (Forma de pagamento)
                dts1.caixa_movimento.Merge(sql_.RetornaDataSet(
                    @"SELECT       c.*,t.descricao AS forma_pagamento
                        FROM            caixa_movimento c, tabelasitens t
                        WHERE    c.pedido = " + dts4.pedido.Rows[0]["pedido"].ToString() + @" AND c.empresa_id = " + Empresa + @" AND t.tabela_id = 25 AND t.item = c.tipo AND c.pedido >0 
                        AND c.uso = 1 ORDER BY c.tipo,c.parcela ").Tables[0]);

                // The combo box Text is taken as shown, not its selected items, and is used only
                // when commissions are active.
                lista_vendedores = Ge_23_23.ge_23_00.cb_vendedores.Text;

                //oculta valor.
                ocultaValores = Ge_23_23.ge_23_00.ckOcultaValores.Checked;

                //Suprimir descontos em todos os pedidos.
                suprimir_desconto = !Ge_23_23.ge_23_00.ckMostrarDescImpPedido.Checked;

                // Maps frete_por_conta to the printed freight mode: 9 gives "Sem frete", 0 CIF, 1
                // FOB and 2 third parties. Convert.ToInt32 throws on DBNull, so the column must be
                // filled, and any other code keeps the previous label.
                if (Convert.ToInt32(dts4.pedido.Rows[0]["frete_por_conta"]) == 9)
                    tipo_frete_ = "Sem frete";
                else
                    if (Convert.ToInt32(dts4.pedido.Rows[0]["frete_por_conta"]) == 0)
                        tipo_frete_ = "Emitente(CIF)";
                    else
                        if (Convert.ToInt32(dts4.pedido.Rows[0]["frete_por_conta"]) == 1)
                            tipo_frete_ = "Destinatário/Remetente(FOB)";
                        else
                            if (Convert.ToInt32(dts4.pedido.Rows[0]["frete_por_conta"]) == 2)
                                tipo_frete_ = "Terceiros";
            }

            //-----------------------------------
            //Menu chamando == Tela de Vendas
            //-----------------------------------
            if (Chamando == "Fa_10_10")
            {
                // The sales screen supplies only messages and items directly. Its pedido table is
                // merged into a scratch table only to read the order number, and the order row
                // itself is reloaded from the database, filtered by company and uso = 1.
                dts3.mensagens.Merge(Fa_10_10.fa_10_10.dts3.mensagens);  //mensagens
                DataTable dt_Ped_temp = new DataTable();
                dt_Ped_temp.Merge(Fa_10_10.fa_10_10.dt_pedido);
                dts4.pedido_item.Merge(Fa_10_10.fa_10_10.dt_pedido_item); //itens do pedido

                //pedidos
                dts4.pedido.Clear();
                // dts4.pedido was cleared just above, so after this merge it holds only the
                // reloaded rows for that order number.
                dts4.pedido.Merge(sql_.RetornaDataSet(
                    @"SELECT       *
                        FROM           pedido
                        WHERE    pedido = " + dt_Ped_temp.Rows[0]["pedido"] + @" AND empresa_id = " + Empresa + @" AND uso =1").Tables[0]);

                //movimento_caixa - forma de parcelamento
                dts1.caixa_movimento.Merge(sql_.RetornaDataSet(
                    @"SELECT       c.*,t.descricao AS forma_pagamento
                        FROM            caixa_movimento c, tabelasitens t
                        WHERE    c.pedido = " + dts4.pedido.Rows[0]["pedido"].ToString() + @" AND c.empresa_id = " + Empresa + @" AND t.tabela_id = 25 AND t.item = c.tipo AND c.pedido >0 
                        AND c.uso = 1 ORDER BY c.tipo,c.parcela ").Tables[0]);

                // When the reload returns more than one row, only the last is deleted, and
                // AcceptChanges removes it for good. With three rows, two remain, and row 0 is the
                // one every later step reads.
                if (dts4.pedido.Rows.Count > 1)
                {
                    dts4.pedido.Rows[dts4.pedido.Rows.Count - 1].Delete();
                    dts4.pedido.AcceptChanges();
                }

                // Unlike the Ge_23_00 path, the seller list here is a plain field of the sales
                // screen rather than a control's text.
                lista_vendedores = Fa_10_10.fa_10_10.lista_vendedores;

                // The sales screen always prints values and always suppresses item discounts. In
                // the Ge_23_00 path both settings come from checkboxes.
                ocultaValores = false;
                suprimir_desconto = true;

                // Same freight-code mapping as in the Ge_23_00 branch, applied to the reloaded
                // order row.
                if (Convert.ToInt32(dts4.pedido.Rows[0]["frete_por_conta"]) == 9)
                    tipo_frete_ = "Sem frete";
                else
                    if (Convert.ToInt32(dts4.pedido.Rows[0]["frete_por_conta"]) == 0)
                        tipo_frete_ = "Emitente(CIF)";
                    else
                        if (Convert.ToInt32(dts4.pedido.Rows[0]["frete_por_conta"]) == 1)
                            tipo_frete_ = "Destinatário/Remetente(FOB)";
                        else
                            if (Convert.ToInt32(dts4.pedido.Rows[0]["frete_por_conta"]) == 2)
                                tipo_frete_ = "Terceiros"; 
            }

            // DBNull.ToString() returns an empty string, so a null transporte_id gives 0.
            // Otherwise the column must hold a boxed int, because the direct cast does not convert
            // other numeric types.
            int th_transportadora = 0;

            if (dts4.pedido.Rows.Count > 0)
            {
                if (String.IsNullOrEmpty(dts4.pedido.Rows[0]["transporte_id"].ToString()))
                    th_transportadora = 0; 
                else
                    th_transportadora = (int)dts4.pedido.Rows[0]["transporte_id"];
            }
            else
            {
                // Reached when the chosen source produced no order row. The window closes and the
                // method returns before any query that reads row 0 or any report binding.
                MessageBox.Show("Nenhum pedido a ser exibido!", "Atenção!", MessageBoxButtons.OK, MessageBoxIcon.Information);
                Close();
                return;
            }

             // Only a positive carrier id triggers the lookup. The query result replaces dtTransp,
             // and only its first row is used later.
             if (th_transportadora > 0)
             {
                dtTransp.Clear();
                dtTransp = sql_.RetornaDataSet("SELECT cgc_cic,nome FROM diversos WHERE record_id="+th_transportadora.ToString()).Tables[0];
            }                

            ValorDesconto = 0;

            //Total em desconto nos itens do pedido.
            for (int t = 0; t < dts4.pedido_item.Rows.Count; t++)
            {
                // Each desconto value must be a boxed double. The running total is rounded at
                // every step: discounts 1.5 and 2.257 give 1.5 first, then Round(3.757, 2) = 3.76.
                ValorDesconto = System.Math.Round((double)(ValorDesconto + (double)dts4.pedido_item.Rows[t]["desconto"]),2);
            }

            // Looks up the name of the order's main seller by tipo_cadastro 4 and the
            // pedido.vendedor number. Row 0 is read directly when TemComissao is false and once
            // per commission row otherwise, so a match is expected in those cases.
            DataTable dt_auxilio = sql_.RetornaDataSet(@"SELECT ec.empresa_id, d.nome FROM diversos d, empresa_clientes ec WHERE ec.cliente_id = d.record_id AND ec.empresa_id =" + Empresa + 
                    @" AND ec.tipo_cadastro = 4 AND ec.numero = " + dts4.pedido.Rows[0]["vendedor"]).Tables[0];

            // Without commissions the printed seller is just this main name. With commissions,
            // vendedor_pedido takes the calling screen's list and Vendedor_ collects the other
            // commissioned sellers.
            if (!TemComissao)
            {
                vendedor_pedido = dt_auxilio.Rows[0]["nome"].ToString();
            }
            else if(TemComissao)
            {
                // Seller registration types are scanned in order, 4 then 12. Each type that has
                // another seller adds one line to Vendedor_, headed by its tabelasitens
                // description from tabela_id 17.
                List<int> TiposVend = new List<int>();
                TiposVend.AddRange(new int[] { 4, 12 });

                vendedor_pedido = lista_vendedores;

                Vendedor_ = "";

                //tipos de cadastro possíveis para um vendedor
                for (int h = 0; h < TiposVend.Count; h++)
                {
                    // Length before this type is processed, so the text this type adds can be cut
                    // off again if it adds no name.
                    int inicioTipo = Vendedor_.Length;
                    dts4.tabelasitens.Clear();
                    dts4.tabelasitens.Merge(sql_.RetornaDataSet(@"SELECT * FROM tabelasitens t WHERE t.tabela_id = 17 and t.item = " + TiposVend[h] + @" ORDER BY t.descricao").Tables[0]);

                    dts1.comissao.Clear();
                    // Loads the distinct commission sellers of this order and type, with name and
                    // document. Repeated commission rows for the same seller collapse into one.
                    dts1.comissao.Merge(sql_.RetornaDataSet(@"SELECT DISTINCT c.vendedor, d.nome, ec.tipo_cadastro, d.cgc_cic, d.razao " +
                        @" FROM comissao c,diversos d, empresa_clientes ec" +
                        @" WHERE c.vendedor = ec.numero " +
                        @" AND d.record_id = ec.cliente_id " +
                        @" AND ec.empresa_id = c.empresa_id " +
                        @" AND c.empresa_id = " + Empresa +
                        @" AND c.pedido =  " + Convert.ToInt32(dts4.pedido.Rows[0]["pedido"]) +
                        @" AND ec.tipo_cadastro = " + TiposVend[h]).Tables[0]);

                    // The "description:" header is added as soon as any row exists, even if every
                    // row turns out to be the main seller.
                    if (dts1.comissao.Rows.Count > 0)
                    {
                        Vendedor_ = Vendedor_ + dts4.tabelasitens.Rows[0]["descricao"] + ":";
                    }

                    int somaRetirada = 0;

                    for (int i = 0; i <= dts1.comissao.Rows.Count - 1; i++)
                    {
                        // Leaves out the main seller, matched by trimmed name. With rows for the
                        // main seller and a second seller N2 under description D, Vendedor_ goes
                        // from "" to "D:N2; ".
                        if (dt_auxilio.Rows[0]["nome"].ToString().Trim() != dts1.comissao[i]["nome"].ToString().Trim())
                        {
                            Vendedor_ = Vendedor_ + dts1.comissao[i]["nome"].ToString().Trim() + "; ";
                            somaRetirada++;
                        }
                    }

                    if (dts1.comissao.Rows.Count > 0)
                    {
                        // Drops the trailing "; ", so the example becomes "D:N2". When no name was
                        // appended, this cuts the last two characters of the header instead, which
                        // the truncation below then discards.
                        Vendedor_ = Vendedor_.Substring(0, Vendedor_.Length - 2);
                    }

                    // Each type ends with a newline, giving one line per type in the vendedor
                    // parameter, for example "D:N2\n".
                    Vendedor_ += "\n";

                    // When no other seller was found for this type, only the text added for this
                    // type is removed; lines built for earlier types are kept.
                    if (somaRetirada == 0)
                    {
                        Vendedor_ = Vendedor_.Substring(0, inicioTipo);
                    }
                }
            }

            //-------------------
            //Dados do cliente
            //-------------------
            try
            {
                // The static screen instances are read inside a try, so any exception while
                // reading the client id falls back to Empresa as the address owner.
                if (Chamando == "Ge_23_00")
                {
                    idCliente = Ge_23_23.ge_23_00.Cliente_id;
                }

                if (Chamando == "Fa_10_10")
                {
                    idCliente = Fa_10_10.fa_10_10.cliente_id;
                }
            }
            catch
            {
                idCliente = Empresa;
            }

            // tipo_endereco 1 selects principal-address mode: all of the owner's addresses are
            // loaded, and the delivery address is later picked by tipo_endereco = 3. For owner 233
            // the addresses of Empresa are loaded instead. Any other value is treated as the
            // record_id of a specific delivery address.
            if (Convert.ToInt32(dts4.pedido.Rows[0]["tipo_endereco"]) == 1)
            {
                //cliente endereço principal
                DadosCliente = sql_.RetornaDataSet(@"SELECT de.record_id, de.tipo_endereco,de.numero_imovel, de.complemento, de.cep, de.endereco, de.cidade, de.bairro, de.estado,de.complemento, 
                        dc.descricao AS telefone_cliente, 
                        dc2.descricao AS email_cliente, 
                        d.cgc_cic , d.nome
                        FROM diversos_enderecos de,diversos_contatos dc, diversos_contatos dc2,diversos d
                        WHERE de.empresa_id = " + ((idCliente == 233) ? Empresa : idCliente) + @" AND dc.empresa_id =de.empresa_id
                        AND dc.local = 1
                        AND dc.tipo = 1
                        AND dc2.empresa_id = de.empresa_id
                        AND dc2.local = 1
                        AND dc2.tipo = 3
                        AND d.record_id = de.empresa_id").Tables[0]; //Entrega ou antender o pedido
            }
            else
            {
                DadosCliente.Rows.Clear();

                // Each address is joined with one tipo 1 and one tipo 3 contact at local 1. An
                // address therefore appears only when both contacts exist, and several matching
                // contacts repeat it. In this branch idCliente is used as is, with no swap for
                // 233.
                DadosCliente = sql_.RetornaDataSet(@"SELECT de.record_id, de.tipo_endereco,de.numero_imovel, de.complemento, de.cep, de.endereco, de.cidade, de.bairro, de.estado,de.complemento,
                        dc.descricao AS telefone_cliente,
                        dc2.descricao AS email_cliente,
                        d.cgc_cic , d.nome
                        FROM diversos_enderecos de,diversos_contatos dc, diversos_contatos dc2,diversos d
                        WHERE de.empresa_id = " + idCliente + @" AND dc.empresa_id =de.empresa_id
                        AND dc.local = 1
                        AND dc.tipo = 1
                        AND dc2.empresa_id = de.empresa_id
                        AND dc2.local = 1
                        AND dc2.tipo = 3
                        AND d.record_id = de.empresa_id").Tables[0]; //Próprio

                // Adds the chosen delivery address by its record_id. This query is not filtered by
                // idCliente, and preserveChanges true with MissingSchemaAction.Add merges its rows
                // next to the owner's rows loaded above.
                DadosCliente.Merge(sql_.RetornaDataSet(@"SELECT de.record_id, de.tipo_endereco,de.numero_imovel, de.complemento, de.cep, de.endereco, de.cidade, de.bairro, de.estado,de.complemento,
                        dc.descricao AS telefone_cliente,
                        dc2.descricao AS email_cliente,
                        d.cgc_cic , d.nome
                    FROM diversos_enderecos de,diversos_contatos dc, diversos_contatos dc2,diversos d
                    WHERE de.record_id = " + Convert.ToInt32(dts4.pedido.Rows[0]["tipo_endereco"]) + @" AND dc.empresa_id =de.empresa_id
                    AND dc.local = 1
                    AND dc.tipo = 1
                    AND dc2.empresa_id = de.empresa_id
                    AND dc2.local = 1
                    AND dc2.tipo = 3
                    AND d.record_id = de.empresa_id").Tables[0], true, MissingSchemaAction.Add); //Entrega
            }

            // For owner id 233, every loaded address row gets the fixed document "99999" and name
            // "CONSUMIDOR". These values then flow into the nome_cliente and cpf_cnpj_cliente
            // parameters.
            if (idCliente == 233)
            {
                for (int t = 0; t < DadosCliente.Rows.Count; t++)
                {
                    DadosCliente.Rows[t]["cgc_cic"] = "99999";
                    DadosCliente.Rows[t]["nome"] = "CONSUMIDOR";
                }
            }

            Mestre.classes.monta_nfe monta_nfe_ = new Mestre.classes.monta_nfe();
            // Both QR fields are built from the Base64 of "record_id|cliente_id" of the first
            // order row, for example "15|7" for record 15 and client 7. The two monta_nfe results
            // are written back into dts4.pedido, so layouts bound to that table can print them.
            dts4.Tables["pedido"].Rows[0]["qrcode"] = monta_nfe_.CriaQRCODEPedido(utilitarios.Base64Encode(dts4.Tables["pedido"].Rows[0]["record_id"]+"|"+dts4.Tables["pedido"].Rows[0]["cliente_id"]));
            dts4.Tables["pedido"].Rows[0]["qrcode_string"] = monta_nfe_.CriaQRCODEPedidoString(utilitarios.Base64Encode(dts4.Tables["pedido"].Rows[0]["record_id"]+"|"+dts4.Tables["pedido"].Rows[0]["cliente_id"]));

            // Constraint checks are turned off for all of dts2, and the address table's
            // constraints are removed before the merge, so the joined rows are not validated
            // against the typed schema. The rows are then found with Select, not by key.
            dts2.EnforceConstraints = false;
            dts2.diversos_enderecos.Constraints.Clear();
            dts2.diversos_enderecos.Merge(DadosCliente);

            DataRow[] drCliEndEntr = null;

            // Delivery rows: in principal mode, any address with tipo_endereco 3; otherwise, the
            // row whose record_id is the order's tipo_endereco. An empty result makes every
            // ...Entrega value below fall back to the principal address.
            if (Convert.ToInt32(dts4.pedido.Rows[0]["tipo_endereco"]) == 1)
            {
                drCliEndEntr = dts2.diversos_enderecos.Select("tipo_endereco = 3");
            }
            else
            {
                drCliEndEntr = dts2.diversos_enderecos.Select("record_id = " + Convert.ToInt32(dts4.pedido.Rows[0]["tipo_endereco"])); 
            }

            // Principal address rows (tipo_endereco 1). Name, document, e-mail, phone and every
            // ...Proprio value are taken from the first of them.
            DataRow[] drCliEnd = dts2.diversos_enderecos.Select("tipo_endereco = 1");

            if (drCliEnd.Length == 0)
            {
                // Without a principal address the window is closed. The rest of the method sits
                // inside the else, so no layout is bound, printed or shown.
                MessageBox.Show("Erro ao configurar o endereço!", "Atenção", MessageBoxButtons.OK, MessageBoxIcon.Warning);
                Close();
            }
            else
            {
                string nome_cli = drCliEnd[0]["nome"].ToString().Trim();
                string cpfcnpj_cli = drCliEnd[0]["cgc_cic"].ToString().Trim();
                string email_cli = drCliEnd[0]["email_cliente"].ToString().Trim();
                string telefone_cli = drCliEnd[0]["telefone_cliente"].ToString().Trim();

                // Delivery values are not trimmed, while the principal ones are. Count() here is
                // the LINQ extension on the row array.
                string enderecoEntrega = drCliEndEntr.Count() > 0 ? drCliEndEntr[0]["endereco"].ToString() : drCliEnd[0]["endereco"].ToString();
                string enderecoProprio = drCliEnd[0]["endereco"].ToString().Trim();

                string cepEntrega = drCliEndEntr.Count() > 0 ? drCliEndEntr[0]["cep"].ToString() : drCliEnd[0]["cep"].ToString();
                string cepProprio = drCliEnd[0]["cep"].ToString().Trim();

                string numeroImovelEntrega = drCliEndEntr.Count() > 0 ? drCliEndEntr[0]["numero_imovel"].ToString() : drCliEnd[0]["numero_imovel"].ToString();
                string numeroImovelProprio = drCliEnd[0]["numero_imovel"].ToString().Trim();

                string cidadeEntrega = drCliEndEntr.Count() > 0 ? drCliEndEntr[0]["cidade"].ToString() : drCliEnd[0]["cidade"].ToString();
                string cidadeProprio = drCliEnd[0]["cidade"].ToString().Trim();

                string bairroEntrega = drCliEndEntr.Count() > 0 ? drCliEndEntr[0]["bairro"].ToString() : drCliEnd[0]["bairro"].ToString();
                string bairroProprio = drCliEnd[0]["bairro"].ToString().Trim();

                string estadoEntrega = drCliEndEntr.Count() > 0 ? drCliEndEntr[0]["estado"].ToString() : drCliEnd[0]["estado"].ToString();
                string estadoProprio = drCliEnd[0]["estado"].ToString().Trim();

                string complementoEntrega = drCliEndEntr.Count() > 0 ? drCliEndEntr[0]["complemento"].ToString() : drCliEnd[0]["complemento"].ToString();
                string complementoProprio = drCliEnd[0]["complemento"].ToString().Trim();

                // duas_vias and retrato_ are independent, so both blocks may bind data even though
                // only one layout is output. For company 239615, each item's marca is overwritten
                // with cf_codigo in dts4 itself, so every layout bound to pedido_item sees the
                // replaced value.
                if (duas_vias)
                {  
                    if (Empresa == 239615)
                    {
                        for (int x = 0; x < dts4.Tables["pedido_item"].Rows.Count; x++)
                        {
                            dts4.Tables["pedido_item"].Rows[x]["marca"] = dts4.Tables["pedido_item"].Rows[x]["cf_codigo"];
                        }
                    }

                    // Each layout binds the same three tables. The two-copy layout feeds
                    // installments to two subreports, Fa_17_03 and Fa_17_066.
                    rptPedidoDuasVias.Database.Tables["diversos_enderecos"].SetDataSource(
                        dts2.Tables["diversos_enderecos"]);
                    rptPedidoDuasVias.Database.Tables["pedido_item"].SetDataSource(
                        dts4.Tables["pedido_item"]);
                    rptPedidoDuasVias.Database.Tables["pedido"].SetDataSource(
                        dts4.Tables["pedido"]);
                    rptPedidoDuasVias.OpenSubreport("Fa_17_03").Database.Tables["caixa_movimento"].SetDataSource(
                        dts1.Tables["caixa_movimento"]);
                    rptPedidoDuasVias.OpenSubreport("Fa_17_066").Database.Tables["caixa_movimento"].SetDataSource(
                        dts1.Tables["caixa_movimento"]);
                }

                // The single-copy block does no marca replacement of its own, and its installments
                // go to subreport Fa_17_23_1.
                if(uma_via)
                {
                    rptPedidoUmaVia.Database.Tables["diversos_enderecos"].SetDataSource(
                         dts2.Tables["diversos_enderecos"]);
                    rptPedidoUmaVia.Database.Tables["pedido_item"].SetDataSource(
                        dts4.Tables["pedido_item"]);
                    rptPedidoUmaVia.Database.Tables["pedido"].SetDataSource(
                        dts4.Tables["pedido"]);
                    rptPedidoUmaVia.OpenSubreport("Fa_17_23_1").Database.Tables["caixa_movimento"].SetDataSource(
                        dts1.Tables["caixa_movimento"]);
                }

                // Only one of portrait and landscape is bound, chosen by retrato_. Portrait uses
                // subreport Fa_17_03 and landscape uses Fa_17_06 for installments.
                if (retrato_)
                {
                    if (Empresa == 239615)
                    {
                        for (int x = 0; x < dts4.Tables["pedido_item"].Rows.Count; x++)
                        {
                            dts4.Tables["pedido_item"].Rows[x]["marca"] = dts4.Tables["pedido_item"].Rows[x]["cf_codigo"];
                        }
                    }

                    rptPedidoRetrato.Database.Tables["diversos_enderecos"].SetDataSource(
                        dts2.Tables["diversos_enderecos"]);
                    rptPedidoRetrato.Database.Tables["pedido_item"].SetDataSource(
                        dts4.Tables["pedido_item"]);
                    rptPedidoRetrato.Database.Tables["pedido"].SetDataSource(
                        dts4.Tables["pedido"]);
                    rptPedidoRetrato.OpenSubreport("Fa_17_03").Database.Tables["caixa_movimento"].SetDataSource(
                        dts1.Tables["caixa_movimento"]);
                }
                else
                {
                    rptPedidoPaisagem.Database.Tables["diversos_enderecos"].SetDataSource(
                        dts2.Tables["diversos_enderecos"]);
                    rptPedidoPaisagem.Database.Tables["pedido_item"].SetDataSource(
                        dts4.Tables["pedido_item"]);
                    rptPedidoPaisagem.Database.Tables["pedido"].SetDataSource(
                        dts4.Tables["pedido"]);
                    rptPedidoPaisagem.OpenSubreport("Fa_17_06").Database.Tables["caixa_movimento"].SetDataSource(
                        dts1.Tables["caixa_movimento"]);
                }

                //----------
                //Mensagens
                //----------
                if (dts3.mensagens.Rows.Count > 0)
                {
                    // The first message's descricao is split on '|' and then '^', and the text
                    // between the first '|' and the next '^' is used: "a|b^c" gives "b". The value
                    // needs at least one '|', or textom[1] is out of range.
                    string[] textom = dts3.mensagens.Rows[0]["descricao"].ToString().Split('|');
                    string[] saida3 = new string[200];

                    saida3 = textom[1].Split('^');

                    texto_pedido = saida3[0].ToString();
                }
                else
                {
                    // With no message rows, company parameter item 34 supplies the text. Split
                    // always returns at least one part, so the part before the first '|' is used,
                    // or the whole value if it has none. A missing parameter row gives a single
                    // space.
                    dts3.empresa_parametro.Clear();
                    dts3.empresa_parametro.Clear();
                    dts3.empresa_parametro.Merge(sql_.RetornaDataSet("SELECT *  FROM  empresa_parametro WHERE empresa_id=" + Empresa + "  AND  item=34").Tables[0]);

                    if (dts3.empresa_parametro.Rows.Count > 0)
                    {
                        String[] texto = dts3.empresa_parametro.Rows[0]["campo_string"].ToString().Split('|');

                        if (texto.Length > 0)
                        { 
                            texto_pedido = texto[0].ToString();            
                        }
                    }
                    else
                    {
                        texto_pedido = " ";
                    }
                }

                //-------------------------------
                //Parâmetros envidados para o relatório (Endereço - Entrega)
                //-------------------------------
                ParameterValues pc = new ParameterValues();

                //Endereço de Entrega para pedido.
                ParameterDiscreteValue edE = new ParameterDiscreteValue();
                // pc is reused for every parameter and never cleared. Each ApplyCurrentValues call
                // therefore receives the new value appended after all values added before it.
                edE.Value = enderecoEntrega;
                pc.Add(edE);

                // Delivery fields go only to the layouts that take them here. The two-copy layout
                // receives only the principal-address fields, and the single-copy layout gets some
                // delivery fields but not state or complement.
                rptPedidoRetrato.DataDefinition.ParameterFields["enderecoEntrega"].ApplyCurrentValues(pc);
                rptPedidoPaisagem.DataDefinition.ParameterFields["enderecoEntrega"].ApplyCurrentValues(pc);

                //Endereço do cadastro do cliente (tipo = 1)
                ParameterDiscreteValue edP = new ParameterDiscreteValue();
                edP.Value = enderecoProprio;
                pc.Add(edP);

                rptPedidoRetrato.DataDefinition.ParameterFields["enderecoProprio"].ApplyCurrentValues(pc);
                rptPedidoPaisagem.DataDefinition.ParameterFields["enderecoProprio"].ApplyCurrentValues(pc);
                rptPedidoDuasVias.DataDefinition.ParameterFields["enderecoProprio"].ApplyCurrentValues(pc);
                rptPedidoUmaVia.DataDefinition.ParameterFields["enderecoProprio"].ApplyCurrentValues(pc);

               

                //Número do Imóvel de Entrega para pedido.
                ParameterDiscreteValue niE = new ParameterDiscreteValue();
                niE.Value = numeroImovelEntrega;
                pc.Add(niE);

                rptPedidoRetrato.DataDefinition.ParameterFields["numeroImovelEntrega"].ApplyCurrentValues(pc);
                rptPedidoPaisagem.DataDefinition.ParameterFields["numeroImovelEntrega"].ApplyCurrentValues(pc);
                
                rptPedidoUmaVia.DataDefinition.ParameterFields["numeroImovelEntrega"].ApplyCurrentValues(pc);

                //Número do Imóvel do cadastro do cliente (tipo = 1)
                ParameterDiscreteValue niP = new ParameterDiscreteValue();
                niP.Value = numeroImovelProprio;
                pc.Add(niP);

                rptPedidoRetrato.DataDefinition.ParameterFields["numeroImovelProprio"].ApplyCurrentValues(pc);
                rptPedidoPaisagem.DataDefinition.ParameterFields["numeroImovelProprio"].ApplyCurrentValues(pc);
                rptPedidoDuasVias.DataDefinition.ParameterFields["numeroImovelProprio"].ApplyCurrentValues(pc);
                rptPedidoUmaVia.DataDefinition.ParameterFields["numeroImovelProprio"].ApplyCurrentValues(pc);           

                //CEP de Entrega para pedido.
                ParameterDiscreteValue ceE = new ParameterDiscreteValue();
                ceE.Value = cepEntrega;
                pc.Add(ceE);

                rptPedidoRetrato.DataDefinition.ParameterFields["cepEntrega"].ApplyCurrentValues(pc);
                rptPedidoPaisagem.DataDefinition.ParameterFields["cepEntrega"].ApplyCurrentValues(pc);
                rptPedidoUmaVia.DataDefinition.ParameterFields["cepEntrega"].ApplyCurrentValues(pc);

                //CEP do cadastro do cliente (tipo = 1)
                ParameterDiscreteValue ceP = new ParameterDiscreteValue();
                ceP.Value = cepProprio;
                pc.Add(ceP);

                rptPedidoRetrato.DataDefinition.ParameterFields["cepProprio"].ApplyCurrentValues(pc);
                rptPedidoPaisagem.DataDefinition.ParameterFields["cepProprio"].ApplyCurrentValues(pc);
                rptPedidoDuasVias.DataDefinition.ParameterFields["cepProprio"].ApplyCurrentValues(pc);
                rptPedidoUmaVia.DataDefinition.ParameterFields["cepProprio"].ApplyCurrentValues(pc);

                //Cidade de Entrega para pedido.
                ParameterDiscreteValue ciE = new ParameterDiscreteValue();
                ciE.Value = cidadeEntrega;
                pc.Add(ciE);

                rptPedidoRetrato.DataDefinition.ParameterFields["cidadeEntrega"].ApplyCurrentValues(pc);
                rptPedidoPaisagem.DataDefinition.ParameterFields["cidadeEntrega"].ApplyCurrentValues(pc);
                rptPedidoUmaVia.DataDefinition.ParameterFields["cidadeEntrega"].ApplyCurrentValues(pc);

                //Cidade do cadastro do cliente (tipo = 1)
                ParameterDiscreteValue ciP = new ParameterDiscreteValue();
                ciP.Value = cidadeProprio;
                pc.Add(ciP);

                // The layouts' parameter for the principal city is named cidadePropio, and that
                // exact name is used for all four layouts.
                rptPedidoRetrato.DataDefinition.ParameterFields["cidadePropio"].ApplyCurrentValues(pc);
                rptPedidoPaisagem.DataDefinition.ParameterFields["cidadePropio"].ApplyCurrentValues(pc);
                rptPedidoDuasVias.DataDefinition.ParameterFields["cidadePropio"].ApplyCurrentValues(pc);
                rptPedidoUmaVia.DataDefinition.ParameterFields["cidadePropio"].ApplyCurrentValues(pc);       

                //Bairro de Entrega para pedido.
                ParameterDiscreteValue bE = new ParameterDiscreteValue();
                bE.Value = bairroEntrega;
                pc.Add(bE);

                rptPedidoRetrato.DataDefinition.ParameterFields["bairroEntrega"].ApplyCurrentValues(pc);
                rptPedidoPaisagem.DataDefinition.ParameterFields["bairroEntrega"].ApplyCurrentValues(pc);
                rptPedidoUmaVia.DataDefinition.ParameterFields["bairroEntrega"].ApplyCurrentValues(pc);

                //Bairro do cadastro do cliente (tipo = 1)
                ParameterDiscreteValue bP = new ParameterDiscreteValue();
                bP.Value = bairroProprio;
                pc.Add(bP);

                rptPedidoRetrato.DataDefinition.ParameterFields["bairroProprio"].ApplyCurrentValues(pc);
                rptPedidoPaisagem.DataDefinition.ParameterFields["bairroProprio"].ApplyCurrentValues(pc);
                rptPedidoDuasVias.DataDefinition.ParameterFields["bairroProprio"].ApplyCurrentValues(pc);
                rptPedidoUmaVia.DataDefinition.ParameterFields["bairroProprio"].ApplyCurrentValues(pc);

                //Estado de Entrega para pedido.
                ParameterDiscreteValue eE = new ParameterDiscreteValue();
                eE.Value = estadoEntrega;
                pc.Add(eE);

                // Delivery state and delivery complement reach only the portrait and landscape
                // layouts.
                rptPedidoRetrato.DataDefinition.ParameterFields["estadoEntrega"].ApplyCurrentValues(pc);
                rptPedidoPaisagem.DataDefinition.ParameterFields["estadoEntrega"].ApplyCurrentValues(pc);

                //Estado do cadastro do cliente (tipo = 1)
                ParameterDiscreteValue eP = new ParameterDiscreteValue();
                eP.Value = estadoProprio;
                pc.Add(eP);

                rptPedidoRetrato.DataDefinition.ParameterFields["estadoProprio"].ApplyCurrentValues(pc);
                rptPedidoPaisagem.DataDefinition.ParameterFields["estadoProprio"].ApplyCurrentValues(pc);
                rptPedidoDuasVias.DataDefinition.ParameterFields["estadoProprio"].ApplyCurrentValues(pc);
                rptPedidoUmaVia.DataDefinition.ParameterFields["estadoProprio"].ApplyCurrentValues(pc);

                //Complemento de Entrega para pedido.
                ParameterDiscreteValue coE = new ParameterDiscreteValue();
                coE.Value = complementoEntrega;
                pc.Add(coE);

                rptPedidoRetrato.DataDefinition.ParameterFields["complementoEntrega"].ApplyCurrentValues(pc);
                rptPedidoPaisagem.DataDefinition.ParameterFields["complementoEntrega"].ApplyCurrentValues(pc);

                //Complemento do cadastro do cliente (tipo = 1)
                ParameterDiscreteValue coP = new ParameterDiscreteValue();
                coP.Value = complementoProprio;
                pc.Add(coP);

                rptPedidoRetrato.DataDefinition.ParameterFields["complementoProprio"].ApplyCurrentValues(pc);
                rptPedidoPaisagem.DataDefinition.ParameterFields["complementoProprio"].ApplyCurrentValues(pc);
                rptPedidoDuasVias.DataDefinition.ParameterFields["complementoProprio"].ApplyCurrentValues(pc);
                rptPedidoUmaVia.DataDefinition.ParameterFields["complementoProprio"].ApplyCurrentValues(pc);

                // Client name, document, e-mail and phone come from the first principal address
                // row. For owner 233 they are the fixed values set earlier.
                ParameterDiscreteValue cNome = new ParameterDiscreteValue();
                cNome.Value = nome_cli;
                pc.Add(cNome);

                rptPedidoRetrato.DataDefinition.ParameterFields["nome_cliente"].ApplyCurrentValues(pc);
                rptPedidoPaisagem.DataDefinition.ParameterFields["nome_cliente"].ApplyCurrentValues(pc);
                rptPedidoDuasVias.DataDefinition.ParameterFields["nome_cliente"].ApplyCurrentValues(pc);
                rptPedidoUmaVia.DataDefinition.ParameterFields["nome_cliente"].ApplyCurrentValues(pc);

                ParameterDiscreteValue cFis = new ParameterDiscreteValue();
                cFis.Value = cpfcnpj_cli;
                pc.Add(cFis);

                rptPedidoRetrato.DataDefinition.ParameterFields["cpf_cnpj_cliente"].ApplyCurrentValues(pc);
                rptPedidoPaisagem.DataDefinition.ParameterFields["cpf_cnpj_cliente"].ApplyCurrentValues(pc);
                rptPedidoDuasVias.DataDefinition.ParameterFields["cpf_cnpj_cliente"].ApplyCurrentValues(pc);
                rptPedidoUmaVia.DataDefinition.ParameterFields["cpf_cnpj_cliente"].ApplyCurrentValues(pc);

                ParameterDiscreteValue cEmai = new ParameterDiscreteValue();
                cEmai.Value = email_cli;
                pc.Add(cEmai);

                rptPedidoRetrato.DataDefinition.ParameterFields["email"].ApplyCurrentValues(pc);
                rptPedidoPaisagem.DataDefinition.ParameterFields["email"].ApplyCurrentValues(pc);
                rptPedidoDuasVias.DataDefinition.ParameterFields["email"].ApplyCurrentValues(pc);
                rptPedidoUmaVia.DataDefinition.ParameterFields["email"].ApplyCurrentValues(pc);

                ParameterDiscreteValue cTelef = new ParameterDiscreteValue();
                cTelef.Value = telefone_cli;
                pc.Add(cTelef);

                rptPedidoRetrato.DataDefinition.ParameterFields["telefone"].ApplyCurrentValues(pc);
                rptPedidoPaisagem.DataDefinition.ParameterFields["telefone"].ApplyCurrentValues(pc);
                rptPedidoDuasVias.DataDefinition.ParameterFields["telefone"].ApplyCurrentValues(pc);
                rptPedidoUmaVia.DataDefinition.ParameterFields["telefone"].ApplyCurrentValues(pc);

                ParameterDiscreteValue ve = new ParameterDiscreteValue();
                // Vendedor_ is still null when TemComissao is false, and a single space replaces
                // null or empty text.
                ve.Value = string.IsNullOrEmpty(Vendedor_) ? " " : Vendedor_;
                pc.Add(ve);

                rptPedidoRetrato.DataDefinition.ParameterFields["vendedor"].ApplyCurrentValues(pc);
                rptPedidoPaisagem.DataDefinition.ParameterFields["vendedor"].ApplyCurrentValues(pc);
                rptPedidoDuasVias.DataDefinition.ParameterFields["vendedor"].ApplyCurrentValues(pc);
                rptPedidoUmaVia.DataDefinition.ParameterFields["vendedor"].ApplyCurrentValues(pc);

                ParameterDiscreteValue vepe = new ParameterDiscreteValue();
                // Either the main seller's name or, with commissions, the calling screen's seller
                // list.
                vepe.Value = vendedor_pedido;
                pc.Add(vepe);

                rptPedidoRetrato.DataDefinition.ParameterFields["vendedor_pedido"].ApplyCurrentValues(pc);
                rptPedidoPaisagem.DataDefinition.ParameterFields["vendedor_pedido"].ApplyCurrentValues(pc);
                rptPedidoDuasVias.DataDefinition.ParameterFields["vendedor_pedido"].ApplyCurrentValues(pc);
                rptPedidoUmaVia.DataDefinition.ParameterFields["vendedor_pedido"].ApplyCurrentValues(pc);

                ParameterDiscreteValue txp = new ParameterDiscreteValue();
                // The message text resolved above: a single space when no message or parameter row
                // exists.
                txp.Value = texto_pedido;
                pc.Add(txp);

                rptPedidoRetrato.DataDefinition.ParameterFields["texto_pedido"].ApplyCurrentValues(pc);
                rptPedidoPaisagem.DataDefinition.ParameterFields["texto_pedido"].ApplyCurrentValues(pc);
                rptPedidoDuasVias.DataDefinition.ParameterFields["texto_pedido"].ApplyCurrentValues(pc);
                rptPedidoUmaVia.DataDefinition.ParameterFields["texto_pedido"].ApplyCurrentValues(pc);

                ParameterDiscreteValue val = new ParameterDiscreteValue();
                // Passed as a double, unlike the text parameters, and it is always the item total,
                // whatever suprimir_desconto says.
                val.Value = ValorDesconto;
                pc.Add(val);

                rptPedidoRetrato.DataDefinition.ParameterFields["valorDesconto"].ApplyCurrentValues(pc);
                rptPedidoPaisagem.DataDefinition.ParameterFields["valorDesconto"].ApplyCurrentValues(pc);
                rptPedidoDuasVias.DataDefinition.ParameterFields["valorDesconto"].ApplyCurrentValues(pc);
                rptPedidoUmaVia.DataDefinition.ParameterFields["valorDesconto"].ApplyCurrentValues(pc);

                ParameterDiscreteValue oculta_valor = new ParameterDiscreteValue();
                // From Ge_23_00 this follows ckOcultaValores, from Fa_10_10 it is always false,
                // and otherwise it keeps the default true.
                oculta_valor.Value = ocultaValores;
                pc.Add(oculta_valor);

                rptPedidoRetrato.DataDefinition.ParameterFields["oculta_valor"].ApplyCurrentValues(pc);
                rptPedidoPaisagem.DataDefinition.ParameterFields["oculta_valor"].ApplyCurrentValues(pc);
                rptPedidoDuasVias.DataDefinition.ParameterFields["oculta_valor"].ApplyCurrentValues(pc);
                rptPedidoUmaVia.DataDefinition.ParameterFields["oculta_valor"].ApplyCurrentValues(pc);

                ParameterDiscreteValue suprimir_descontos_itens = new ParameterDiscreteValue();
                suprimir_descontos_itens.Value = suprimir_desconto;
                pc.Add(suprimir_descontos_itens);

                // Discount suppression is applied only to the portrait and landscape layouts.
                rptPedidoRetrato.DataDefinition.ParameterFields["suprimir_desconto"].ApplyCurrentValues(pc);
                rptPedidoPaisagem.DataDefinition.ParameterFields["suprimir_desconto"].ApplyCurrentValues(pc);
                
                try
                {
                    ParameterDiscreteValue suprimir_imposto = new ParameterDiscreteValue();

                    // Company 239615 gets the label "NCM" for the column that carries cf_codigo,
                    // and all others get "Marca". All three calls share one try, so an exception
                    // from one layout skips the rest of this block and is swallowed.
                    if (Empresa == 239615)
                    {
                        suprimir_imposto.Value = "NCM";
                    }
                    else
                    {
                        suprimir_imposto.Value = "Marca";
                    }
                    pc.Add(suprimir_imposto);

                    rptPedidoDuasVias.DataDefinition.ParameterFields["marca_ncm"].ApplyCurrentValues(pc);
                    rptPedidoRetrato.DataDefinition.ParameterFields["marca_ncm"].ApplyCurrentValues(pc);
                    rptPedidoUmaVia.DataDefinition.ParameterFields["marca_ncm"].ApplyCurrentValues(pc);
                }
                catch (Exception) { }

                //Relatórios de pedido.
                if (Chamando == "Ge_23_00")
                {
                    // From Ge_23_00, the freight value is the text box content and goes to all
                    // four layouts. From Fa_10_10, the label text is used and the single-copy
                    // layout receives neither freight parameter. With any other Chamando, no
                    // freight parameter is set.
                    ParameterDiscreteValue frete = new ParameterDiscreteValue();
                    frete.Value = Ge_23_23.ge_23_00.txtFrete.Text;
                    pc.Add(frete);

                    rptPedidoRetrato.DataDefinition.ParameterFields["frete"].ApplyCurrentValues(pc);
                    rptPedidoPaisagem.DataDefinition.ParameterFields["frete"].ApplyCurrentValues(pc);
                    rptPedidoDuasVias.DataDefinition.ParameterFields["frete"].ApplyCurrentValues(pc);
                    rptPedidoUmaVia.DataDefinition.ParameterFields["frete"].ApplyCurrentValues(pc);

                    ParameterDiscreteValue tipo_frete = new ParameterDiscreteValue();
                    tipo_frete.Value = tipo_frete_;
                    pc.Add(tipo_frete);

                    rptPedidoRetrato.DataDefinition.ParameterFields["tipo_frete"].ApplyCurrentValues(pc);
                    rptPedidoPaisagem.DataDefinition.ParameterFields["tipo_frete"].ApplyCurrentValues(pc);
                    rptPedidoDuasVias.DataDefinition.ParameterFields["tipo_frete"].ApplyCurrentValues(pc);
                    rptPedidoUmaVia.DataDefinition.ParameterFields["tipo_frete"].ApplyCurrentValues(pc);
                }
                else if (Chamando == "Fa_10_10")
                {
                    ParameterDiscreteValue frete = new ParameterDiscreteValue();
                    frete.Value = Fa_10_10.fa_10_10.lblFrete.Text;
                    pc.Add(frete);

                    rptPedidoRetrato.DataDefinition.ParameterFields["frete"].ApplyCurrentValues(pc);
                    rptPedidoPaisagem.DataDefinition.ParameterFields["frete"].ApplyCurrentValues(pc);
                    rptPedidoDuasVias.DataDefinition.ParameterFields["frete"].ApplyCurrentValues(pc);

                    ParameterDiscreteValue tipo_frete = new ParameterDiscreteValue();
                    tipo_frete.Value = tipo_frete_;
                    pc.Add(tipo_frete);

                    rptPedidoRetrato.DataDefinition.ParameterFields["tipo_frete"].ApplyCurrentValues(pc);
                    rptPedidoPaisagem.DataDefinition.ParameterFields["tipo_frete"].ApplyCurrentValues(pc);
                    rptPedidoDuasVias.DataDefinition.ParameterFields["tipo_frete"].ApplyCurrentValues(pc);
                }

                // True when a carrier row was found. Together with the carrier text it goes only
                // to the portrait and landscape layouts.
                ParameterDiscreteValue transportadora_Sim_Nao = new ParameterDiscreteValue();
                transportadora_Sim_Nao.Value = dtTransp.Rows.Count > 0 ? true : false ;
                pc.Add(transportadora_Sim_Nao);

                rptPedidoRetrato.DataDefinition.ParameterFields["bool_transportadora"].ApplyCurrentValues(pc);
                rptPedidoPaisagem.DataDefinition.ParameterFields["bool_transportadora"].ApplyCurrentValues(pc);

                ParameterDiscreteValue transportadora = new ParameterDiscreteValue();
                // Formatted as "cgc_cic - nome": a carrier with document D and name N gives "D -
                // N", and no carrier gives an empty string.
                transportadora.Value = dtTransp.Rows.Count > 0 ? (dtTransp.Rows[0]["cgc_cic"].ToString()+" - "+dtTransp.Rows[0]["nome"].ToString()) : "";
                pc.Add(transportadora);

                rptPedidoRetrato.DataDefinition.ParameterFields["transportadora"].ApplyCurrentValues(pc);
                rptPedidoPaisagem.DataDefinition.ParameterFields["transportadora"].ApplyCurrentValues(pc);


                //financeiro                   
                if (Chamando == "Ge_23_00")

                {
                    
                    // From Ge_23_00, taxes are shown when ckImpostos is checked, and the IPI, ICMS
                    // and ST totals come from that screen's Calcular_Impostos results. The
                    // single-copy layout gets ST here and IPI and ICMS further down.
                    rptPedidoRetrato.DataDefinition.ParameterFields["suprimir_imposto"].ApplyCurrentValues(CrystalFuncoes.DefinirParametros(!Ge_23_23.ge_23_00.ckImpostos.Checked));
                    rptPedidoPaisagem.DataDefinition.ParameterFields["suprimir_imposto"].ApplyCurrentValues(CrystalFuncoes.DefinirParametros(!Ge_23_23.ge_23_00.ckImpostos.Checked));
                    rptPedidoDuasVias.DataDefinition.ParameterFields["suprimir_imposto"].ApplyCurrentValues(CrystalFuncoes.DefinirParametros(!Ge_23_23.ge_23_00.ckImpostos.Checked));
                    rptPedidoUmaVia.DataDefinition.ParameterFields["suprimir_imposto"].ApplyCurrentValues(CrystalFuncoes.DefinirParametros(!Ge_23_23.ge_23_00.ckImpostos.Checked));

                    //retorna calculo do imposto - vendas
                    rptPedidoRetrato.DataDefinition.ParameterFields["ipi"].ApplyCurrentValues(CrystalFuncoes.DefinirParametros(Ge_23_23.ge_23_00.Calcular_Impostos.total_ipi_cabeca));
                    rptPedidoRetrato.DataDefinition.ParameterFields["icms"].ApplyCurrentValues(CrystalFuncoes.DefinirParametros(Ge_23_23.ge_23_00.Calcular_Impostos.V_Icms_cabeca));
                    rptPedidoRetrato.DataDefinition.ParameterFields["st"].ApplyCurrentValues(CrystalFuncoes.DefinirParametros(Ge_23_23.ge_23_00.Calcular_Impostos.V_Icms_s_cabeca));
                    rptPedidoUmaVia.DataDefinition.ParameterFields["st"].ApplyCurrentValues(CrystalFuncoes.DefinirParametros(Ge_23_23.ge_23_00.Calcular_Impostos.V_Icms_s_cabeca));
                    
                    //descrição da moeda em cima do valor
                    if (!String.IsNullOrEmpty(dts4.pedido.Rows[0]["cambio"].ToString()))
                    {

                        // The switch on the boxed column uses constant patterns, so a code matches
                        // only when the value is boxed as int. Codes 1 to 7 map to currency labels
                        // for portrait and landscape, and any other code leaves cotacao unset.
                        switch (dts4.pedido.Rows[0]["cambio"])
                        {
                            case 1:
                                cambio = "REAL(R$)";
                                rptPedidoRetrato.DataDefinition.ParameterFields["cotacao"].ApplyCurrentValues(CrystalFuncoes.DefinirParametros(cambio));
                                rptPedidoPaisagem.DataDefinition.ParameterFields["cotacao"].ApplyCurrentValues(CrystalFuncoes.DefinirParametros(cambio));
                                break;
                            case 2:
                                cambio = "DÓLAR(US$)";
                                rptPedidoRetrato.DataDefinition.ParameterFields["cotacao"].ApplyCurrentValues(CrystalFuncoes.DefinirParametros(cambio));
                                rptPedidoPaisagem.DataDefinition.ParameterFields["cotacao"].ApplyCurrentValues(CrystalFuncoes.DefinirParametros(cambio));
                                break;
                            case 3:
                                cambio = "EURO(€)";
                                rptPedidoRetrato.DataDefinition.ParameterFields["cotacao"].ApplyCurrentValues(CrystalFuncoes.DefinirParametros(cambio));
                                rptPedidoPaisagem.DataDefinition.ParameterFields["cotacao"].ApplyCurrentValues(CrystalFuncoes.DefinirParametros(cambio));
                                break;
                            case 4:
                                cambio = "GUARANI(₲)";
                                rptPedidoRetrato.DataDefinition.ParameterFields["cotacao"].ApplyCurrentValues(CrystalFuncoes.DefinirParametros(cambio));
                                rptPedidoPaisagem.DataDefinition.ParameterFields["cotacao"].ApplyCurrentValues(CrystalFuncoes.DefinirParametros(cambio));
                                break;
                            case 5:
                                cambio = "PESO ARGENTINA($)";
                                rptPedidoRetrato.DataDefinition.ParameterFields["cotacao"].ApplyCurrentValues(CrystalFuncoes.DefinirParametros(cambio));
                                rptPedidoPaisagem.DataDefinition.ParameterFields["cotacao"].ApplyCurrentValues(CrystalFuncoes.DefinirParametros(cambio));
                                break;
                            case 6:
                                cambio = "PESO CHILE($)";
                                rptPedidoRetrato.DataDefinition.ParameterFields["cotacao"].ApplyCurrentValues(CrystalFuncoes.DefinirParametros(cambio));
                                rptPedidoPaisagem.DataDefinition.ParameterFields["cotacao"].ApplyCurrentValues(CrystalFuncoes.DefinirParametros(cambio));
                                break;
                            case 7:
                                cambio = "LIBRA REINO UNIDO(£)";
                                rptPedidoRetrato.DataDefinition.ParameterFields["cotacao"].ApplyCurrentValues(CrystalFuncoes.DefinirParametros(cambio));
                                rptPedidoPaisagem.DataDefinition.ParameterFields["cotacao"].ApplyCurrentValues(CrystalFuncoes.DefinirParametros(cambio));
                                break;
                        }
                    }
                    else
                    {
                        try
                        { 
                            cambio = "REAL(R$)";
                            // With no cambio value, only the portrait layout gets "0,00" as
                            // cotacao, inside a try whose failure is ignored. The cambio field is
                            // set but not passed on.
                            rptPedidoRetrato.DataDefinition.ParameterFields["cotacao"].ApplyCurrentValues(CrystalFuncoes.DefinirParametros("0,00"));
                        }
                        catch { }
                       
                    }
                    
                    //itens
                    rptPedidoPaisagem.DataDefinition.ParameterFields["ipi"].ApplyCurrentValues(CrystalFuncoes.DefinirParametros(Ge_23_23.ge_23_00.Calcular_Impostos.total_ipi_cabeca));
                    // Landscape and two-copy receive the same three totals as portrait. The
                    // single-copy layout gets ST a second time and then IPI and ICMS.
                    rptPedidoPaisagem.DataDefinition.ParameterFields["icms"].ApplyCurrentValues(CrystalFuncoes.DefinirParametros(Ge_23_23.ge_23_00.Calcular_Impostos.V_Icms_cabeca));
                    rptPedidoPaisagem.DataDefinition.ParameterFields["st"].ApplyCurrentValues(CrystalFuncoes.DefinirParametros(Ge_23_23.ge_23_00.Calcular_Impostos.V_Icms_s_cabeca));

                    rptPedidoUmaVia.DataDefinition.ParameterFields["st"].ApplyCurrentValues(CrystalFuncoes.DefinirParametros(Ge_23_23.ge_23_00.Calcular_Impostos.V_Icms_s_cabeca));

                    rptPedidoDuasVias.DataDefinition.ParameterFields["ipi"].ApplyCurrentValues(CrystalFuncoes.DefinirParametros(Ge_23_23.ge_23_00.Calcular_Impostos.total_ipi_cabeca));
                    rptPedidoDuasVias.DataDefinition.ParameterFields["icms"].ApplyCurrentValues(CrystalFuncoes.DefinirParametros(Ge_23_23.ge_23_00.Calcular_Impostos.V_Icms_cabeca));
                    rptPedidoDuasVias.DataDefinition.ParameterFields["st"].ApplyCurrentValues(CrystalFuncoes.DefinirParametros(Ge_23_23.ge_23_00.Calcular_Impostos.V_Icms_s_cabeca));

                    rptPedidoUmaVia.DataDefinition.ParameterFields["ipi"].ApplyCurrentValues(CrystalFuncoes.DefinirParametros(Ge_23_23.ge_23_00.Calcular_Impostos.total_ipi_cabeca));
                    rptPedidoUmaVia.DataDefinition.ParameterFields["icms"].ApplyCurrentValues(CrystalFuncoes.DefinirParametros(Ge_23_23.ge_23_00.Calcular_Impostos.V_Icms_cabeca));
                }
                else
                {
                    try
                    {
                        // From any other screen, the tax settings of the Ge_23_00 screen are
                        // reused only when it holds the same order number. Otherwise an exception
                        // is thrown to reach the catch, which also handles any failure while
                        // reading that screen.
                        if (Ge_23_23.ge_23_00.dts4.pedido.Rows.Count > 0)
                        {
                            // Both order numbers are unboxed directly, so each pedido column must
                            // hold a boxed int for the comparison to succeed.
                            if ((int)dts4.pedido.Rows[0]["pedido"] == (int)Ge_23_23.ge_23_00.dts4.pedido.Rows[0]["pedido"])
                            {
                                rptPedidoRetrato.DataDefinition.ParameterFields["suprimir_imposto"].ApplyCurrentValues(CrystalFuncoes.DefinirParametros(!Ge_23_23.ge_23_00.ckImpostos.Checked));
                                rptPedidoPaisagem.DataDefinition.ParameterFields["suprimir_imposto"].ApplyCurrentValues(CrystalFuncoes.DefinirParametros(!Ge_23_23.ge_23_00.ckImpostos.Checked));
                                rptPedidoDuasVias.DataDefinition.ParameterFields["suprimir_imposto"].ApplyCurrentValues(CrystalFuncoes.DefinirParametros(!Ge_23_23.ge_23_00.ckImpostos.Checked));
                                rptPedidoUmaVia.DataDefinition.ParameterFields["suprimir_imposto"].ApplyCurrentValues(CrystalFuncoes.DefinirParametros(!Ge_23_23.ge_23_00.ckImpostos.Checked));

                                //retorna calculo do imposto - vendas
                                rptPedidoRetrato.DataDefinition.ParameterFields["ipi"].ApplyCurrentValues(CrystalFuncoes.DefinirParametros(Ge_23_23.ge_23_00.Calcular_Impostos.total_ipi_cabeca));
                                rptPedidoRetrato.DataDefinition.ParameterFields["icms"].ApplyCurrentValues(CrystalFuncoes.DefinirParametros(Ge_23_23.ge_23_00.Calcular_Impostos.V_Icms_cabeca));
                                rptPedidoRetrato.DataDefinition.ParameterFields["st"].ApplyCurrentValues(CrystalFuncoes.DefinirParametros(Ge_23_23.ge_23_00.Calcular_Impostos.V_Icms_s_cabeca));
                                rptPedidoUmaVia.DataDefinition.ParameterFields["st"].ApplyCurrentValues(CrystalFuncoes.DefinirParametros(Ge_23_23.ge_23_00.Calcular_Impostos.V_Icms_s_cabeca));

                                //descrição da moeda em cima do valor
                                if (!String.IsNullOrEmpty(dts4.pedido.Rows[0]["cambio"].ToString()))
                                {
                                    switch (dts4.pedido.Rows[0]["cambio"])
                                    {
                                        case 1:
                                            cambio = "REAL(R$)";
                                            rptPedidoRetrato.DataDefinition.ParameterFields["cotacao"].ApplyCurrentValues(CrystalFuncoes.DefinirParametros(cambio));
                                            rptPedidoPaisagem.DataDefinition.ParameterFields["cotacao"].ApplyCurrentValues(CrystalFuncoes.DefinirParametros(cambio));
                                            break;
                                        case 2:
                                            cambio = "DÓLAR(US$)";
                                            rptPedidoRetrato.DataDefinition.ParameterFields["cotacao"].ApplyCurrentValues(CrystalFuncoes.DefinirParametros(cambio));
                                            rptPedidoPaisagem.DataDefinition.ParameterFields["cotacao"].ApplyCurrentValues(CrystalFuncoes.DefinirParametros(cambio));
                                            break;
                                        case 3:
                                            cambio = "EURO(€)";
                                            rptPedidoRetrato.DataDefinition.ParameterFields["cotacao"].ApplyCurrentValues(CrystalFuncoes.DefinirParametros(cambio));
                                            rptPedidoPaisagem.DataDefinition.ParameterFields["cotacao"].ApplyCurrentValues(CrystalFuncoes.DefinirParametros(cambio));
                                            break;
                                        case 4:
                                            cambio = "GUARANI(₲)";
                                            rptPedidoRetrato.DataDefinition.ParameterFields["cotacao"].ApplyCurrentValues(CrystalFuncoes.DefinirParametros(cambio));
                                            rptPedidoPaisagem.DataDefinition.ParameterFields["cotacao"].ApplyCurrentValues(CrystalFuncoes.DefinirParametros(cambio));
                                            break;
                                        case 5:
                                            cambio = "PESO ARGENTINA($)";
                                            rptPedidoRetrato.DataDefinition.ParameterFields["cotacao"].ApplyCurrentValues(CrystalFuncoes.DefinirParametros(cambio));
                                            rptPedidoPaisagem.DataDefinition.ParameterFields["cotacao"].ApplyCurrentValues(CrystalFuncoes.DefinirParametros(cambio));
                                            break;
                                        case 6:
                                            cambio = "PESO CHILE($)";
                                            rptPedidoRetrato.DataDefinition.ParameterFields["cotacao"].ApplyCurrentValues(CrystalFuncoes.DefinirParametros(cambio));
                                            rptPedidoPaisagem.DataDefinition.ParameterFields["cotacao"].ApplyCurrentValues(CrystalFuncoes.DefinirParametros(cambio));
                                            break;
                                        case 7:
                                            cambio = "LIBRA REINO UNIDO(£)";
                                            rptPedidoRetrato.DataDefinition.ParameterFields["cotacao"].ApplyCurrentValues(CrystalFuncoes.DefinirParametros(cambio));
                                            rptPedidoPaisagem.DataDefinition.ParameterFields["cotacao"].ApplyCurrentValues(CrystalFuncoes.DefinirParametros(cambio));
                                            break;
                                    }
                                }
                                rptPedidoPaisagem.DataDefinition.ParameterFields["ipi"].ApplyCurrentValues(CrystalFuncoes.DefinirParametros(Ge_23_23.ge_23_00.Calcular_Impostos.total_ipi_cabeca));
                                rptPedidoPaisagem.DataDefinition.ParameterFields["icms"].ApplyCurrentValues(CrystalFuncoes.DefinirParametros(Ge_23_23.ge_23_00.Calcular_Impostos.V_Icms_cabeca));
                                rptPedidoPaisagem.DataDefinition.ParameterFields["st"].ApplyCurrentValues(CrystalFuncoes.DefinirParametros(Ge_23_23.ge_23_00.Calcular_Impostos.V_Icms_s_cabeca));

                                rptPedidoDuasVias.DataDefinition.ParameterFields["ipi"].ApplyCurrentValues(CrystalFuncoes.DefinirParametros(Ge_23_23.ge_23_00.Calcular_Impostos.total_ipi_cabeca));
                                rptPedidoDuasVias.DataDefinition.ParameterFields["icms"].ApplyCurrentValues(CrystalFuncoes.DefinirParametros(Ge_23_23.ge_23_00.Calcular_Impostos.V_Icms_cabeca));
                                rptPedidoDuasVias.DataDefinition.ParameterFields["st"].ApplyCurrentValues(CrystalFuncoes.DefinirParametros(Ge_23_23.ge_23_00.Calcular_Impostos.V_Icms_s_cabeca));

                                rptPedidoUmaVia.DataDefinition.ParameterFields["st"].ApplyCurrentValues(CrystalFuncoes.DefinirParametros(Ge_23_23.ge_23_00.Calcular_Impostos.V_Icms_s_cabeca));
                                rptPedidoUmaVia.DataDefinition.ParameterFields["ipi"].ApplyCurrentValues(CrystalFuncoes.DefinirParametros(Ge_23_23.ge_23_00.Calcular_Impostos.total_ipi_cabeca));
                                rptPedidoUmaVia.DataDefinition.ParameterFields["icms"].ApplyCurrentValues(CrystalFuncoes.DefinirParametros(Ge_23_23.ge_23_00.Calcular_Impostos.V_Icms_cabeca));
                            }
                            else
                            {
                                // Thrown only to leave the try, so that the catch below applies
                                // the no-tax defaults.
                                throw new Exception();
                            }
                        }
                        else
                        {
                            throw new Exception();
                        }
                    }
                    catch
                    {
                        // Fallback: taxes are hidden on all four layouts and IPI, ICMS and ST are
                        // all zero. The currency label is still chosen from the order's cambio,
                        // again only for codes 1 to 7 boxed as int.
                        rptPedidoRetrato.DataDefinition.ParameterFields["suprimir_imposto"].ApplyCurrentValues(CrystalFuncoes.DefinirParametros(true));
                        rptPedidoPaisagem.DataDefinition.ParameterFields["suprimir_imposto"].ApplyCurrentValues(CrystalFuncoes.DefinirParametros(true));
                        rptPedidoDuasVias.DataDefinition.ParameterFields["suprimir_imposto"].ApplyCurrentValues(CrystalFuncoes.DefinirParametros(true));
                        rptPedidoUmaVia.DataDefinition.ParameterFields["suprimir_imposto"].ApplyCurrentValues(CrystalFuncoes.DefinirParametros(true));

                        //retorna calculo do imposto - vendas
                        rptPedidoRetrato.DataDefinition.ParameterFields["ipi"].ApplyCurrentValues(CrystalFuncoes.DefinirParametros(0));
                        rptPedidoRetrato.DataDefinition.ParameterFields["icms"].ApplyCurrentValues(CrystalFuncoes.DefinirParametros(0));
                        rptPedidoRetrato.DataDefinition.ParameterFields["st"].ApplyCurrentValues(CrystalFuncoes.DefinirParametros(0));
                        rptPedidoPaisagem.DataDefinition.ParameterFields["ipi"].ApplyCurrentValues(CrystalFuncoes.DefinirParametros(0));
                        rptPedidoPaisagem.DataDefinition.ParameterFields["icms"].ApplyCurrentValues(CrystalFuncoes.DefinirParametros(0));
                        rptPedidoPaisagem.DataDefinition.ParameterFields["st"].ApplyCurrentValues(CrystalFuncoes.DefinirParametros(0));
                        rptPedidoDuasVias.DataDefinition.ParameterFields["ipi"].ApplyCurrentValues(CrystalFuncoes.DefinirParametros(0));
                        rptPedidoDuasVias.DataDefinition.ParameterFields["icms"].ApplyCurrentValues(CrystalFuncoes.DefinirParametros(0));
                        rptPedidoDuasVias.DataDefinition.ParameterFields["st"].ApplyCurrentValues(CrystalFuncoes.DefinirParametros(0));
                        rptPedidoUmaVia.DataDefinition.ParameterFields["ipi"].ApplyCurrentValues(CrystalFuncoes.DefinirParametros(0));
                        rptPedidoUmaVia.DataDefinition.ParameterFields["icms"].ApplyCurrentValues(CrystalFuncoes.DefinirParametros(0));
                        rptPedidoUmaVia.DataDefinition.ParameterFields["st"].ApplyCurrentValues(CrystalFuncoes.DefinirParametros(0));

                        //descrição da moeda em cima do valor
                        if (!String.IsNullOrEmpty(dts4.pedido.Rows[0]["cambio"].ToString()))
                        {
                            switch (dts4.pedido.Rows[0]["cambio"])
                            {
                                case 1:
                                    cambio = "REAL(R$)";
                                    rptPedidoRetrato.DataDefinition.ParameterFields["cotacao"].ApplyCurrentValues(CrystalFuncoes.DefinirParametros(cambio));
                                    rptPedidoPaisagem.DataDefinition.ParameterFields["cotacao"].ApplyCurrentValues(CrystalFuncoes.DefinirParametros(cambio));
                                    break;
                                case 2:
                                    cambio = "DÓLAR(US$)";
                                    rptPedidoRetrato.DataDefinition.ParameterFields["cotacao"].ApplyCurrentValues(CrystalFuncoes.DefinirParametros(cambio));
                                    rptPedidoPaisagem.DataDefinition.ParameterFields["cotacao"].ApplyCurrentValues(CrystalFuncoes.DefinirParametros(cambio));
                                    break;
                                case 3:
                                    cambio = "EURO(€)";
                                    rptPedidoRetrato.DataDefinition.ParameterFields["cotacao"].ApplyCurrentValues(CrystalFuncoes.DefinirParametros(cambio));
                                    rptPedidoPaisagem.DataDefinition.ParameterFields["cotacao"].ApplyCurrentValues(CrystalFuncoes.DefinirParametros(cambio));
                                    break;
                                case 4:
                                    cambio = "GUARANI(₲)";
                                    rptPedidoRetrato.DataDefinition.ParameterFields["cotacao"].ApplyCurrentValues(CrystalFuncoes.DefinirParametros(cambio));
                                    rptPedidoPaisagem.DataDefinition.ParameterFields["cotacao"].ApplyCurrentValues(CrystalFuncoes.DefinirParametros(cambio));
                                    break;
                                case 5:
                                    cambio = "PESO ARGENTINA($)";
                                    rptPedidoRetrato.DataDefinition.ParameterFields["cotacao"].ApplyCurrentValues(CrystalFuncoes.DefinirParametros(cambio));
                                    rptPedidoPaisagem.DataDefinition.ParameterFields["cotacao"].ApplyCurrentValues(CrystalFuncoes.DefinirParametros(cambio));
                                    break;
                                case 6:
                                    cambio = "PESO CHILE($)";
                                    rptPedidoRetrato.DataDefinition.ParameterFields["cotacao"].ApplyCurrentValues(CrystalFuncoes.DefinirParametros(cambio));
                                    rptPedidoPaisagem.DataDefinition.ParameterFields["cotacao"].ApplyCurrentValues(CrystalFuncoes.DefinirParametros(cambio));
                                    break;
                                case 7:
                                    cambio = "LIBRA REINO UNIDO(£)";
                                    rptPedidoRetrato.DataDefinition.ParameterFields["cotacao"].ApplyCurrentValues(CrystalFuncoes.DefinirParametros(cambio));
                                    rptPedidoPaisagem.DataDefinition.ParameterFields["cotacao"].ApplyCurrentValues(CrystalFuncoes.DefinirParametros(cambio));
                                    break;
                            }
                        }
                    }
                }

                // Output choice: the two-copy layout wins over the single-copy one, which wins
                // over portrait or landscape. Only the chosen layout is printed or shown.
                if (duas_vias)
                
                {
                    if (impressao_direta)
                    {
                        Mestre.classes.monta_nfe nfe_ = new Mestre.classes.monta_nfe();
                        // The printer name comes from the ConfigSAT loaded by monta_nfe. A null or
                        // blank name only shows a warning; nothing is printed and the viewer stays
                        // empty.
                        nfe_.CarregarConfiguracoes("", 50, 10,"");

                        if (nfe_.ConfigSAT.nome_impressora != null)
                        {
                            if (!String.IsNullOrEmpty(nfe_.ConfigSAT.nome_impressora.ToString().Trim()))
                            {
                                rptPedidoDuasVias.PrintOptions.PrinterName = nfe_.ConfigSAT.nome_impressora;
                                rptPedidoDuasVias.PrintOptions.ApplyPageMargins(CrystalDecisions.Shared.PageMargins.Empty);
                                // Prints one collated copy, and 0 and 0 as start and end page
                                // print all pages. The margins were set to empty just before.
                                rptPedidoDuasVias.PrintToPrinter(1, true, 0, 0);
                            }
                            else
                            {
                                MessageBox.Show("Impressora padrão não configurada!", "Atenção!", MessageBoxButtons.OK, MessageBoxIcon.Information);
                            }
                        }
                        else
                        {
                            MessageBox.Show("Impressora padrão não configurada!", "Atenção!", MessageBoxButtons.OK, MessageBoxIcon.Information);
                        }
                    }
                    else
                    {
                        // Without direct printing the layout is only handed to the viewer, and the
                        // user prints or exports from there.
                        rptViewerPedido.ReportSource = rptPedidoDuasVias;
                    }
                }
                else if (uma_via)
                {
                    // The single-copy layout is always shown in the viewer, even when
                    // impressao_direta is true. Its page is a custom 550 by 850 paper size, which
                    // System.Drawing measures in hundredths of an inch, so 5.5 by 8.5 inches, with
                    // only a left margin of 10.
                    PaperSize paperSize_ = new PaperSize("MyCustomSize", 550, 850);
                    PageSettings pageSettings = new PageSettings();
                    PageMargins margins = rptPedidoUmaVia.PrintOptions.PageMargins;
                    margins.leftMargin = 0 + 10; margins.rightMargin = 0; margins.topMargin = 0; margins.bottomMargin = 0;

                    pageSettings.PaperSize = paperSize_;
                    // CopyFrom takes a new PrinterSettings (the default printer) together with
                    // this page setup. The margins object read above is then modified and applied
                    // back.
                    rptPedidoUmaVia.PrintOptions.CopyFrom(new PrinterSettings(), pageSettings);
                    rptPedidoUmaVia.PrintOptions.ApplyPageMargins(margins);

                    rptViewerPedido.ReportSource = rptPedidoUmaVia;
                }
                else
                {
                    // Portrait and landscape follow the same pattern as the two-copy layout:
                    // direct printing on the configured printer with empty margins, or display in
                    // the viewer.
                    if (retrato_)
                    {
                        if (impressao_direta)
                        {
                            Mestre.classes.monta_nfe nfe_ = new Mestre.classes.monta_nfe();
                            nfe_.CarregarConfiguracoes("", 50, 10, "");

                            if (nfe_.ConfigSAT.nome_impressora != null)
                            {
                                if (!String.IsNullOrEmpty(nfe_.ConfigSAT.nome_impressora.ToString().Trim()))
                                {
                                    rptPedidoRetrato.PrintOptions.PrinterName = nfe_.ConfigSAT.nome_impressora;
                                    rptPedidoRetrato.PrintOptions.ApplyPageMargins(CrystalDecisions.Shared.PageMargins.Empty);
                                    rptPedidoRetrato.PrintToPrinter(1, true, 0, 0);
                                }
                                else
                                {
                                    MessageBox.Show("Impressora padrão não configurada!", "Atenção!", MessageBoxButtons.OK, MessageBoxIcon.Information);
                                }
                            }
                            else
                            {
                                MessageBox.Show("Impressora padrão não configurada!", "Atenção!", MessageBoxButtons.OK, MessageBoxIcon.Information);
                            }
                        }
                        else
                        {
                            // The viewer renders the portrait layout with the data sources and
                            // parameters bound above.
                            rptViewerPedido.ReportSource = rptPedidoRetrato;
                        }
                    }
                    else
                    {
                        if (impressao_direta)
                        {
                            Mestre.classes.monta_nfe nfe_ = new Mestre.classes.monta_nfe();
                            nfe_.CarregarConfiguracoes("", 50, 10, "");

                            if (nfe_.ConfigSAT.nome_impressora != null)
                            {
                                if (!String.IsNullOrEmpty(nfe_.ConfigSAT.nome_impressora.ToString().Trim()))
                                {
                                    rptPedidoPaisagem.PrintOptions.PrinterName = nfe_.ConfigSAT.nome_impressora;
                                    rptPedidoPaisagem.PrintOptions.ApplyPageMargins(CrystalDecisions.Shared.PageMargins.Empty);
                                    rptPedidoPaisagem.PrintToPrinter(1, true, 0, 0);
                                }
                                else
                                {
                                    MessageBox.Show("Impressora padrão não configurada!", "Atenção!", MessageBoxButtons.OK, MessageBoxIcon.Information);
                                }
                            }
                            else
                            {
                                MessageBox.Show("Impressora padrão não configurada!", "Atenção!", MessageBoxButtons.OK, MessageBoxIcon.Information);
                            }
                        }
                        else
                        {
                            // The viewer renders the landscape layout with the data sources and
                            // parameters bound above.
                            rptViewerPedido.ReportSource = rptPedidoPaisagem;
                        }
                    }
                }
            }
        }

        /// <summary>
        /// Disposes the designer components. The four report layouts are released in the FormClosed
        /// handler instead.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        /// <summary>
        /// Creates the four typed datasets read by ImprimirRelatorio and a report viewer that fills
        /// the maximized window. It hides the inherited gradient panel, turns off constraint checks
        /// on dts3, and wires Shown to build the report and FormClosed to release the layouts.
        /// </summary>
        private void InitializeComponent()
        {
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(Fa_17_00));
            this.dts1 = new dataset.dts1();
            this.dts2 = new dataset.dts2();
            this.dts3 = new dataset.dts3();
            this.dts4 = new dataset.dts4();
            this.Fa_17_051 = new financeiro.Fa_17_05();
            this.rptViewerPedido = new CrystalDecisions.Windows.Forms.CrystalReportViewer();
            this.painelGradiente_Controles.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.pictureBox_helpControles)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.dts1)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.dts2)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.dts3)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.dts4)).BeginInit();
            this.SuspendLayout();
            // 
            // painelGradiente_Controles
            // 
            this.painelGradiente_Controles.Size = new System.Drawing.Size(10, 10);
            this.painelGradiente_Controles.Visible = false;
            // 
            // dts1
            // 
            this.dts1.DataSetName = "dts1";
            this.dts1.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema;
            // 
            // dts2
            // 
            this.dts2.DataSetName = "dts2";
            this.dts2.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema;
            // 
            // dts3
            // 
            this.dts3.DataSetName = "dts3";
            this.dts3.EnforceConstraints = false;
            this.dts3.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema;
            // 
            // dts4
            // 
            this.dts4.DataSetName = "dts4";
            this.dts4.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema;
            // 
            // rptViewerPedido
            // 
            this.rptViewerPedido.ActiveViewIndex = -1;
            this.rptViewerPedido.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.rptViewerPedido.CachedPageNumberPerDoc = 10;
            this.rptViewerPedido.Cursor = System.Windows.Forms.Cursors.Default;
            this.rptViewerPedido.Dock = System.Windows.Forms.DockStyle.Fill;
            this.rptViewerPedido.Location = new System.Drawing.Point(0, 0);
            this.rptViewerPedido.Name = "rptViewerPedido";
            this.rptViewerPedido.SelectionFormula = "";
            this.rptViewerPedido.ShowGroupTreeButton = false;
            this.rptViewerPedido.Size = new System.Drawing.Size(810, 466);
            this.rptViewerPedido.TabIndex = 2;
            this.rptViewerPedido.ToolPanelView = CrystalDecisions.Windows.Forms.ToolPanelViewType.None;
            this.rptViewerPedido.ViewTimeSelectionFormula = "";
            // 
            // Fa_17_00
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.ClientSize = new System.Drawing.Size(810, 466);
            this.Controls.Add(this.rptViewerPedido);
            this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle;
            this.Icon = ((System.Drawing.Icon)(resources.GetObject("$this.Icon")));
            this.Name = "Fa_17_00";
            this.WindowState = System.Windows.Forms.FormWindowState.Maximized;
            this.FormClosed += new System.Windows.Forms.FormClosedEventHandler(this.Fa_17_00_FormClosed);
            this.Shown += new System.EventHandler(this.Fa_17_00_Shown);
            this.Controls.SetChildIndex(this.painelGradiente_Controles, 0);
            this.Controls.SetChildIndex(this.rptViewerPedido, 0);
            this.painelGradiente_Controles.ResumeLayout(false);
            this.painelGradiente_Controles.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.pictureBox_helpControles)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.dts1)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.dts2)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.dts3)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.dts4)).EndInit();
            this.ResumeLayout(false);

        }
    }
}
