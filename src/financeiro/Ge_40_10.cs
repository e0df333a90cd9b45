/*
 * Builds a cost-centre listing from the tables held by Ge_40_00.Centrocusto and shows it in a
 * Crystal report once the form appears. Ge_40_10_Shown turns each cost centre with a nonzero
 * auxiliar into a row of dts1.comissao holding its debit, credit and forecast sums. BuscaFilhos
 * then walks the parent links from the first row and copies the tree into dtCC in depth-first
 * order, rolling every descendant's sums into each row through BuscaValores and BuscaCreditos. The
 * rows are then indented by level and given a percentage against forecast. When the entries option
 * is on, they are interleaved with per-account entries read from the database. The result feeds
 * the report's comissao table along with four named parameters.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.Linq;
using Mestre.classes;
using Mestre;

namespace financeiro
{ 
    public partial class Ge_40_10 : Meus_Controles.Form_pai2
    {
        /// <summary>
        /// Report whose comissao table and four parameters are filled at the end of Ge_40_10_Shown
        /// before it is handed to the viewer.
        /// </summary>
        Ge_40_11 rpt_centro = new Ge_40_11();
        /// <summary>
        /// Company and user are read from application settings once, when the form is constructed;
        /// Empresa filters every SQL query and usuario becomes a report parameter.
        /// </summary>
        int Empresa = Mestre.Properties.Settings.Default.SettingEmpresa;        
        string usuario = Mestre.Properties.Settings.Default.SettingUsuario;        
        /// <summary>
        /// Working table that receives the cost-centre tree in print order; Ge_40_10_Shown replaces
        /// it with a clone of dts1.comissao and BuscaFilhos appends to it.
        /// </summary>
        DataTable dtCC = new DataTable();
        DataTable dtValores = new DataTable();
        /// <summary>
        /// Filled with nrocomum-to-name rows only when the titular option is checked and entries
        /// were found, and read only under that same check.
        /// </summary>
        private DataTable dtDiversosNrocomum = new DataTable();
        public Ge_40_10()
        {
            InitializeComponent();
        }

        /// <summary>
        /// Runs once the form appears and reads the cost-centre tables, movements, forecasts,
        /// options and period from Ge_40_00.Centrocusto, so that form must already hold them.
        /// </summary>
        private void Ge_40_10_Shown(object sender, EventArgs e)
        {
            // Clone copies only the schema of comissao, so dtCC starts empty and without the
            // columns added to comissao below.
            dtCC = dts1.comissao.Clone();
            // Both tables need the extra columns; the empty catch swallows any failure, such as a
            // DuplicateNameException for an existing name, and the remaining Adds are then
            // skipped.
            try
            {
                dtCC.Columns.Add("previsto", typeof(double));
                dts1.comissao.Columns.Add("previsto", typeof(double));
                dts1.comissao.Columns.Add("nro_comum_real", typeof(int));
                dtCC.Columns.Add("percentual_previsto", typeof(double));
                dtCC.Columns.Add("nro_comum_real", typeof(int));
            }
            catch
            {}
            
            dtCC.Rows.Clear();
            // Indented names plus appended entry and title text can be long; dtCCNovoCentro is
            // cloned from dtCC and inherits this limit.
            dtCC.Columns["produtos"].MaxLength = 50000;
            int i;
            DataView dv = new DataView(Ge_40_00.Centrocusto.dts1.centro_custo);
            // Cost centres with auxiliar 0 get no row. Each other one becomes a comissao row whose
            // reused columns hold: produtos the description, valor the debits, total the credits,
            // nrocomum the level used for indenting, vendedor the parent's record_id and
            // empresa_id the auxiliar.
            for (i = 0; i < Ge_40_00.Centrocusto.dts1.centro_custo.Rows.Count; i++)
            {
                if (Convert.ToInt64(Ge_40_00.Centrocusto.dts1.centro_custo.Rows[i]["auxiliar"]) != 0)
                {
                    var comissao = dts1.comissao.NewcomissaoRow();
                    comissao.produtos = Ge_40_00.Centrocusto.dts1.centro_custo.Rows[i]["descricao"].ToString();
                    // Debits are movements of tipo 3, and credits (next) are movements of tipo 2,
                    // for this auxiliar; the queries run in memory and the Sum of no rows is 0.
                    var debitos = Ge_40_00.Centrocusto.dts1.centro_custo_m.AsQueryable()
                            .Where(debitos => debitos.tipo == 3
                            && debitos.auxiliar == Convert.ToInt64(Ge_40_00.Centrocusto.dts1.centro_custo.Rows[i]["auxiliar"])).Select(debitos => debitos.valor).Sum();
                    var creditos = Ge_40_00.Centrocusto.dts1.centro_custo_m.AsQueryable()
                            .Where(creditos => creditos.tipo == 2
                            && creditos.auxiliar == Convert.ToInt64(Ge_40_00.Centrocusto.dts1.centro_custo.Rows[i]["auxiliar"])).Select(creditos => creditos.valor).Sum();
                    // The forecast sums dtPrevisto rows of tipo 4 or 5 for the same auxiliar,
                    // reading its untyped columns through Convert.
                    var previstos = Ge_40_00.Centrocusto.dtPrevisto.AsEnumerable().AsQueryable()
                            .Where(previstos => (Convert.ToInt32(previstos["tipo"]) == 4 || Convert.ToInt32(previstos["tipo"]) == 5) && 
                            Convert.ToInt64(previstos["auxiliar"]) == Convert.ToInt64(Ge_40_00.Centrocusto.dts1.centro_custo.Rows[i]["auxiliar"])).Select(previstos => Convert.ToDouble(previstos["valor"])).Sum();


                    dv.RowFilter = "filho =" + Ge_40_00.Centrocusto.dts1.centro_custo.Rows[i]["record_id"].ToString();
                    comissao.valor = debitos;
                    comissao.total = creditos;
                    comissao.nrocomum = Convert.ToInt64(Ge_40_00.Centrocusto.dts1.centro_custo.Rows[i]["grupo"]);
                    comissao.record_id = Convert.ToInt32(Ge_40_00.Centrocusto.dts1.centro_custo.Rows[i]["record_id"]);
                    comissao.vendedor = Convert.ToInt32(Ge_40_00.Centrocusto.dts1.centro_custo.Rows[i]["filho"]);
                    comissao.empresa_id = Convert.ToInt32(Ge_40_00.Centrocusto.dts1.centro_custo.Rows[i]["auxiliar"]);
                    comissao["previsto"] = previstos;

                    dts1.comissao.Rows.Add(comissao);
                }
            }
            // The first row added to comissao is taken as the tree's root; at least one cost
            // centre with a nonzero auxiliar must exist, or Rows[0] throws.
            dtCC.ImportRow(dts1.comissao.Rows[0]);

            // The root shows grand totals over all movements of tipo 3 and tipo 2, whatever their
            // auxiliar, and these overwrite its own sums after BuscaFilhos has run.
            var valores = Ge_40_00.Centrocusto.dts1.centro_custo_m.AsQueryable().Where(tdebitos => tdebitos.tipo == 3).Select(tdebitos => tdebitos.valor).Sum();
            var creditosTotal = Ge_40_00.Centrocusto.dts1.centro_custo_m.AsQueryable().Where(tcreditos => tcreditos.tipo == 2).Select(tcreditos => tcreditos.valor).Sum();
            // Appends every descendant of the root to dtCC in depth-first order, so each child
            // follows its parent as the report prints it.
            BuscaFilhos(Convert.ToInt32(dts1.comissao.Rows[0]["record_id"]));

            dtCC.Rows[0]["valor"] = valores;
            dtCC.Rows[0]["total"] = creditosTotal;
            double percentual_previsto = 0;
            for(int i2 = 0; i2 < dtCC.Rows.Count; i2++)
            {
                percentual_previsto = 0;
                // Indents five spaces per level: nrocomum 2 gives ten leading spaces.
                dtCC.Rows[i2]["produtos"] = Espacar(dtCC.Rows[i2]["produtos"].ToString(), (Convert.ToInt32(dtCC.Rows[i2]["nrocomum"]) * 5));
                // A DBNull value renders as an empty string, so missing sums are stored as 0
                // before the arithmetic below.
                if(dtCC.Rows[i2]["valor"].ToString() == "")
                { dtCC.Rows[i2]["valor"] = "0"; }
                if(dtCC.Rows[i2]["total"].ToString() == "")
                { dtCC.Rows[i2]["total"] = "0"; }
                // Net result as a percentage of forecast: total 1500, valor 500 and previsto 2000
                // give 50. The quotient is kept only when previsto is positive, since double
                // division by 0 gives infinity or NaN instead of throwing.
                percentual_previsto = ((Convert.ToDouble(dtCC.Rows[i2]["total"]) - Convert.ToDouble(dtCC.Rows[i2]["valor"])) * 100) / Convert.ToDouble(dtCC.Rows[i2]["previsto"]);
                
				if (Convert.ToDouble(dtCC.Rows[i2]["previsto"]) > 0)
                { 
					dtCC.Rows[i2]["percentual_previsto"] = percentual_previsto; 
				}
                else
                { dtCC.Rows[i2]["percentual_previsto"] = 0; }

                // tipo 0 marks cost-centre rows; the entry rows added below get tipo 1.
                dtCC.Rows[i2]["tipo"] = 0;
            }

            DataTable dtCCNovoCentro = new DataTable();
            DataTable dtTitulosCentro = new DataTable();
            dtCCNovoCentro = dtCC.Clone();

            // Entries are added only when the option is checked and Centrocusto lists at least one
            // auxiliar; otherwise the else branch copies the tree unchanged.
            if (Ge_40_00.Centrocusto.ckExibirLancamentos.Checked == true && Ge_40_00.Centrocusto.auxiliares_centro.Count > 0)
            {
                comandos_sql sql_lancamentos = new comandos_sql();

                DataTable dtLancamentos = new DataTable();
                // Joins current-account entries to their cost-centre splits for this company,
                // movement types 2, 3, 8 and 9, and the chosen period. The end bound is the last
                // second of the end day, so entries dated that day are included.
                dtLancamentos.Merge(sql_lancamentos.RetornaDataSet("SELECT DISTINCT cc.auxiliar, c.complemento, c.data, c.valor, cc.valor as valor_centro, c.historico_id, c.nrocomum " +
                    " FROM corrente c, centro_custo_m cc " +
                    " WHERE c.empresa_id = cc.empresa_id AND c.nrocomum = cc.nrocomum " +
                    "  AND cc.tipo IN(2, 3, 9, 8) AND c.situacao = true AND c.empresa_id = " + Empresa.ToString() +
                    " AND c.auxiliar_conta = cc.auxiliar_c AND c.data BETWEEN '" + Ge_40_00.Centrocusto.dtInicio.Value.Date + "' AND '" + Ge_40_00.Centrocusto.dtFim.Value.Date.AddDays(1).AddSeconds(-1) + "'" +
                    " ORDER BY c.data, c.complemento, cc.auxiliar").Tables[0]);

                // Looks up the name of the linked diversos record for each entry's nrocomum, to
                // append to the entry text.
                if (Ge_40_00.Centrocusto.ckMostrarTitular.Checked == true)
                {
                    List<int> ListNroComum = new List<int>();
                    for (int i2 = 0; i2 < dtLancamentos.Rows.Count; i2++)
                    {
                        ListNroComum.Add(Convert.ToInt32(dtLancamentos.Rows[i2]["nrocomum"]));
                    }
                    // The nrocomum list may repeat values, which IN accepts; the query is skipped
                    // when there are no entries, since an empty IN list is not valid SQL.
                    if (ListNroComum.Count > 0)
                    {
                        dtDiversosNrocomum = sql_lancamentos.RetornaDataSet("SELECT distinct c.nrocomum, c.diversos_id, d.nome " +
                            " FROM corrente c, diversos d " +
                            " WHERE " +
                            " d.record_id = c.diversos_id " +
                            " AND nrocomum in(" + string.Join(",", ListNroComum) + ") AND empresa_id = " + Empresa + " AND diversos_id > 0").Tables[0];
                    }
                }

                // Loads the titles (due date, amount, complemento) for those nrocomum values,
                // ordered by due date, to list under each entry.
                if (Ge_40_00.Centrocusto.ckMostrarTitulos.Checked == true)
                {
                    List<int> ListNroComum = new List<int>();
                    for (int i2 = 0; i2 < dtLancamentos.Rows.Count; i2++)
                    {
                        ListNroComum.Add(Convert.ToInt32(dtLancamentos.Rows[i2]["nrocomum"]));
                    }
                    if (ListNroComum.Count > 0)
                    {
                        dtTitulosCentro = sql_lancamentos.RetornaDataSet("SELECT vencimento, valor, nrocomum, complemento " +
                            "from titulos " +
                            " WHERE empresa_id = " + Empresa + " and nrocomum in(" + string.Join(",", ListNroComum) + ") " +
                            " order by vencimento").Tables[0];
                    }
                }


                // Each cost-centre row is copied first and followed by its own entries, matched on
                // auxiliar, which empresa_id carries.
                for (int i1 = 0; i1 < dtCC.Rows.Count; i1++)
                {
                    dtCCNovoCentro.Rows.Add(dtCC.Rows[i1].ItemArray);

                    DataRow[] RowsLancamentos = dtLancamentos.Select("auxiliar = " + dtCC.Rows[i1]["empresa_id"].ToString());
                    // colunagtd counts every space in the indented name, the indent plus any
                    // spaces inside the description: ten indent spaces and "Frota Leve" give 11.
                    int colunagtd = 0;
                    string complemento = dtCC.Rows[i1]["produtos"].ToString();
                    for (int i2 = 0; i2 < complemento.Length; i2++)
                    {
                        if (complemento.Substring(i2, 1) == " ")
                            colunagtd += 1;
                    }
                    if (RowsLancamentos.Length > 0)
                    {
                        for (int i2 = 0; i2 < RowsLancamentos.Length; i2++)
                        {
                            var NewRow = dtCCNovoCentro.NewRow();
							var dadosComum = "";
                            if (Ge_40_00.Centrocusto.ckMostrarTitular.Checked == true)
                            {
                                // Only the first name found for the entry's nrocomum is used.
                                DataRow[] rows = dtDiversosNrocomum.Select("nrocomum = " + RowsLancamentos[i2]["nrocomum"].ToString());
                                if (rows.Length > 0)
                                {
                                    dadosComum = " - " + rows[0]["nome"].ToString();
                                }
                            }
                            var dadosTitulos = "";
                            if (dtTitulosCentro.Rows.Count > 0)
                            {
                                var titulosNrocomum = dtTitulosCentro.Select("nrocomum = " + RowsLancamentos[i2]["nrocomum"].ToString());
                                if (Ge_40_00.Centrocusto.ckMostrarTitulos.Checked == true)
                                {
                                    if (titulosNrocomum.Length > 0)
                                    {
                                        List<string> Titulos = new List<string>();
                                        for (int i3 = 0; i3 < titulosNrocomum.Length; i3++)
                                        {
                                            Titulos.Add(Convert.ToDateTime(titulosNrocomum[i3]["vencimento"]).ToString("dd/MM/yyyy") +
                                                " - " + Convert.ToDouble(titulosNrocomum[i3]["valor"]).ToString("n2") + " " + titulosNrocomum[i3]["complemento"].ToString());
                                        }
                                        // Each title becomes one line of the form "dd/MM/yyyy -
                                        // amount complemento", with amounts in n2 format, and the
                                        // lines are joined by newlines.
                                        dadosTitulos = string.Join(Environment.NewLine, Titulos);
                                    }
                                }
                            }
                            // The text shows the entry's full amount c.valor, while the columns
                            // below take valor_centro, this cost centre's share.
                            var dados = RowsLancamentos[i2]["complemento"].ToString() + " Emissão: " + Convert.ToDateTime(RowsLancamentos[i2]["data"]).ToString("dd/MM/yyyy") + " Valor: " 
                                + Convert.ToDouble(RowsLancamentos[i2]["valor"]).ToString("n2") + dadosComum;
                            if (!string.IsNullOrEmpty(dadosTitulos))
                            {
                                dados = dados + Environment.NewLine + dadosTitulos;
                            }
                            var espaco = "";
                            for (int i4 = 0; i4 < colunagtd + 2; i4++)
                            {
                                espaco = espaco + " ";
                            }
                            // The prefix is colunagtd + 2 spaces, so entries sit two spaces deeper
                            // than their cost centre; PadLeft adds nothing once dados is at least
                            // that long.
                            dados = espaco + dados.PadLeft(colunagtd + 2, ' ');

                            NewRow["produtos"] = dados;

                            // historico_id 1 places the share in the credit column total; any
                            // other id places it in the debit column valor.
                            if (Convert.ToInt32(RowsLancamentos[i2]["historico_id"]) == 1)
                            {
                                NewRow["total"] = RowsLancamentos[i2]["valor_centro"];
                                NewRow["valor"] = 0;
                            }
                            else
                            {
                                NewRow["total"] = 0;
                                NewRow["valor"] = RowsLancamentos[i2]["valor_centro"];
                            }
                            NewRow["percentual_previsto"] = 0;
                            NewRow["previsto"] = 0;
                            NewRow["tipo"] = 1;


                            dtCCNovoCentro.Rows.Add(NewRow);
                        }
                    }
                }
            }
            else
            {
                // Without entries, the tree rows are copied as they are; the schemas match because
                // dtCCNovoCentro is a clone of dtCC.
                dtCCNovoCentro.Merge(dtCC, true, MissingSchemaAction.Add);
            }

            // Replaces the report's comissao data with the table built above.
            rpt_centro.Database.Tables["comissao"].SetDataSource(dtCCNovoCentro);            

            // Parameters are set by name, and each one needs a ParameterValues holding one
            // discrete value.
            CrystalDecisions.Shared.ParameterValues crParameterValues = new CrystalDecisions.Shared.ParameterValues();
            CrystalDecisions.Shared.ParameterDiscreteValue crParameterDiscreteValue = new CrystalDecisions.Shared.ParameterDiscreteValue();
            crParameterDiscreteValue.Value = Ge_00_00.mestre.nome_empresa;
            crParameterValues.Add(crParameterDiscreteValue);
            this.rpt_centro.DataDefinition.ParameterFields["nome_empresa"].ApplyCurrentValues(crParameterValues);

            CrystalDecisions.Shared.ParameterValues crParameterValues1 = new CrystalDecisions.Shared.ParameterValues();
            CrystalDecisions.Shared.ParameterDiscreteValue crParameterDiscreteValue1 = new CrystalDecisions.Shared.ParameterDiscreteValue();
            crParameterDiscreteValue1.Value = usuario;
            crParameterValues1.Add(crParameterDiscreteValue1);
            this.rpt_centro.DataDefinition.ParameterFields["usuario"].ApplyCurrentValues(crParameterValues1);

            CrystalDecisions.Shared.ParameterValues crPar2 = new CrystalDecisions.Shared.ParameterValues();
            CrystalDecisions.Shared.ParameterDiscreteValue crPar2Disc = new CrystalDecisions.Shared.ParameterDiscreteValue();
            // Dates are passed as short date strings in the current culture.
            crPar2Disc.Value = Ge_40_00.Centrocusto.dtInicio.Value.ToShortDateString();
            crPar2.Add(crPar2Disc);
            this.rpt_centro.DataDefinition.ParameterFields["data_inicial"].ApplyCurrentValues(crPar2);

            CrystalDecisions.Shared.ParameterValues crPar3 = new CrystalDecisions.Shared.ParameterValues();
            CrystalDecisions.Shared.ParameterDiscreteValue crPar3Disc = new CrystalDecisions.Shared.ParameterDiscreteValue();
            crPar3Disc.Value = Ge_40_00.Centrocusto.dtFim.Value.ToShortDateString();
            crPar3.Add(crPar3Disc);
            this.rpt_centro.DataDefinition.ParameterFields["data_final"].ApplyCurrentValues(crPar3);

            // Assigning the source last makes the viewer render with the data and parameters
            // already in place.
            report_centro.ReportSource = rpt_centro;

        }

        /// <summary>
        /// Prepends qtd spaces to valor; a qtd of 0 or less returns valor unchanged, and
        /// Espacar("A", 3) gives "   A".
        /// </summary>
        string Espacar(string valor, int qtd)
        {
            string ret = "";

            for (int i = 0; i < qtd; i++)
            {
                ret += " ";
            }

            return ret + valor;
        }

        /// <summary>
        /// Appends to dtCC each comissao row whose vendedor (parent id) equals id and gives it its
        /// own valor and total plus those of all its descendants. It then recurses into that row
        /// before moving to the next sibling. The parent links must form a tree, because a cycle
        /// would recurse without end.
        /// </summary>
        public void BuscaFilhos(int id)
        {
            DataView dv = new DataView(dts1.comissao);
            dv.RowFilter = "vendedor = " + id;
            double valores = 0, creditos = 0;
            for (int i = 0; i < dv.ToTable().Rows.Count; i++)
            {

                dtCC.ImportRow(dv.ToTable().Rows[i]);
                // Given B (valor 100) whose child D has 20, B's row gets 100 + BuscaValores(B) =
                // 120.
                valores = Convert.ToDouble(dv.ToTable().Rows[i]["valor"]) + BuscaValores(Convert.ToInt64(dv.ToTable().Rows[i]["record_id"]));
                creditos = Convert.ToDouble(dv.ToTable().Rows[i]["total"]) + BuscaCreditos(Convert.ToInt32(dv.ToTable().Rows[i]["record_id"]));
                // The row just imported is the last one in dtCC, so it is updated by position.
                dtCC.Rows[dtCC.Rows.Count - 1]["valor"] = valores;
                dtCC.Rows[dtCC.Rows.Count - 1]["total"] = creditos;
                BuscaFilhos(Convert.ToInt32(dv.ToTable().Rows[i]["record_id"]));
            }
        }

        /// <summary>
        /// Sums valor over all descendants of id, not counting id's own row: children B (100) and C
        /// (50), with D (20) under B, give 170.
        /// </summary>
        public double BuscaValores(long id)
        {
            DataView dv = new DataView(dts1.comissao);
            dv.RowFilter = "vendedor = " + id;
            double valores = 0;
            for (int i = 0; i < dv.ToTable().Rows.Count; i++)
            {
                valores += Convert.ToDouble(dv.ToTable().Rows[i]["valor"]) + BuscaValores(Convert.ToInt64(dv.ToTable().Rows[i]["record_id"]));
            }

            return valores;
        }

        /// <summary>
        /// Same walk as BuscaValores, over the total column and taking an int id.
        /// </summary>
        public double BuscaCreditos(int id)
        {
            DataView dv = new DataView(dts1.comissao);
            dv.RowFilter = "vendedor = " + id;
            double creditos = 0;
            for (int i = 0; i < dv.ToTable().Rows.Count; i++)
            {
                creditos += Convert.ToDouble(dv.ToTable().Rows[i]["total"]) + BuscaCreditos(Convert.ToInt32(dv.ToTable().Rows[i]["record_id"]));
            }

            return creditos;
        }

        
    }

}
