/*
 * Shows a cash statement dialog: the user picks an operator, a single day or a date range, and
 * payment types, and the print button gathers the matching cash movements and opens the report
 * form Ge_37_10. Ge_37_00_Shown fills the operator combo from empresa_senhas and stores the
 * company id that every later query uses, so the report button relies on Shown having run first.
 * The payment check boxes keep Filtro_ and the Pagamentos table in step on each click, but only
 * the day mode reads Filtro_; the period mode builds its own type list from the boxes' Checked
 * state. Results land in the public dts1 tables and the public total_venda field, which the static
 * extrato handle exposes to code outside the class.
 */
using System;
using System.Data;
using System.Collections.Generic;
using System.Windows.Forms;
using System.Drawing;
using System.Linq;
using Meus_Controles;
using Mestre;
using Mestre.classes;
using padrao;
using Npgsql;

namespace financeiro
{
    public partial class Ge_37_00 : Meus_Controles.Form_pai2
    {
        /// <summary>
        /// Static handle set by the constructor to the most recently created instance; because it
        /// is public, code outside this class can reach the form's public fields, such as dts1,
        /// dateInicial and total_venda, through it.
        /// </summary>
        public static Ge_37_00 extrato;       
        /// <summary>
        /// Company id read from application settings in Ge_37_00_Shown; every caixa,
        /// caixa_movimento and corrente query filters by it, so the report button depends on Shown
        /// having run before it is clicked.
        /// </summary>
        int Empresa;
        private ToolTip toolTip;
        /// <summary>
        /// Working table of the movements fetched for one report run; btnRelatorio_Click either
        /// reassigns it or clears and refills it, and Filtro reads its DefaultView.
        /// </summary>
        DataTable Caixa = new DataTable();
        /// <summary>
        /// Holds the single-row SUM result of the sales total query; it is cleared before each
        /// Merge so an old total never carries into the next run.
        /// </summary>
        DataTable dtTotalVendas = new DataTable();
        /// <summary>
        /// Typed table whose "item" column records the payment-type code of each checked box, in
        /// click order; the uncheck handlers rebuild Filtro_ from the rows left in it.
        /// </summary>
        DataTable Pagamentos = new dataset.dts4.tabelasitensDataTable();
        /// <summary>
        /// View over Caixa that Filtro uses to apply the type filter before copying rows into dts1.
        /// </summary>
        DataView dv = new DataView();
        /// <summary>
        /// Public typed dataset whose caixa and caixa_movimento tables receive the report rows;
        /// caixa_movimentoBindingSource is bound to its caixa_movimento table.
        /// </summary>
        public dataset.dts1 dts1;
        /// <summary>
        /// Public dataset whose empresa_senhas table feeds comboCaixa through the DisplayMember
        /// "empresa_senhas.usuario".
        /// </summary>
        public dataset.dts3 dts3;
        dataset.dts4 dts4;
        public DateTimePicker dateInicial;
        private Label label3;
        public ComboBox comboCaixa;
        private Panel panel1;
        /// <summary>
        /// Comma-separated payment-type codes kept in step with the check boxes by their Click
        /// handlers, for example "1,4" after ticking Dinheiro and then Cheque; an empty string
        /// means no type filter, and only the day mode reads it.
        /// </summary>
        private String Filtro_ = "";
        /// <summary>
        /// Sales total of the last report run, set from dtTotalVendas just before the report form
        /// opens; it is 0 when the sum query returns no row.
        /// </summary>
        public Double total_venda = 0;
        comandos_sql sql_ = new comandos_sql();
        comandos_sql Consulta = new comandos_sql();
        private Panel panelFiltro;
        private Panel panel10;
        private Label label9;
        private CheckBox ckDinheiro;
        private CheckBox ckCrediario;
        private CheckBox ckCartaoCred;
        private CheckBox ckChequeTerc;
        private CheckBox ckDuplicata;
        private CheckBox ckCartaoDeb;
        private CheckBox ckCheque;
        public RadioButton radioPedido;
        public RadioButton radioForma;
        private BindingSource caixa_movimentoBindingSource;
        private Panel panel3;
        public DateTimePicker dateFinal;
        private Label label4;
        private Panel panel6;
        private Label label7;
        private Panel panel7;
        private Label label10;
        private Panel panel8;
        public RadioButton radioPeriodo;
        private Label label1;
        public RadioButton radioDia;
        private BotaoGrad2 btnRelatorio;
        private CheckBox ckOutros;
        private CheckBox ckBoleto;
        private CheckBox ckPIX;

        public Ge_37_00()
        {
            InitializeComponent();
            // Set right after the controls exist, so the handle is available for as long as the
            // form is open.
            extrato = this;
            panelFiltro.Visible = true;
        }

        /// <summary>
        /// Runs once the form is visible: it first syncs dateFinal with the period radios, then
        /// loads the operator list and picks a default operator.
        /// </summary>
        private void Ge_37_00_Shown(object sender, EventArgs e)
        {
            // radioDia is checked by default in InitializeComponent, so this call disables
            // dateFinal until the user switches to the period mode.
            radioPeriodo_Click(sender, e);

            Empresa = Mestre.Properties.Settings.Default.SettingEmpresa;
            // Clearing before Merge keeps the list from collecting duplicate operators if the load
            // runs again on the same form.
            dts3.empresa_senhas.Clear();
            // Only users of this company whose tipo_usuario is 5 are listed in the combo.
            dts3.empresa_senhas.Merge(sql_.RetornaDataSet("SELECT * FROM empresa_senhas WHERE empresa_id = " + Empresa + " AND tipo_usuario = " + 5).Tables[0]);
            var usuarioTodos = dts3.empresa_senhas.Newempresa_senhasRow();
            usuarioTodos["usuario"] = "TODOS";
            dts3.empresa_senhas.Rows.Add(usuarioTodos);


            // When the user configuration carries a cash id above 0, the empresa_senhas row with
            // that record_id is preselected; with no matching row the combo keeps its default
            // selection.
            if (Ge_00_00.mestre.configUsuario.idCaixa > 0)
            {
                var linha = dts3.empresa_senhas.Select("record_id = " + Ge_00_00.mestre.configUsuario.idCaixa);
                // For TipoUsuario 2 the preselected operator stays editable; any other type gets
                // the combo locked to that operator.
                if (Ge_00_00.mestre.TipoUsuario == 2)
                {
                    if (linha.Length > 0)
                        comboCaixa.Text = linha[0]["usuario"].ToString();
                }
                else
                {
                    if (linha.Length > 0)
                    {
                        comboCaixa.Text = linha[0]["usuario"].ToString();
                        comboCaixa.Enabled = false;
                    }
                }
            }

        }

        /// <summary>
        /// Copies Caixa into dts1.caixa_movimento, keeping only movements whose tipo is in Filtro_
        /// when that list is non-empty; with an empty Filtro_ every row passes.
        /// </summary>
        private void Filtro()
        {
            // Caixa is reassigned by each day-mode query, so the DefaultView taken here belongs to
            // the new table and carries no earlier row filter.
            dv = Caixa.DefaultView;

            if (Filtro_.Trim().Length > 0)
            {
                // For Filtro_ "1,30" the view expression becomes "tipo IN(1,30)", keeping only the
                // Dinheiro and PIX movements.
                dv.RowFilter = "tipo IN(" + Filtro_ + ")";

            }

            // ToTable materialises only the rows visible through the view; Merge then adds them to
            // caixa_movimento, which the caller cleared beforehand.
            dts1.caixa_movimento.Merge(dv.ToTable());
        }

        /// <summary>
        /// Builds the report data for the chosen mode and opens the report form. Day mode reads the
        /// caixas opened on dateInicial and filters movement types in memory through Filtro_;
        /// period mode reads the caixas opened between the two dates and filters types in SQL. Both
        /// then fill complement columns by nrocomum, compute total_venda and show Ge_37_10.
        /// </summary>
        private void btnRelatorio_Click(object sender, EventArgs e)
        {
            string sqlUsuario = "";
            if (comboCaixa.Text != "TODOS")
            {
                sqlUsuario = " AND usuario = '" + comboCaixa.Text.Replace("'", "''") + "'";
            }
            // Day mode, driven by dateInicial only; dateFinal is disabled while this radio is
            // checked.
            if (radioDia.Checked == true)
            {

                // All three tables are emptied first so rows from a previous run do not merge with
                // the new ones.
                Caixa.Clear();
                dts1.caixa_movimento.Clear();
                dts1.caixa.Clear();

                // Finds this company's caixa records whose abertura_dia equals the dateInicial
                // value, optionally restricted to the selected operator.
                dts1.caixa.Merge(sql_.RetornaDataSet("SELECT    * " +
               "FROM    caixa  " +
               "WHERE empresa_id = " + Empresa + sqlUsuario +
               " AND abertura_dia = '" + dateInicial.Value + "'").Tables[0]);

                // When no caixa was opened that day, the handler stops with a message before any
                // movement query runs.
                if (dts1.caixa.Rows.Count == 0)
                {
                    MessageBox.Show("Caixa não aberto", "Atenção", MessageBoxButtons.OK, MessageBoxIcon.Asterisk);
                }
                else
                {



                    if (comboCaixa.Text != "TODOS")
                    {
                        // The CASE makes valor negative for uso 7 and leaves it unchanged
                        // otherwise, so sums over this column net those rows out; descricao comes
                        // from tabelasitens table 31 matched on historico and moeda from table 25
                        // matched on tipo, and only rows with status false are kept, ordered by
                        // data.
                        Caixa = sql_.RetornaDataSet("SELECT CASE WHEN c.uso = 1 then c.valor when c.uso = 7 then -c.valor else c.valor end AS valor,c.*,tb.descricao,tb2.descricao AS moeda " +
                        " FROM caixa_movimento c,tabelasitens tb,tabelasitens tb2 WHERE caixa_id = " + dts1.caixa.Rows[0]["record_id"] +
                        " AND  tb.item = c.historico " +
                        " AND tb.tabela_id = 31 " +
                        " AND tb2.item = c.tipo " +
                        " AND tb2.tabela_id = 25 " +
                        " AND  c.status = false " +
                        " ORDER BY c.data").Tables[0];
                        // Applies the payment-type filter while copying Caixa into
                        // dts1.caixa_movimento.
                        Filtro();
                    }
                    else
                    {
                        // Caixa ids are joined into the IN list; for example caixas 12 and 15
                        // opened that day give "caixa_id in(12,15)".
                        List<string> lista = new List<string>();

                        for (int CAI = 0; CAI < dts1.caixa.Rows.Count; CAI++)
                        {
                            lista.Add(dts1.caixa.Rows[CAI]["record_id"].ToString());
                        }

                        Caixa = sql_.RetornaDataSet("SELECT CASE WHEN c.uso = 1 then c.valor when c.uso = 7 then -c.valor else c.valor end AS valor,c.*,tb.descricao,tb2.descricao AS moeda " +
                        " FROM caixa_movimento c,tabelasitens tb,tabelasitens tb2 WHERE caixa_id in(" + string.Join(",", lista) + ") " +
                        " AND  tb.item = c.historico " +
                        " AND tb.tabela_id = 31 " +
                        " AND tb2.item = c.tipo " +
                        " AND tb2.tabela_id = 25 " +
                        " AND  c.status = false " +
                        " ORDER BY c.data").Tables[0];
                        Filtro();
                    }
                    
                    // Sorting through the binding source orders what bound consumers see by
                    // pedido, not the stored row order of dts1.caixa_movimento itself.
                    caixa_movimentoBindingSource.Sort = "pedido";
                    caixa_movimentoBindingSource.EndEdit();

                    // Distinct nrocomum values of the filtered movements, used as the IN list of
                    // the complement query; rows with 7, 7 and 9 give the list 7,9.
                    var nrocomum = new List<int>();

                    for (int CAI = 0; CAI < dts1.caixa_movimento.Rows.Count; CAI++)
                    {
                        if (!nrocomum.Contains(Convert.ToInt32(dts1.caixa_movimento.Rows[CAI]["nrocomum"])))
                            nrocomum.Add(Convert.ToInt32(dts1.caixa_movimento.Rows[CAI]["nrocomum"]));
                    }


                    // The complemento column is added only on first use, since adding a column
                    // name that already exists would throw.
                    if (!dts1.caixa_movimento.Columns.Contains("complemento"))
                        dts1.caixa_movimento.Columns.Add("complemento", typeof(String));
                    // An empty list means the type filter removed every movement, which ends in
                    // the "Nenhuma movimentacao" message instead of the report.
                    if (nrocomum.Count > 0)
                    {
                        // Fetches complemento plus the administrator and network names from
                        // corrente joined to contas on auxiliar_conta, for this company and these
                        // nrocomum values.
                        DataTable dt = sql_.RetornaDataSet("SELECT " +
                                                             "co.complemento, " +
                                                             "co.nrocomum, " +
                                                             "co.nome_conta AS nome_administradora, " +
                                                             "c.descricao AS nome_rede " +
                                                             " FROM corrente co, " +
                                                             " contas c " +
                                                             " WHERE co.empresa_id = c.empresa_id " +
                                                             " AND co.auxiliar_conta = c.auxiliar " +
                                                             " AND co.empresa_id = " + Empresa + " AND co.nrocomum in(" + string.Join(",", nrocomum) + ")").Tables[0];

                        // Each movement takes its values from the first matching corrente row;
                        // movements with no match keep whatever they already held.
                        for (int CAI = 0; CAI < dts1.caixa_movimento.Rows.Count; CAI++)
                        {
                            DataRow[] linha = dt.Select("nrocomum = " + dts1.caixa_movimento.Rows[CAI]["nrocomum"]);
                            if (linha.Length > 0)
                            {
                                dts1.caixa_movimento.Rows[CAI]["complemento"] = linha[0]["complemento"];
                                dts1.caixa_movimento.Rows[CAI]["nome_administradora"] = linha[0]["nome_administradora"];
                                dts1.caixa_movimento.Rows[CAI]["nome_rede"] = linha[0]["nome_rede"];
                            }
                        }



                        // The checked boxes become a SQL IN list on cx.tipo for the sales total;
                        // with none checked no type clause is added, so every type is summed.
                        string sqltipo = "";
                        var tiposFiltro = new List<string>();

                        if (ckDinheiro.Checked) { tiposFiltro.Add("1"); }
                        if (ckCrediario.Checked) { tiposFiltro.Add("5"); }
                        if (ckCartaoCred.Checked) { tiposFiltro.Add("3"); }
                        if (ckCartaoDeb.Checked) { tiposFiltro.Add("2"); }
                        if (ckCheque.Checked) { tiposFiltro.Add("4"); }
                        if (ckChequeTerc.Checked) { tiposFiltro.Add("10"); }
                        if (ckDuplicata.Checked) { tiposFiltro.Add("8"); }
                        if (ckBoleto.Checked) { tiposFiltro.Add("6"); }
                        if (ckPIX.Checked) { tiposFiltro.Add("30"); }
                        if (ckOutros.Checked) { tiposFiltro.Add("25"); }

                        if (tiposFiltro.Count > 0)
                        {
                            sqltipo = " AND cx.tipo IN (" + string.Join(",", tiposFiltro) + ")";
                        }

                        // CALCULA OS TOTAIS DE VENDA
                        try
                        {
                        }
                        catch { }

                        // Same operator rule as the caixa query, applied to the total query.
                        string sqlComboUsuario = "";
                        if (comboCaixa.Text != "TODOS")
                        {
                            sqlComboUsuario = " AND usuario = '" + comboCaixa.Text.Replace("'", "''") + "'";
                        }
                        dtTotalVendas.Clear();
                        // Sums valor of movements with pedido above 0 and uso 1 in caixas opened
                        // on the chosen day, bounded from midnight to one second before the next
                        // midnight, e.g. 00:00:00 to 23:59:59. Merge with MissingSchemaAction.Add
                        // lets the empty table take the total_venda column on first use.
                        dtTotalVendas.Merge(sql_.RetornaDataSet("SELECT " +
                           "SUM(cx.valor) AS total_venda " +
                           "FROM caixa_movimento cx, caixa cax WHERE cx.empresa_id = " + Empresa +
                           " AND cx.pedido > 0 " +
                           "AND CAST(cax.abertura_dia AS DATE) BETWEEN " +
                           "'" + dateInicial.Value.Date + "' AND '" + dateInicial.Value.Date.AddDays(1).AddSeconds(-1) + "' " +
                           "AND cx.uso = 1 " +
                           "AND cx.caixa_id = cax.record_id " +
                           "AND cx.empresa_id = cax.empresa_id " +
                           "AND cx.caixa_id > 0 " + sqlComboUsuario + sqltipo + " ").Tables[0], true, MissingSchemaAction.Add);

                        if (dtTotalVendas.Rows.Count > 0)
                        {
                            dtTotalVendas.Rows[0]["total_venda"] = String.IsNullOrEmpty(dtTotalVendas.Rows[0]["total_venda"].ToString()) ? "0" : dtTotalVendas.Rows[0]["total_venda"].ToString();
                            total_venda = Convert.ToDouble(dtTotalVendas.Rows[0]["total_venda"]);
                        }
                        else
                        {
                            total_venda = 0;
                        }


                        // The report form is shown modally and disposed once closed, so this
                        // handler does not return until the user leaves the report.
                        var relatorio_venda = new Ge_37_10();
                        relatorio_venda.ShowDialog();
                        relatorio_venda.Dispose();
                    }
                    else
                    {
                        MessageBox.Show("Nenhuma movimentacao neste dia!", "Atenção!", MessageBoxButtons.OK, MessageBoxIcon.Asterisk);
                    }
                }

            }

            else if (radioPeriodo.Checked == true)
            {
                // Period mode; only caixa_movimento and Caixa are cleared here, so dts1.caixa
                // keeps whatever the day mode last loaded into it.
                dts1.caixa_movimento.Clear();
                Caixa.Clear();
                // CAIXAS and TIPOS are built as comma-separated lists for the IN clauses of the
                // movement query.
                String CAIXAS = String.Empty;
                String TIPOS = String.Empty;

                string sqlUsuario2 = "";
                if (comboCaixa.Text != "TODOS")
                {
                    sqlUsuario2 = " AND usuario = '" + comboCaixa.Text.Replace("'", "''") + "'";
                }

                // This company's caixas whose abertura_dia lies between the two picker values,
                // optionally for one operator.
                DataTable dts = sql_.RetornaDataSet("SELECT " +
                                                "* " +
                                                "FROM caixa " +
                                                " WHERE empresa_id = " + Empresa + sqlUsuario2 +
                                                " AND abertura_dia BETWEEN " +
                                                " '" + dateInicial.Value + "' AND '" + dateFinal.Value + "'").Tables[0];

                // No caixa in the range shows "Sem registros no período!"; a range whose caixas
                // have no matching movements shows the same message further down.
                if (dts.Rows.Count > 0)
                {
                    for (int CAI = 0; CAI < dts.Rows.Count; CAI++)
                    {
                        // The first id is taken alone and later ids are appended with a comma, so
                        // record ids 12, 15 and 20 produce "12,15,20".
                        CAIXAS = CAIXAS.Trim().Length == 0 ? dts.Rows[CAI]["record_id"].ToString().Trim() : CAIXAS + "," + dts.Rows[CAI]["record_id"].ToString().Trim();
                    }


                    // Codes are appended in this fixed order regardless of click order; ticking
                    // Cartão Déb. and PIX gives "2,30".
                    if (ckCartaoCred.Checked == true)
                        TIPOS = TIPOS.Trim().Length == 0 ? "3" : TIPOS + ",3";
                    if (ckCartaoDeb.Checked == true)
                        TIPOS = TIPOS.Trim().Length == 0 ? "2" : TIPOS + ",2";
                    if (ckCheque.Checked == true)
                        TIPOS = TIPOS.Trim().Length == 0 ? "4" : TIPOS + ",4";
                    if (ckChequeTerc.Checked == true)
                        TIPOS = TIPOS.Trim().Length == 0 ? "10" : TIPOS + ",10";
                    if (ckCrediario.Checked == true)
                        TIPOS = TIPOS.Trim().Length == 0 ? "5" : TIPOS + ",5";
                    if (ckDinheiro.Checked == true)
                        TIPOS = TIPOS.Trim().Length == 0 ? "1" : TIPOS + ",1";
                    if (ckDuplicata.Checked == true)
                        TIPOS = TIPOS.Trim().Length == 0 ? "8" : TIPOS + ",8";
                    if (ckBoleto.Checked == true)
                        TIPOS = TIPOS.Trim().Length == 0 ? "6" : TIPOS + ",6";
                    if (ckPIX.Checked == true)
                        TIPOS = TIPOS.Trim().Length == 0 ? "30" : TIPOS + ",30";
                    if (ckOutros.Checked == true)
                        TIPOS = TIPOS.Trim().Length == 0 ? "25" : TIPOS + ",25";
                    // With no box checked a fixed list of codes is used instead, so the query
                    // never receives an empty IN ().
                    if (TIPOS.Trim().Length == 0)
                        TIPOS = "1,2,3,4,5,6,7,8,9,10,11,25,30";


                    // Same valor CASE, tabelasitens joins and status rule as the day mode, but the
                    // type filter is applied in SQL and rows are ordered by caixa_id, tipo and
                    // data.
                    DataTable dtb = sql_.RetornaDataSet("SELECT  CASE WHEN c.uso = 1 then c.valor when c.uso = 7 then -c.valor else c.valor end AS valor,c.*,tb.descricao,tb2.descricao AS moeda " +
                    " FROM caixa_movimento c,tabelasitens tb,tabelasitens tb2 WHERE caixa_id IN (" + CAIXAS + ")" +
                    " AND c.empresa_id = "+Empresa+" AND c.tipo in (" + TIPOS + ") " + "AND tb.item = c.historico " +
                    " AND tb.tabela_id = 31 " +
                    " AND tb2.item = c.tipo " +
                    " AND tb2.tabela_id = 25 " +
                    " AND c.status = false " +
                    " ORDER BY c.caixa_id,c.tipo, c.data "
                    ).Tables[0];

                    if (dtb.Rows.Count > 0)
                    {
                        // Caixa is cleared and merged rather than reassigned, then copied whole
                        // into dts1.caixa_movimento without passing through Filtro.
                        Caixa.Clear();
                        Caixa.Merge(dtb);
                        dts1.caixa_movimento.Merge(Caixa);
                        caixa_movimentoBindingSource.EndEdit();

                        // ==================
                        // BUSCA RAZAO_CLI
                        // ==================
                        var nrocomum = new List<int>();


                        // Distinct nrocomum values, as in the day branch; dtb having rows
                        // guarantees this list is non-empty here.
                        for (int CAI = 0; CAI < dts1.caixa_movimento.Rows.Count; CAI++)
                        {
                            if (!nrocomum.Contains(Convert.ToInt32(dts1.caixa_movimento.Rows[CAI]["nrocomum"])))
                                nrocomum.Add(Convert.ToInt32(dts1.caixa_movimento.Rows[CAI]["nrocomum"]));
                        }


                        // Added only when absent, as in the day branch.
                        if (!dts1.caixa_movimento.Columns.Contains("complemento"))
                            dts1.caixa_movimento.Columns.Add("complemento", typeof(String));




                        // Unlike the day branch, only corrente rows with valor above 0,
                        // diversos_id above 0 and tipo 2 or 3 match, and nome_conta feeds
                        // nome_rede while descricao feeds nome_administradora.
                        DataTable dt = sql_.RetornaDataSet("SELECT co.complemento, " +
                                                        "co.nrocomum, " +
                                                        "co.nome_conta AS nome_rede, " +
                                                        "c.descricao AS nome_administradora " +
                                                        "FROM corrente co, contas c " +
                                                        "WHERE co.empresa_id = c.empresa_id " +
                                                        "AND co.auxiliar_conta = c.auxiliar " +
                                                        "AND co.empresa_id = " + Empresa + " AND co.valor > 0 AND co.diversos_id > 0 AND co.tipo IN(2,3) AND co.nrocomum in(" + string.Join(",", nrocomum) + ")").Tables[0];

                        // The first match per nrocomum fills the three columns; unmatched
                        // movements are left as they are.
                        for (int CAI = 0; CAI < dts1.caixa_movimento.Rows.Count; CAI++)
                        {
                            DataRow[] linha = dt.Select("nrocomum = " + dts1.caixa_movimento.Rows[CAI]["nrocomum"]);
                            if (linha.Length > 0)
                            {
                                dts1.caixa_movimento.Rows[CAI]["complemento"] = linha[0]["complemento"];
                                dts1.caixa_movimento.Rows[CAI]["nome_administradora"] = linha[0]["nome_administradora"];
                                dts1.caixa_movimento.Rows[CAI]["nome_rede"] = linha[0]["nome_rede"];
                            }
                        }
                        // ========================
                        // FIM RAZAO_CLI
                        // =========================

                        string sqltipo = "";
                        // Same code list as the day branch, used only by the total query below.
                        var tiposFiltro = new List<string>();

                        if (ckDinheiro.Checked) { tiposFiltro.Add("1"); }
                        if (ckCrediario.Checked) { tiposFiltro.Add("5"); }
                        if (ckCartaoCred.Checked) { tiposFiltro.Add("3"); }
                        if (ckCartaoDeb.Checked) { tiposFiltro.Add("2"); }
                        if (ckCheque.Checked) { tiposFiltro.Add("4"); }
                        if (ckChequeTerc.Checked) { tiposFiltro.Add("10"); }
                        if (ckDuplicata.Checked) { tiposFiltro.Add("8"); }
                        if (ckBoleto.Checked) { tiposFiltro.Add("6"); }
                        if (ckPIX.Checked) { tiposFiltro.Add("30"); }
                        if (ckOutros.Checked) { tiposFiltro.Add("25"); }

                        if (tiposFiltro.Count > 0)
                        {
                            sqltipo = " AND cx.tipo IN (" + string.Join(",", tiposFiltro) + ")";
                        }

                        // CALCULA OS TOTAIS DE VENDA
                        try
                        {
                        }
                        catch { }

                        string sqlComboUsuario = "";
                        if (comboCaixa.Text != "TODOS")
                        {
                            sqlComboUsuario = " AND usuario = '" + comboCaixa.Text.Replace("'", "''") + "'";
                        }

                        dtTotalVendas.Clear();
                        // Here the range is applied to each movement's own data rather than to the
                        // caixa's opening day, from midnight of dateInicial to one second before
                        // the day after dateFinal; the 1st to the 3rd covers the 1st 00:00:00
                        // through the 3rd 23:59:59.
                        dtTotalVendas.Merge(sql_.RetornaDataSet("SELECT " +
                           "SUM(cx.valor) AS total_venda " +
                           "FROM caixa_movimento cx, caixa cax WHERE cx.empresa_id = " + Empresa +
                           " AND cx.pedido > 0 " +
                           "AND CAST(cx.data AS DATE) BETWEEN " +
                           "'" + dateInicial.Value.Date + "' AND '" + dateFinal.Value.Date.AddDays(1).AddSeconds(-1) + "' "  +
                           "AND cx.uso = 1 " +
                           "AND cx.caixa_id = cax.record_id " +
                           "AND cx.empresa_id = cax.empresa_id " +
                           "AND cx.caixa_id > 0 " + sqlComboUsuario + sqltipo + " ").Tables[0], true, MissingSchemaAction.Add);

                        // A DBNull sum is rewritten as "0" before conversion, as in the day
                        // branch.
                        if (dtTotalVendas.Rows.Count > 0)
                        {
                            dtTotalVendas.Rows[0]["total_venda"] = String.IsNullOrEmpty(dtTotalVendas.Rows[0]["total_venda"].ToString()) ? "0" : dtTotalVendas.Rows[0]["total_venda"].ToString();
                            total_venda = Convert.ToDouble(dtTotalVendas.Rows[0]["total_venda"]);
                        }
                        else
                        {
                            total_venda = 0;
                        }


                        // Opened modally and disposed once closed, like the day branch.
                        var relatorio_venda = new Ge_37_10();
                        relatorio_venda.ShowDialog();
                        relatorio_venda.Dispose();
                    }
                    else
                    {
                        // Caixas existed in the range but no movement passed the type and status
                        // filters.
                        MessageBox.Show("Sem registros no período!", "Atenção...", MessageBoxButtons.OK, MessageBoxIcon.Asterisk);
                    }
                }
                else
                {
                    MessageBox.Show("Sem registros no período!", "Atenção...", MessageBoxButtons.OK, MessageBoxIcon.Asterisk);
                }
            }

        }

        /// <summary>
        /// Activates the tool tips while checkBox_controles is checked and deactivates them
        /// otherwise.
        /// </summary>
        private void checkBox1_CheckStateChanged(object sender, EventArgs e)
        {
            if (checkBox_controles.Checked == true)
            {
                toolTip.Active = true;
                pictureBox_helpControles.Visible = true;
            }
            else
            {
                toolTip.Active = false;
                pictureBox_helpControles.Visible = true;
            }
        }

        /// <summary>
        /// Opens Ge_61_00 for "Fa_11_00" as a modal dialog, then returns focus to the operator
        /// combo.
        /// </summary>
        private void button1_Click(object sender, EventArgs e)
        {
            Ge_61_00 negrito = new Ge_61_00("Fa_11_00");
            negrito.ShowDialog();
            negrito.Close();
            comboCaixa.Focus();
        }

        private void btnFecha_Click(object sender, EventArgs e)
        {

        }

        private void btnFiltro_Click(object sender, EventArgs e)
        {
            
        }

        /// <summary>
        /// Click fires after Checked has flipped, so Checked here is the new state. Ticking appends
        /// code 1 to Pagamentos and Filtro_; unticking deletes the code 1 rows and rebuilds Filtro_
        /// from the rows left, so "1,4" becomes "4". Each payment handler below follows this
        /// pattern with its own code.
        /// </summary>
        private void ckDinheiro_Click(object sender, EventArgs e)
        {
            if (ckDinheiro.Checked == true)
            {
                DataRow dr = Pagamentos.NewRow();
                dr["item"] = 1;
                Pagamentos.Rows.Add(dr);

                // The first code goes in without a leading comma so the IN expression stays valid.
                if (Filtro_.Length == 0) { Filtro_ = "1"; }
                else
                {
                    Filtro_ = Filtro_ + ",1";
                }
            }
            else if (ckDinheiro.Checked == false)
            {
                // Filtro_ is rebuilt from scratch rather than edited, so the remaining codes keep
                // their order in Pagamentos.
                Filtro_ = "";
                for (int FILTRO = 0; FILTRO < Pagamentos.Rows.Count; FILTRO++)
                {
                    // Rows already marked deleted are skipped, since reading a column of a deleted
                    // row throws.
                    if (Pagamentos.Rows[FILTRO].RowState != DataRowState.Deleted)
                    {
                        if (Convert.ToInt32(Pagamentos.Rows[FILTRO]["item"]) == 1)
                        {
                            Pagamentos.Rows[FILTRO].Delete();
                        }
                    }
                }

                // Joins the remaining item codes with commas; with no rows left Filtro_ stays
                // empty and Filtro applies no type filter.
                for (int CONT = 0; CONT < Pagamentos.Rows.Count; CONT++)
                {
                    if (Filtro_.Trim().Length == 0)
                    {
                        Filtro_ = Pagamentos.Rows[CONT]["item"].ToString();
                    }
                    else
                    {
                        Filtro_ = Filtro_ + "," + Pagamentos.Rows[CONT]["item"].ToString();
                    }
                }
            }
        }

        /// <summary>
        /// Same pattern as ckDinheiro_Click, with code 5.
        /// </summary>
        private void ckCrediario_Click(object sender, EventArgs e)
        {
            if (ckCrediario.Checked == true)
            {
                DataRow dr = Pagamentos.NewRow();
                dr["item"] = 5;
                Pagamentos.Rows.Add(dr);

                if (Filtro_.Length == 0) { Filtro_ = "5"; }
                else
                {
                    Filtro_ = Filtro_ + ",5";
                }
            }
            else if (ckCrediario.Checked == false)
            {
                Filtro_ = "";
                for (int FILTRO = 0; FILTRO < Pagamentos.Rows.Count; FILTRO++)
                {
                    if (Pagamentos.Rows[FILTRO].RowState != DataRowState.Deleted)
                    {
                        if (Convert.ToInt32(Pagamentos.Rows[FILTRO]["item"]) == 5)
                        {
                            Pagamentos.Rows[FILTRO].Delete();
                        }
                    }
                }

                for (int CONT = 0; CONT < Pagamentos.Rows.Count; CONT++)
                {
                    if (Filtro_.Trim().Length == 0)
                    {
                        Filtro_ = Pagamentos.Rows[CONT]["item"].ToString();
                    }
                    else
                    {
                        Filtro_ = Filtro_ + "," + Pagamentos.Rows[CONT]["item"].ToString();
                    }
                }
            }
        }

        /// <summary>
        /// Same pattern as ckDinheiro_Click, with code 3.
        /// </summary>
        private void ckCartaoCred_Click(object sender, EventArgs e)
        {
            if (ckCartaoCred.Checked == true)
            {
                DataRow dr = Pagamentos.NewRow();
                dr["item"] = 3;
                Pagamentos.Rows.Add(dr);

                if (Filtro_.Length == 0) { Filtro_ = "3"; }
                else
                {
                    Filtro_ = Filtro_ + ",3";
                }
            }
            else if (ckCartaoCred.Checked == false)
            {
                Filtro_ = "";
                for (int FILTRO = 0; FILTRO < Pagamentos.Rows.Count; FILTRO++)
                {
                    if (Pagamentos.Rows[FILTRO].RowState != DataRowState.Deleted)
                    {
                        if (Convert.ToInt32(Pagamentos.Rows[FILTRO]["item"]) == 3)
                        {
                            Pagamentos.Rows[FILTRO].Delete();
                        }
                    }
                }

                for (int CONT = 0; CONT < Pagamentos.Rows.Count; CONT++)
                {
                    if (Filtro_.Trim().Length == 0)
                    {
                        Filtro_ = Pagamentos.Rows[CONT]["item"].ToString();
                    }
                    else
                    {
                        Filtro_ = Filtro_ + "," + Pagamentos.Rows[CONT]["item"].ToString();
                    }
                }
            }
        }

        /// <summary>
        /// Same pattern as ckDinheiro_Click, with code 2.
        /// </summary>
        private void ckCartaoDeb_Click(object sender, EventArgs e)
        {
            if (ckCartaoDeb.Checked == true)
            {
                DataRow dr = Pagamentos.NewRow();
                dr["item"] = 2;
                Pagamentos.Rows.Add(dr);

                if (Filtro_.Length == 0) { Filtro_ = "2"; }
                else
                {
                    Filtro_ = Filtro_ + ",2";
                }
            }
            else if (ckCartaoDeb.Checked == false)
            {
                Filtro_ = "";
                for (int FILTRO = 0; FILTRO < Pagamentos.Rows.Count; FILTRO++)
                {
                    if (Pagamentos.Rows[FILTRO].RowState != DataRowState.Deleted)
                    {
                        if (Convert.ToInt32(Pagamentos.Rows[FILTRO]["item"]) == 2)
                        {
                            Pagamentos.Rows[FILTRO].Delete();
                        }
                    }
                }

                for (int CONT = 0; CONT < Pagamentos.Rows.Count; CONT++)
                {
                    if (Filtro_.Trim().Length == 0)
                    {
                        Filtro_ = Pagamentos.Rows[CONT]["item"].ToString();
                    }
                    else
                    {
                        Filtro_ = Filtro_ + "," + Pagamentos.Rows[CONT]["item"].ToString();
                    }
                }
            }
        }

        /// <summary>
        /// Same pattern as ckDinheiro_Click, with code 4.
        /// </summary>
        private void ckCheque_Click(object sender, EventArgs e)
        {
            if (ckCheque.Checked == true)
            {
                DataRow dr = Pagamentos.NewRow();
                dr["item"] = 4;
                Pagamentos.Rows.Add(dr);

                if (Filtro_.Length == 0) { Filtro_ = "4"; }
                else
                {
                    Filtro_ = Filtro_ + ",4";
                }
            }
            else if (ckCheque.Checked == false)
            {
                Filtro_ = "";
                for (int FILTRO = 0; FILTRO < Pagamentos.Rows.Count; FILTRO++)
                {
                    if (Pagamentos.Rows[FILTRO].RowState != DataRowState.Deleted)
                    {
                        if (Convert.ToInt32(Pagamentos.Rows[FILTRO]["item"]) == 4)
                        {
                            Pagamentos.Rows[FILTRO].Delete();
                        }
                    }
                }

                for (int CONT = 0; CONT < Pagamentos.Rows.Count; CONT++)
                {
                    if (Filtro_.Trim().Length == 0)
                    {
                        Filtro_ = Pagamentos.Rows[CONT]["item"].ToString();
                    }
                    else
                    {
                        Filtro_ = Filtro_ + "," + Pagamentos.Rows[CONT]["item"].ToString();
                    }
                }
            }
        }

        /// <summary>
        /// Same pattern as ckDinheiro_Click, with code 10.
        /// </summary>
        private void ckChequeTerc_Click(object sender, EventArgs e)
        {
            if (ckChequeTerc.Checked == true)
            {
                DataRow dr = Pagamentos.NewRow();
                dr["item"] = 10;
                Pagamentos.Rows.Add(dr);

                if (Filtro_.Length == 0) { Filtro_ = "10"; }
                else
                {
                    Filtro_ = Filtro_ + ",10";
                }
            }
            else if (ckChequeTerc.Checked == false)
            {
                Filtro_ = "";
                for (int FILTRO = 0; FILTRO < Pagamentos.Rows.Count; FILTRO++)
                {
                    if (Pagamentos.Rows[FILTRO].RowState != DataRowState.Deleted)
                    {
                        if (Convert.ToInt32(Pagamentos.Rows[FILTRO]["item"]) == 10)
                        {
                            Pagamentos.Rows[FILTRO].Delete();
                        }
                    }
                }

                for (int CONT = 0; CONT < Pagamentos.Rows.Count; CONT++)
                {
                    if (Filtro_.Trim().Length == 0)
                    {
                        Filtro_ = Pagamentos.Rows[CONT]["item"].ToString();
                    }
                    else
                    {
                        Filtro_ = Filtro_ + "," + Pagamentos.Rows[CONT]["item"].ToString();
                    }
                }
            }
        }

        /// <summary>
        /// Same pattern as ckDinheiro_Click, with code 8.
        /// </summary>
        private void ckDuplicata_Click(object sender, EventArgs e)
        {
            if (ckDuplicata.Checked == true)
            {
                DataRow dr = Pagamentos.NewRow();
                dr["item"] = 8;
                Pagamentos.Rows.Add(dr);

                if (Filtro_.Length == 0) { Filtro_ = "8"; }
                else
                {
                    Filtro_ = Filtro_ + ",8";
                }
            }
            else if (ckDuplicata.Checked == false)
            {
                Filtro_ = "";
                for (int FILTRO = 0; FILTRO < Pagamentos.Rows.Count; FILTRO++)
                {
                    if (Pagamentos.Rows[FILTRO].RowState != DataRowState.Deleted)
                    {
                        if (Convert.ToInt32(Pagamentos.Rows[FILTRO]["item"]) == 8)
                        {
                            Pagamentos.Rows[FILTRO].Delete();
                        }
                    }
                }

                for (int CONT = 0; CONT < Pagamentos.Rows.Count; CONT++)
                {
                    if (Filtro_.Trim().Length == 0)
                    {
                        Filtro_ = Pagamentos.Rows[CONT]["item"].ToString();
                    }
                    else
                    {
                        Filtro_ = Filtro_ + "," + Pagamentos.Rows[CONT]["item"].ToString();
                    }
                }
            }
        }

        private void dateInicial_ValueChanged(object sender, EventArgs e)
        {
            
        }

        /// <summary>
        /// Shared Click handler of radioDia and radioPeriodo, also called from Shown; dateFinal is
        /// enabled only while the period mode is selected.
        /// </summary>
        private void radioPeriodo_Click(object sender, EventArgs e)
        {
            if (radioDia.Checked == true) dateFinal.Enabled = false;
            if (radioPeriodo.Checked == true) dateFinal.Enabled = true;
        }

        /// <summary>
        /// Shared CheckedChanged handler of all four radio buttons; switching raises it for both
        /// the old and the new choice, so the checked one turns maroon and the other royal blue.
        /// </summary>
        private void radioPedido_CheckedChanged(object sender, EventArgs e)
        {
            RadioButton radio = (RadioButton)sender;
            radio.ForeColor = radio.Checked ? Color.Maroon : Color.RoyalBlue;
        }

        private void ckDinheiro_CheckStateChanged(object sender, EventArgs e)
        {
            
        }

        /// <summary>
        /// CheckedChanged handler wired to eight of the ten payment boxes in InitializeComponent;
        /// it colors the box maroon while checked and royal blue when cleared.
        /// </summary>
        private void ckDinheiro_CheckedChanged(object sender, EventArgs e)
        {
            CheckBox check = (CheckBox)sender;
            check.ForeColor = check.Checked ? Color.Maroon : Color.RoyalBlue;
        }

        /// <summary>
        /// Same pattern as ckDinheiro_Click, with code 6.
        /// </summary>
        private void ckBoleto_Click(object sender, EventArgs e)
        {
            if (ckBoleto.Checked == true)
            {
                DataRow dr = Pagamentos.NewRow();
                dr["item"] = 6;
                Pagamentos.Rows.Add(dr);

                if (Filtro_.Length == 0) { Filtro_ = "6"; }
                else
                {
                    Filtro_ = Filtro_ + ",6";
                }
            }
            else if (ckBoleto.Checked == false)
            {
                Filtro_ = "";
                for (int FILTRO = 0; FILTRO < Pagamentos.Rows.Count; FILTRO++)
                {
                    if (Pagamentos.Rows[FILTRO].RowState != DataRowState.Deleted)
                    {
                        if (Convert.ToInt32(Pagamentos.Rows[FILTRO]["item"]) == 6)
                        {
                            Pagamentos.Rows[FILTRO].Delete();
                        }
                    }
                }

                for (int CONT = 0; CONT < Pagamentos.Rows.Count; CONT++)
                {
                    if (Filtro_.Trim().Length == 0)
                    {
                        Filtro_ = Pagamentos.Rows[CONT]["item"].ToString();
                    }
                    else
                    {
                        Filtro_ = Filtro_ + "," + Pagamentos.Rows[CONT]["item"].ToString();
                    }
                }
            }

        }

        /// <summary>
        /// Same pattern as ckDinheiro_Click, with code 25.
        /// </summary>
        private void ckOutros_Click(object sender, EventArgs e)
        {
            if (ckOutros.Checked == true)
            {
                DataRow dr = Pagamentos.NewRow();
                dr["item"] = 25;
                Pagamentos.Rows.Add(dr);

                if (Filtro_.Length == 0) { Filtro_ = "25"; }
                else
                {
                    Filtro_ = Filtro_ + ",25";
                }
            }
            else if (ckOutros.Checked == false)
            {
                Filtro_ = "";
                for (int FILTRO = 0; FILTRO < Pagamentos.Rows.Count; FILTRO++)
                {
                    if (Pagamentos.Rows[FILTRO].RowState != DataRowState.Deleted)
                    {
                        if (Convert.ToInt32(Pagamentos.Rows[FILTRO]["item"]) == 25)
                        {
                            Pagamentos.Rows[FILTRO].Delete();
                        }
                    }
                }

                for (int CONT = 0; CONT < Pagamentos.Rows.Count; CONT++)
                {
                    if (Filtro_.Trim().Length == 0)
                    {
                        Filtro_ = Pagamentos.Rows[CONT]["item"].ToString();
                    }
                    else
                    {
                        Filtro_ = Filtro_ + "," + Pagamentos.Rows[CONT]["item"].ToString();
                    }
                }
            }

        }

        /// <summary>
        /// Same pattern as ckDinheiro_Click, with code 30.
        /// </summary>
        private void ckPIX_Click(object sender, EventArgs e)
        {
            if (ckPIX.Checked == true)
            {
                DataRow dr = Pagamentos.NewRow();
                dr["item"] = 30;
                Pagamentos.Rows.Add(dr);

                if (Filtro_.Length == 0) { Filtro_ = "30"; }
                else
                {
                    Filtro_ = Filtro_ + ",30";
                }
            }
            else if (ckPIX.Checked == false)
            {
                Filtro_ = "";
                for (int FILTRO = 0; FILTRO < Pagamentos.Rows.Count; FILTRO++)
                {
                    if (Pagamentos.Rows[FILTRO].RowState != DataRowState.Deleted)
                    {
                        if (Convert.ToInt32(Pagamentos.Rows[FILTRO]["item"]) == 30)
                        {
                            Pagamentos.Rows[FILTRO].Delete();
                        }
                    }
                }

                for (int CONT = 0; CONT < Pagamentos.Rows.Count; CONT++)
                {
                    if (Filtro_.Trim().Length == 0)
                    {
                        Filtro_ = Pagamentos.Rows[CONT]["item"].ToString();
                    }
                    else
                    {
                        Filtro_ = Filtro_ + "," + Pagamentos.Rows[CONT]["item"].ToString();
                    }
                }
            }
        }
    }
}
