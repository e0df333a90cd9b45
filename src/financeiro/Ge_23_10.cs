/*
 * Fills a Crystal Reports order document and shows it in a viewer that fills the window, or sends
 * it straight to the default printer. The constructor picks one of six report layouts by number.
 * When the form is first shown, it copies order, item, payment and ingredient rows from the static
 * form instance Ge_23_23.ge_23_00 and queries company and client contact data. It then binds those
 * tables to the report and sets report parameters from controls on that form and on
 * Ge_23_01.ge_23_01, so both instances must already hold the order being printed. Layout 3 skips
 * all of that and binds only the items and their ingredient lines. Closing the form closes and
 * disposes the report.
 */
using CrystalDecisions.Shared;
using Meus_Controles;
using Mestre.classes;
using Mestre.Properties;
using padrao;
using System;
using System.Collections.Generic;
using System.Data;
using System.Windows.Forms;

namespace financeiro
{
    /// <summary>
    /// Report window whose data setup runs in the Shown handler that InitializeComponent attaches.
    /// </summary>
    public class Ge_23_10 : Form_pai2
    {
        /// <summary>
        /// Company id, read from Settings.Default.SettingEmpresa in Shown and concatenated into the
        /// company queries.
        /// </summary>
        private int Empresa;

        /// <summary>
        /// Client id for the client contact query; set to -1 when the tax id box holds exactly
        /// "99999".
        /// </summary>
        private int idCliente;

        /// <summary>
        /// Viewer that receives rpt_orcamento as ReportSource once all tables and parameters are
        /// set.
        /// </summary>
        private CrystalDecisions.Windows.Forms.CrystalReportViewer OrcamentoViewer;

        /// <summary>
        /// Typed dataset whose empresa_parametro table is bound to the report.
        /// </summary>
        private dataset.dts3 dts3;

        /// <summary>
        /// Typed dataset whose diversos_enderecos table holds the company row and whose
        /// diversos_contatos table holds the client row.
        /// </summary>
        private dataset.dts2 dts2;

        /// <summary>
        /// Typed dataset holding this form's own copy of the order header and item tables, so the
        /// extra columns added for layout 4 stay off the source form's tables.
        /// </summary>
        private dataset.dts4 dts4;

        /// <summary>
        /// Typed dataset holding the copied caixa_movimento payment rows.
        /// </summary>
        private dataset.dts1 dts1;

        /// <summary>
        /// Report instance chosen by the constructor; every table binding and parameter in Shown
        /// goes through it.
        /// </summary>
        public CrystalDecisions.CrystalReports.Engine.ReportClass rpt_orcamento = null;

        /// <summary>
        /// Layout number from 0 to 5. It chooses the report class and, in Shown, which data sources
        /// and parameters apply.
        /// </summary>
        public int tipo_Relatorio = 0;

        /// <summary>
        /// Freight label sent to the tipo_frete parameter. It keeps "Sem frete" when
        /// frete_por_conta matches none of the mapped codes.
        /// </summary>
        private string tipo_frete = "Sem frete";

        /// <summary>
        /// Carrier description copied from the source form in Shown and sent to the transportadora
        /// parameter.
        /// </summary>
        public string transportadora = "";

        /// <summary>
        /// Days from emission to delivery as text, computed in Shown.
        /// </summary>
        public string dias_entrega = "";

        /// <summary>
        /// Delivery date as text, taken from the source form's date picker.
        /// </summary>
        public string data_entrega = "";

        /// <summary>
        /// Emission date text from the source form; Convert.ToDateTime must be able to parse it, or
        /// the day counts throw.
        /// </summary>
        public string data_emissao = "";

        /// <summary>
        /// Currency label sent to the cotacao parameter; empty for any cambio code outside 1 to 7.
        /// </summary>
        public string cambio = "";

        private comandos_sql sql_ = new comandos_sql();

        /// <summary>
        /// Result of the company query; only rows where the address, phone, email and entity joins
        /// all match are returned.
        /// </summary>
        private DataTable DadosEmpresa = new DataTable();

        private DataTable DadosCliente = new DataTable();

        /// <summary>
        /// Ingredient rows merged from the source form and searched per item only for layout 3.
        /// </summary>
        private DataTable dtIngredientes = new DataTable();

        /// <summary>
        /// Secondary company contacts (local 2, tipo 1 or 10), used only by layout 5.
        /// </summary>
        private DataTable dtFonesSecundarios = new DataTable();

        /// <summary>
        /// Replaced in Shown by the shared DefaultView of the Parametros table on
        /// Ge_23_01.ge_23_01.
        /// </summary>
        private DataView dvPa = new DataView();

        private System.ComponentModel.IContainer components = null;

        /// <summary>
        /// Parameterless form uses the layout 0 report.
        /// </summary>
        public Ge_23_10()
        {
            InitializeComponent();
            rpt_orcamento = new Fa_17_02();
        }

        /// <summary>
        /// Maps tipo_relatorio 0 to 5 onto a report class. Any other value leaves rpt_orcamento
        /// null.
        /// </summary>
        public Ge_23_10(int tipo_relatorio)
        {
            InitializeComponent();
            tipo_Relatorio = tipo_relatorio;
            if (tipo_Relatorio == 0)
            {
                rpt_orcamento = new Fa_17_02();
            }
            else if (tipo_Relatorio == 1)
            {
                rpt_orcamento = new Fa_17_10();
            }
            else if (tipo_Relatorio == 2)
            {
                rpt_orcamento = new Fa_17_13();
            }
            else if (tipo_Relatorio == 3)
            {
                rpt_orcamento = new Fa_17_14();
            }
            else if (tipo_Relatorio == 4)
            {
                rpt_orcamento = new Fa_17_17();
            }
            else if (tipo_Relatorio == 5)
            {
                rpt_orcamento = new Fa_17_20();
            }
        }

        /// <summary>
        /// Builds all report data when the form is shown. All layouts but 3 run the long block
        /// below and return. Layout 3 skips it and binds only items plus ingredient lines. Because
        /// rows are merged from the live source form, whatever the user currently has on that order
        /// is what prints.
        /// </summary>
        public void Ge_23_10_Shown(object sender, EventArgs e)
        {
            // Read first because every later company query concatenates this id.
            Empresa = Settings.Default.SettingEmpresa;
            // Clearing before merging makes this copy hold exactly the source form's order, with
            // no leftover rows.
            dts4.pedido.Rows.Clear();
            dts4.pedido_item.Rows.Clear();
            dts4.pedido.Merge(Ge_23_23.ge_23_00.dts4.pedido);
            dts4.pedido_item.Merge(Ge_23_23.ge_23_00.dts4.pedido_item);
            if (tipo_Relatorio == 4)
            {
                // Layout 4 prints per-item tax figures, so three columns are added to the local
                // item copy and filled from the tax calculator's NotaItem3 rows.
                dts4.pedido_item.Columns.Add("cst", typeof(string));
                dts4.pedido_item.Columns.Add("valor_ipi", typeof(double));
                dts4.pedido_item.Columns.Add("valor_icms_st", typeof(double));
                for (int j = 0; j < dts4.pedido_item.Rows.Count; j++)
                {
                    // Filter puts item unquoted and codigo quoted, e.g. item 3 with code A10 gives
                    // "item = 3 AND codigo = 'A10' ". Only the first match is used; with no match
                    // the three new columns stay DBNull.
                    DataRow[] array = Ge_23_23.ge_23_00.Calcular_Impostos.NotaItem3.Select("item = " + dts4.pedido_item.Rows[j]["item"]?.ToString() + " AND codigo = '" + dts4.pedido_item.Rows[j]["codigo"]?.ToString() + "' ");
                    if (array.Length != 0)
                    {
                        dts4.pedido_item.Rows[j]["cst"] = array[0]["situacao_tributaria"];
                        dts4.pedido_item.Rows[j]["valor_ipi"] = array[0]["valor_ipi"];
                        dts4.pedido_item.Rows[j]["valor_icms_st"] = array[0]["valor_icms_st"];
                    }
                }
            }
            // Ingredients are copied for every layout, but only the layout 3 branch at the end
            // reads them.
            dtIngredientes.Merge(Ge_23_23.ge_23_00.dtIngrediente);
            if (!(tipo_Relatorio == 3))
            {
                dts1.caixa_movimento.Merge(Ge_23_23.ge_23_00.dts1.caixa_movimento);
                // Dates are read as text and parsed back with Convert.ToDateTime for the day
                // differences below.
                data_emissao = Ge_23_23.ge_23_00.txtEmissao.Text;
                data_entrega = Ge_23_23.ge_23_00.dateEntrega.Value.ToString();
                // dias_entrega is the text form of utilitarios.dateDiff with unit 'd' between
                // emission and delivery.
                dias_entrega = utilitarios.dateDiff('d', Convert.ToDateTime(data_emissao), Convert.ToDateTime(data_entrega)).ToString();
                transportadora = Ge_23_23.ge_23_00.txtDescricaoTransportadora.Text;
                // Each live payment row gets its due-date offset written into nome_rede. A due
                // date 30 days after emission, for example, gives "30".
                for (int k = 0; k < dts1.caixa_movimento.Rows.Count; k++)
                {
                    // Reading a Deleted row's current values throws
                    // DeletedRowInaccessibleException, so such rows, and detached ones, are
                    // skipped.
                    if (dts1.caixa_movimento.Rows[k].RowState != DataRowState.Deleted && dts1.caixa_movimento.Rows[k].RowState != DataRowState.Detached)
                    {
                        dts1.caixa_movimento.Rows[k]["nome_rede"] = utilitarios.dateDiff('d', Convert.ToDateTime(data_emissao), Convert.ToDateTime(dts1.caixa_movimento.Rows[k]["vencimento"])).ToString();
                    }
                    // Layout 2 writes an English payment label into codigo_barra. A tipo that is
                    // not a boxed int, or a code outside 1 to 6 and 19, leaves the column as it
                    // was.
                    if (tipo_Relatorio == 2 && dts1.caixa_movimento.Rows[k].RowState != DataRowState.Deleted && dts1.caixa_movimento.Rows[k].RowState != DataRowState.Detached)
                    {
                        object obj2 = dts1.caixa_movimento.Rows[k]["tipo"];
                        if (obj2 is int)
                        {
                            switch ((int)obj2)
                            {
                                case 1:
                                    dts1.caixa_movimento.Rows[k]["codigo_barra"] = "CASH";
                                    break;
                                case 2:
                                    dts1.caixa_movimento.Rows[k]["codigo_barra"] = "DEBIT CARD";
                                    break;
                                case 3:
                                    dts1.caixa_movimento.Rows[k]["codigo_barra"] = "CREDIT CARD";
                                    break;
                                case 4:
                                    dts1.caixa_movimento.Rows[k]["codigo_barra"] = "CHECK";
                                    break;
                                case 5:
                                    dts1.caixa_movimento.Rows[k]["codigo_barra"] = "CREDIT";
                                    break;
                                case 6:
                                    dts1.caixa_movimento.Rows[k]["codigo_barra"] = "BILLET";
                                    break;
                                case 19:
                                    dts1.caixa_movimento.Rows[k]["codigo_barra"] = "ELETRONIC TRANSFER";
                                    break;
                            }
                        }
                    }
                }
                // Freight code from the first order row. The cast needs a boxed int, so DBNull or
                // another numeric type throws InvalidCastException. Example: 1 gives
                // "Destinatário/Remetente(FOB)".
                if ((int)dts4.pedido.Rows[0]["frete_por_conta"] == 3)
                {
                    tipo_frete = "Sem frete";
                }
                else if ((int)dts4.pedido.Rows[0]["frete_por_conta"] == 0)
                {
                    tipo_frete = "Emitente(CIF)";
                }
                else if ((int)dts4.pedido.Rows[0]["frete_por_conta"] == 1)
                {
                    tipo_frete = "Destinatário/Remetente(FOB)";
                }
                else if ((int)dts4.pedido.Rows[0]["frete_por_conta"] == 2)
                {
                    tipo_frete = "Terceiros";
                }
                else if ((int)dts4.pedido.Rows[0]["frete_por_conta"] == 4)
                {
                    tipo_frete = "Transporte Próprio por conta do Remetente";
                }
                else if ((int)dts4.pedido.Rows[0]["frete_por_conta"] == 5)
                {
                    tipo_frete = "Transporte Próprio por conta do Destinatário";
                }
                // Same kind of mapping for the currency code, e.g. 2 gives "DÓLAR(US$)", and
                // unmatched codes give "".
                if ((int)dts4.pedido.Rows[0]["cambio"] == 1)
                {
                    cambio = "REAL(R$)";
                }
                else if ((int)dts4.pedido.Rows[0]["cambio"] == 2)
                {
                    cambio = "DÓLAR(US$)";
                }
                else if ((int)dts4.pedido.Rows[0]["cambio"] == 3)
                {
                    cambio = "EURO(€)";
                }
                else if ((int)dts4.pedido.Rows[0]["cambio"] == 4)
                {
                    cambio = "GUARANI(₲)";
                }
                else if ((int)dts4.pedido.Rows[0]["cambio"] == 5)
                {
                    cambio = "PESO ARGENTINA($)";
                }
                else if ((int)dts4.pedido.Rows[0]["cambio"] == 6)
                {
                    cambio = "PESO CHILE($)";
                }
                else if ((int)dts4.pedido.Rows[0]["cambio"] == 7)
                {
                    cambio = "LIBRA REINO UNIDO(£)";
                }
                else
                {
                    cambio = "";
                }
                // All layouts but 4 take the item 48 parameter rows from the open Ge_23_01 form.
                // Layout 4 queries them for this company instead.
                if (tipo_Relatorio != 4)
                {
                    dvPa = Ge_23_01.ge_23_01.Parametros.DefaultView;
                    // Setting RowFilter on the table's DefaultView also changes what every other
                    // user of Parametros.DefaultView sees until it is reset.
                    dvPa.RowFilter = "item = 48";
                    dts3.empresa_parametro.Merge(dvPa.ToTable());
                }
                else
                {
                    DataTable dataTable = new DataTable();
                    // Merging into an empty table with MissingSchemaAction.Add makes it take on
                    // the query result's columns before it goes into the typed table.
                    dataTable.Merge(sql_.RetornaDataSet("SELECT * FROM empresa_parametro WHERE empresa_id = " + Empresa + " AND item = 48").Tables[0], preserveChanges: true, MissingSchemaAction.Add);
                    dts3.empresa_parametro.Merge(dataTable);
                }
                // Builds the company header from the type 1 address, a local 1 tipo 1 contact as
                // phone and a local 1 tipo 3 contact as email. whatsapp is selected as an empty
                // string so the column exists for layout 5 to fill.
                DadosEmpresa = sql_.RetornaDataSet("SELECT de.numero_imovel, de.complemento, de.cep, de.endereco, de.cidade, de.bairro, de.estado, '' as whatsapp,  dc.descricao AS telefone_empresa,  dc2.descricao AS email_empresa,  d.cgc_cic AS cnpj_empresa, d.nome AS nome_empresa  FROM diversos_enderecos de,diversos_contatos dc, diversos_contatos dc2,diversos d  WHERE de.empresa_id = " + Empresa + " AND de.tipo_endereco = 1  AND dc.empresa_id =de.empresa_id  AND dc.local = 1  AND dc.tipo = 1  AND dc2.empresa_id = de.empresa_id  AND dc2.local = 1  AND dc2.tipo = 3  AND d.record_id = de.empresa_id").Tables[0];
                dts2.diversos_enderecos.Merge(DadosEmpresa);
                // Cleared before merging so the secondary numbers are not doubled in this table.
                dtFonesSecundarios.Rows.Clear();
                dtFonesSecundarios.Merge(sql_.RetornaDataSet("SELECT * FROM diversos_contatos  WHERE empresa_id = " + Empresa + " AND local = 2  AND tipo in(1,10)").Tables[0]);
                // Only layout 5 appends the secondary numbers, joined with "/", to the first
                // company row. Phone, for example "1111/2222/3333", comes from tipo 1 and WhatsApp
                // from tipo 10. The query only loads tipo 1 and 10.
                if (tipo_Relatorio == 5 && dts2.diversos_enderecos.Rows.Count > 0)
                {
                    List<string> list = new List<string>();
                    List<string> list2 = new List<string>();
                    for (int l = 0; l < dtFonesSecundarios.Rows.Count; l++)
                    {
                        if (dtFonesSecundarios.Rows[l]["tipo"].ToString() == "1")
                        {
                            list.Add(dtFonesSecundarios.Rows[l]["descricao"].ToString());
                        }
                        else if (dtFonesSecundarios.Rows[l]["tipo"].ToString() == "10")
                        {
                            list2.Add(dtFonesSecundarios.Rows[l]["descricao"].ToString());
                        }
                    }
                    // An existing phone keeps its place in front, e.g. "1111" plus ["2222","3333"]
                    // gives "1111/2222/3333". An empty phone becomes just the joined list.
                    if (!string.IsNullOrEmpty(dts2.diversos_enderecos.Rows[0]["telefone_empresa"].ToString()))
                    {
                        dts2.diversos_enderecos.Rows[0]["telefone_empresa"] = dts2.diversos_enderecos.Rows[0]["telefone_empresa"]?.ToString() + "/" + string.Join("/", list);
                    }
                    else
                    {
                        dts2.diversos_enderecos.Rows[0]["telefone_empresa"] = string.Join("/", list);
                    }
                    // The company query selects whatsapp as an empty string, so here the second
                    // branch sets it to the joined tipo 10 numbers.
                    if (!string.IsNullOrEmpty(dts2.diversos_enderecos.Rows[0]["whatsapp"].ToString()))
                    {
                        dts2.diversos_enderecos.Rows[0]["whatsapp"] = dts2.diversos_enderecos.Rows[0]["whatsapp"]?.ToString() + "/" + string.Join("/", list2);
                    }
                    else
                    {
                        dts2.diversos_enderecos.Rows[0]["whatsapp"] = string.Join("/", list2);
                    }
                }
                // Any tax id text other than "99999" uses the client chosen on the source form.
                if (Ge_23_23.ge_23_00.txtCgc.Text.Trim() != "99999")
                {
                    idCliente = Ge_23_23.ge_23_00.Cliente_id;
                }
                else
                {
                    idCliente = -1;
                }
                // Same join shape as the company query, but for the client id, with aliases
                // *_cliente. The result is merged into diversos_contatos, which is where the
                // report reads client data.
                DadosCliente = sql_.RetornaDataSet("SELECT de.numero_imovel, de.complemento, de.cep, de.endereco, de.cidade, de.bairro, de.estado,  dc.descricao AS telefone_cliente,  dc2.descricao AS email_cliente,  d.cgc_cic AS cnpj_cliente, d.nome AS nome_cliente  FROM diversos_enderecos de,diversos_contatos dc, diversos_contatos dc2,diversos d  WHERE de.empresa_id = " + idCliente + " AND de.tipo_endereco = 1  AND dc.empresa_id =de.empresa_id  AND dc.local = 1  AND dc.tipo = 1  AND dc2.empresa_id = de.empresa_id  AND dc2.local = 1  AND dc2.tipo = 3  AND d.record_id = de.empresa_id").Tables[0];
                dts2.diversos_contatos.Merge(DadosCliente);
                // Not every layout has the Fa_17_12 subreport. When opening it throws, the error
                // is ignored and the main tables below are still bound.
                try
                {
                    rpt_orcamento.OpenSubreport("Fa_17_12").Database.Tables["caixa_movimento"].SetDataSource(dts1.Tables["caixa_movimento"]);
                }
                catch
                {
                }
                // The report table names must match these dataset table names, or the lookup
                // throws.
                rpt_orcamento.Database.Tables["caixa_movimento"].SetDataSource(dts1.Tables["caixa_movimento"]);
                rpt_orcamento.Database.Tables["diversos_enderecos"].SetDataSource(dts2.Tables["diversos_enderecos"]);
                rpt_orcamento.Database.Tables["diversos_contatos"].SetDataSource(dts2.Tables["diversos_contatos"]);
                rpt_orcamento.Database.Tables["empresa_parametro"].SetDataSource(dts3.Tables["empresa_parametro"]);
                rpt_orcamento.Database.Tables["pedido_item"].SetDataSource(dts4.Tables["pedido_item"]);
                rpt_orcamento.Database.Tables["pedido"].SetDataSource(dts4.Tables["pedido"]);
                ParameterValues parameterValues = new ParameterValues();
                ParameterDiscreteValue parameterDiscreteValue = new ParameterDiscreteValue();
                // Seller text is number, " - ", then the combo text, e.g. "7" and "North" give "7
                // - North".
                parameterDiscreteValue.Value = Ge_23_23.ge_23_00.txtNumeroVendedor.Text + " - " + Ge_23_23.ge_23_00.cb_vendedores.Text;
                parameterValues.Add(parameterDiscreteValue);
                rpt_orcamento.DataDefinition.ParameterFields["vendedor"].ApplyCurrentValues(parameterValues);
                ParameterDiscreteValue parameterDiscreteValue2 = new ParameterDiscreteValue();
                parameterDiscreteValue2.Value = Ge_23_23.ge_23_00.cb_clientes.Text;
                parameterValues.Add(parameterDiscreteValue2);
                rpt_orcamento.DataDefinition.ParameterFields["cliente"].ApplyCurrentValues(parameterValues);
                // Layout 4 takes the note from the source form's order footer box. The other
                // layouts take it from Ge_23_01's observation box.
                if (tipo_Relatorio != 4)
                {
                    ParameterDiscreteValue parameterDiscreteValue3 = new ParameterDiscreteValue();
                    parameterDiscreteValue3.Value = Ge_23_01.ge_23_01.txtObservacao.Text;
                    parameterValues.Add(parameterDiscreteValue3);
                    rpt_orcamento.DataDefinition.ParameterFields["observacao"].ApplyCurrentValues(parameterValues);
                }
                else
                {
                    ParameterDiscreteValue parameterDiscreteValue4 = new ParameterDiscreteValue();
                    parameterDiscreteValue4.Value = Ge_23_23.ge_23_00.txtRodapePedido.Text;
                    parameterValues.Add(parameterDiscreteValue4);
                    rpt_orcamento.DataDefinition.ParameterFields["observacao"].ApplyCurrentValues(parameterValues);
                }
                if (tipo_Relatorio != 4)
                {
                    ParameterDiscreteValue parameterDiscreteValue5 = new ParameterDiscreteValue();
                    if (Ge_23_23.ge_23_00.tipo_desconto == 0)
                    {
                        parameterDiscreteValue5.Value = Ge_23_01.ge_23_01.btnDesconto.Text;
                        parameterValues.Add(parameterDiscreteValue5);
                        rpt_orcamento.DataDefinition.ParameterFields["desconto"].ApplyCurrentValues(parameterValues);
                    }
                    else
                    {
                        parameterDiscreteValue5.Value = Ge_23_01.ge_23_01.btnDesconto.Text;
                        parameterValues.Add(parameterDiscreteValue5);
                        rpt_orcamento.DataDefinition.ParameterFields["desconto"].ApplyCurrentValues(parameterValues);
                    }
                }
                else
                {
                    ParameterDiscreteValue parameterDiscreteValue6 = new ParameterDiscreteValue();
                    parameterDiscreteValue6.Value = Ge_23_23.ge_23_00.txtDesconto.Text;
                    parameterValues.Add(parameterDiscreteValue6);
                    rpt_orcamento.DataDefinition.ParameterFields["desconto"].ApplyCurrentValues(parameterValues);
                }
                if (tipo_Relatorio != 4)
                {
                    ParameterDiscreteValue parameterDiscreteValue7 = new ParameterDiscreteValue();
                    // Freight amount text is used only when Ge_23_01's freight box is checked.
                    // Otherwise the literal "0,00", written with a comma decimal, is sent.
                    parameterDiscreteValue7.Value = (Ge_23_01.ge_23_01.ckFrete.Checked ? Ge_23_01.ge_23_01.lblFrete.Text : "0,00");
                    parameterValues.Add(parameterDiscreteValue7);
                    rpt_orcamento.DataDefinition.ParameterFields["frete"].ApplyCurrentValues(parameterValues);
                }
                else
                {
                    ParameterDiscreteValue parameterDiscreteValue8 = new ParameterDiscreteValue();
                    parameterDiscreteValue8.Value = Ge_23_23.ge_23_00.txtFrete.Text;
                    parameterValues.Add(parameterDiscreteValue8);
                    rpt_orcamento.DataDefinition.ParameterFields["frete"].ApplyCurrentValues(parameterValues);
                }
                // The freight and currency labels worked out above go to the tipo_frete and
                // cotacao parameters.
                ParameterDiscreteValue parameterDiscreteValue9 = new ParameterDiscreteValue();
                parameterDiscreteValue9.Value = tipo_frete;
                ParameterDiscreteValue parameterDiscreteValue10 = new ParameterDiscreteValue();
                parameterDiscreteValue10.Value = cambio;
                parameterValues.Add(parameterDiscreteValue10);
                rpt_orcamento.DataDefinition.ParameterFields["cotacao"].ApplyCurrentValues(parameterValues);
                parameterValues.Add(parameterDiscreteValue9);
                rpt_orcamento.DataDefinition.ParameterFields["tipo_frete"].ApplyCurrentValues(parameterValues);
                parameterValues.Add(parameterDiscreteValue10);
                rpt_orcamento.DataDefinition.ParameterFields["cotacao"].ApplyCurrentValues(parameterValues);
                // Order number comes from Ge_23_01.Pedido for all layouts but 4, which reads the
                // pedido column of the source form's first order row.
                if (tipo_Relatorio != 4)
                {
                    ParameterDiscreteValue parameterDiscreteValue11 = new ParameterDiscreteValue();
                    parameterDiscreteValue11.Value = Ge_23_01.ge_23_01.Pedido;
                    parameterValues.Add(parameterDiscreteValue11);
                }
                else
                {
                    ParameterDiscreteValue parameterDiscreteValue12 = new ParameterDiscreteValue();
                    parameterDiscreteValue12.Value = ((DataTable)Ge_23_23.ge_23_00.dts4.pedido).Rows[0]["pedido"];
                    parameterValues.Add(parameterDiscreteValue12);
                }
                // Layout 5 and the other layouts except 4 set the same parameters. Tax totals are
                // sent only when Ge_23_01's tax box is checked, otherwise 0.0, while
                // suprimir_impostos is the negation of the source form's tax box.
                if (tipo_Relatorio == 5)
                {
                    rpt_orcamento.DataDefinition.ParameterFields["pedido"].ApplyCurrentValues(parameterValues);
                    rpt_orcamento.DataDefinition.ParameterFields["suprimir_impostos"].ApplyCurrentValues(CrystalFuncoes.DefinirParametros(!Ge_23_23.ge_23_00.ckImpostos.Checked));
                    rpt_orcamento.DataDefinition.ParameterFields["ipi"].ApplyCurrentValues(CrystalFuncoes.DefinirParametros(Ge_23_01.ge_23_01.ckImpostos.Checked ? Ge_23_23.ge_23_00.Calcular_Impostos.total_ipi_cabeca : 0.0));
                    rpt_orcamento.DataDefinition.ParameterFields["icms"].ApplyCurrentValues(CrystalFuncoes.DefinirParametros(Ge_23_01.ge_23_01.ckImpostos.Checked ? Ge_23_23.ge_23_00.Calcular_Impostos.V_Icms_cabeca : 0.0));
                    rpt_orcamento.DataDefinition.ParameterFields["st"].ApplyCurrentValues(CrystalFuncoes.DefinirParametros(Ge_23_01.ge_23_01.ckImpostos.Checked ? Ge_23_23.ge_23_00.Calcular_Impostos.V_Icms_s_cabeca : 0.0));
                    rpt_orcamento.DataDefinition.ParameterFields["tt_qtde"].ApplyCurrentValues(CrystalFuncoes.DefinirParametros(Ge_23_01.ge_23_01.lblQtdeTotal.Text));
                    rpt_orcamento.DataDefinition.ParameterFields["transportadora"].ApplyCurrentValues(CrystalFuncoes.DefinirParametros(transportadora));
                    rpt_orcamento.DataDefinition.ParameterFields["dias_entrega"].ApplyCurrentValues(CrystalFuncoes.DefinirParametros(dias_entrega));
                }
                else if (tipo_Relatorio != 4)
                {
                    rpt_orcamento.DataDefinition.ParameterFields["pedido"].ApplyCurrentValues(parameterValues);
                    rpt_orcamento.DataDefinition.ParameterFields["suprimir_impostos"].ApplyCurrentValues(CrystalFuncoes.DefinirParametros(!Ge_23_23.ge_23_00.ckImpostos.Checked));
                    rpt_orcamento.DataDefinition.ParameterFields["ipi"].ApplyCurrentValues(CrystalFuncoes.DefinirParametros(Ge_23_01.ge_23_01.ckImpostos.Checked ? Ge_23_23.ge_23_00.Calcular_Impostos.total_ipi_cabeca : 0.0));
                    rpt_orcamento.DataDefinition.ParameterFields["icms"].ApplyCurrentValues(CrystalFuncoes.DefinirParametros(Ge_23_01.ge_23_01.ckImpostos.Checked ? Ge_23_23.ge_23_00.Calcular_Impostos.V_Icms_cabeca : 0.0));
                    rpt_orcamento.DataDefinition.ParameterFields["st"].ApplyCurrentValues(CrystalFuncoes.DefinirParametros(Ge_23_01.ge_23_01.ckImpostos.Checked ? Ge_23_23.ge_23_00.Calcular_Impostos.V_Icms_s_cabeca : 0.0));
                    rpt_orcamento.DataDefinition.ParameterFields["tt_qtde"].ApplyCurrentValues(CrystalFuncoes.DefinirParametros(Ge_23_01.ge_23_01.lblQtdeTotal.Text));
                    rpt_orcamento.DataDefinition.ParameterFields["transportadora"].ApplyCurrentValues(CrystalFuncoes.DefinirParametros(transportadora));
                    rpt_orcamento.DataDefinition.ParameterFields["dias_entrega"].ApplyCurrentValues(CrystalFuncoes.DefinirParametros(dias_entrega));
                    // For company 224535 alone, esconde_cod_anvisa is set to false. If the layout
                    // has no such parameter, the exception is ignored.
                    try
                    {
                        if (Empresa == 224535)
                        {
                            rpt_orcamento.DataDefinition.ParameterFields["esconde_cod_anvisa"].ApplyCurrentValues(CrystalFuncoes.DefinirParametros(false));
                        }
                    }
                    catch (Exception)
                    {
                    }
                }
                else
                {
                    // Layout 4 always sends the tax totals, plus the ICMS ST base, and takes the
                    // quantity total from the source form's label. It sets no suprimir_impostos
                    // parameter.
                    rpt_orcamento.DataDefinition.ParameterFields["pedido"].ApplyCurrentValues(parameterValues);
                    rpt_orcamento.DataDefinition.ParameterFields["ipi"].ApplyCurrentValues(CrystalFuncoes.DefinirParametros(Ge_23_23.ge_23_00.Calcular_Impostos.total_ipi_cabeca));
                    rpt_orcamento.DataDefinition.ParameterFields["icms"].ApplyCurrentValues(CrystalFuncoes.DefinirParametros(Ge_23_23.ge_23_00.Calcular_Impostos.V_Icms_cabeca));
                    rpt_orcamento.DataDefinition.ParameterFields["st"].ApplyCurrentValues(CrystalFuncoes.DefinirParametros(Ge_23_23.ge_23_00.Calcular_Impostos.V_Icms_s_cabeca));
                    rpt_orcamento.DataDefinition.ParameterFields["base_calculo_icms_st"].ApplyCurrentValues(CrystalFuncoes.DefinirParametros(Ge_23_23.ge_23_00.Calcular_Impostos.B_Icms_s_cabeca));
                    rpt_orcamento.DataDefinition.ParameterFields["tt_qtde"].ApplyCurrentValues(CrystalFuncoes.DefinirParametros(Ge_23_23.ge_23_00.lblTotalQtde.Text));
                    rpt_orcamento.DataDefinition.ParameterFields["dias_entrega"].ApplyCurrentValues(CrystalFuncoes.DefinirParametros(dias_entrega));
                    rpt_orcamento.DataDefinition.ParameterFields["transportadora"].ApplyCurrentValues(CrystalFuncoes.DefinirParametros(transportadora));
                }
                if (tipo_Relatorio == 1)
                {
                    // Layout 1 is told not to print values.
                    rpt_orcamento.DataDefinition.ParameterFields["imprime_valores"].ApplyCurrentValues(CrystalFuncoes.DefinirParametros(false));
                }
                if (tipo_Relatorio == 2)
                {
                    // For layout 2, the freight value object is rewritten with an English label,
                    // e.g. "Terceiros" becomes "Third". Unlisted text is left as is.
                    object value = parameterDiscreteValue9.Value;
                    if (value is string text)
                    {
                        switch (text)
                        {
                            case "Sem frete":
                                parameterDiscreteValue9.Value = "No freight";
                                break;
                            case "Emitente(CIF)":
                                parameterDiscreteValue9.Value = "Issuer";
                                break;
                            case "Destinatário/Remetente(FOB)":
                                parameterDiscreteValue9.Value = "Recipient";
                                break;
                            case "Terceiros":
                                parameterDiscreteValue9.Value = "Third";
                                break;
                            case "Transporte Próprio por conta do Remetente":
                                parameterDiscreteValue9.Value = "Own Shipping on Sender";
                                break;
                            case "Transporte Próprio por conta do Destinatário":
                                parameterDiscreteValue9.Value = "Own Transport on Recipient's Account";
                                break;
                        }
                    }
                }
                // The viewer gets the report only after every table and parameter is set.
                OrcamentoViewer.ReportSource = rpt_orcamento;
                // Direct printing sends one collated copy, with both page range arguments 0, to
                // the default printer. It then closes this form, which disposes the report, and
                // tries to close Ge_23_01, ignoring any error. With no default printer a warning
                // shows and the viewer stays open.
                if (Ge_23_23.ge_23_00.ckImprimeOrcDireto.Checked)
                {
                    string defaultPrinterName = utilitarios.GetDefaultPrinterName();
                    if (!string.IsNullOrEmpty(defaultPrinterName.Trim()))
                    {
                        rpt_orcamento.PrintOptions.PrinterName = defaultPrinterName;
                        rpt_orcamento.PrintOptions.ApplyPageMargins(PageMargins.Empty);
                        rpt_orcamento.PrintToPrinter(1, true, 0, 0);
                        Close();
                        try
                        {
                            Ge_23_01.ge_23_01.Close();
                        }
                        catch (Exception)
                        {
                        }
                    }
                    else
                    {
                        MessageBox.Show("Impressora padrão não definida!", "Atenção!", MessageBoxButtons.OK, MessageBoxIcon.Asterisk);
                    }
                }
            }
            // Only layout 3 continues. It did none of the binding above.
            if (tipo_Relatorio != 3)
            {
                return;
            }
            // Merging into an empty DataTable copies the item rows together with their schema,
            // giving an untyped table for the pedido_item slot.
            DataTable dataTable2 = new DataTable();
            dataTable2.Merge(dts4.pedido_item);
            // Ingredient table with the produto, codigo and item columns that the report's
            // nota_item table reads.
            DataTable dataTable3 = new DataTable();
            dataTable3.Columns.Add("produto", typeof(string));
            dataTable3.Columns.Add("codigo", typeof(string));
            dataTable3.Columns.Add("item", typeof(short));
            for (int m = 0; m < dts4.pedido_item.Rows.Count; m++)
            {
                // Looks up each item's ingredients by parent code, quoted, and item number,
                // unquoted. Each match becomes a row starting with " - ",
                // under the item's code and number.
                DataRow[] array2 = dtIngredientes.Select("codigo_pai = '" + dts4.pedido_item.Rows[m]["codigo"]?.ToString() + "' AND item = " + dts4.pedido_item.Rows[m]["item"]?.ToString());
                for (int n = 0; n < array2.Length; n++)
                {
                    // Rows follow item order, then the order in which Select returns each item's
                    // ingredients. codigo holds the parent code so each line groups under its
                    // item.
                    DataRow dataRow = dataTable3.NewRow();
                    dataRow["item"] = array2[n]["item"];
                    dataRow["codigo"] = array2[n]["codigo_pai"];
                    dataRow["produto"] = " - " + array2[n]["produto"]?.ToString();
                    dataTable3.Rows.Add(dataRow);
                }
            }
            // Layout 3 binds only these two tables before showing the report.
            rpt_orcamento.Database.Tables["pedido_item"].SetDataSource(dataTable2);
            rpt_orcamento.Database.Tables["nota_item"].SetDataSource(dataTable3);
            OrcamentoViewer.ReportSource = rpt_orcamento;
        }

        /// <summary>
        /// Runs after every close, including the one after direct printing, and releases the report
        /// engine's resources. rpt_orcamento cannot be used after this.
        /// </summary>
        private void Ge_23_10_FormClosed(object sender, FormClosedEventArgs e)
        {
            rpt_orcamento.Close();
            rpt_orcamento.Dispose();
        }

        /// <summary>
        /// Disposes designer components only when called from Dispose(), then lets the base form
        /// clean up.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            if (disposing && components != null)
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        /// <summary>
        /// Designer setup. It hides and shrinks the base form's gradient panel, docks the viewer
        /// over the whole window, opens maximized, and wires the FormClosed and Shown handlers,
        /// which is how the data setup gets run.
        /// </summary>
        private void InitializeComponent()
        {
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(Ge_23_10));
            this.OrcamentoViewer = new CrystalDecisions.Windows.Forms.CrystalReportViewer();
            this.dts3 = new dataset.dts3();
            this.dts2 = new dataset.dts2();
            this.dts4 = new dataset.dts4();
            this.dts1 = new dataset.dts1();
            this.painelGradiente_Controles.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.pictureBox_helpControles)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.dts3)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.dts2)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.dts4)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.dts1)).BeginInit();
            this.SuspendLayout();
            // 
            // painelGradiente_Controles
            // 
            this.painelGradiente_Controles.Size = new System.Drawing.Size(10, 10);
            this.painelGradiente_Controles.Visible = false;
            // 
            // OrcamentoViewer
            // 
            this.OrcamentoViewer.ActiveViewIndex = -1;
            this.OrcamentoViewer.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.OrcamentoViewer.CachedPageNumberPerDoc = 10;
            this.OrcamentoViewer.Cursor = System.Windows.Forms.Cursors.Default;
            this.OrcamentoViewer.Dock = System.Windows.Forms.DockStyle.Fill;
            this.OrcamentoViewer.Location = new System.Drawing.Point(0, 0);
            this.OrcamentoViewer.Name = "OrcamentoViewer";
            this.OrcamentoViewer.SelectionFormula = "";
            this.OrcamentoViewer.Size = new System.Drawing.Size(803, 455);
            this.OrcamentoViewer.TabIndex = 1;
            this.OrcamentoViewer.ViewTimeSelectionFormula = "";
            // 
            // dts3
            // 
            this.dts3.DataSetName = "dts3";
            this.dts3.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema;
            // 
            // dts2
            // 
            this.dts2.DataSetName = "dts2";
            this.dts2.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema;
            // 
            // dts4
            // 
            this.dts4.DataSetName = "dts4";
            this.dts4.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema;
            // 
            // dts1
            // 
            this.dts1.DataSetName = "dts1";
            this.dts1.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema;
            // 
            // Ge_23_10
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.ClientSize = new System.Drawing.Size(803, 455);
            this.Controls.Add(this.OrcamentoViewer);
            this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle;
            this.Icon = ((System.Drawing.Icon)(resources.GetObject("$this.Icon")));
            this.Name = "Ge_23_10";
            this.Text = "ORÇAMENTO";
            this.WindowState = System.Windows.Forms.FormWindowState.Maximized;
            this.FormClosed += new System.Windows.Forms.FormClosedEventHandler(this.Ge_23_10_FormClosed);
            this.Shown += new System.EventHandler(this.Ge_23_10_Shown);
            this.Controls.SetChildIndex(this.OrcamentoViewer, 0);
            this.Controls.SetChildIndex(this.painelGradiente_Controles, 0);
            this.painelGradiente_Controles.ResumeLayout(false);
            this.painelGradiente_Controles.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.pictureBox_helpControles)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.dts3)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.dts2)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.dts4)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.dts1)).EndInit();
            this.ResumeLayout(false);
        }
    }
}
