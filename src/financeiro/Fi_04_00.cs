/*
 * Finds past settlements (baixas) or still-open titles of one company and loads them into
 * grid_estorno so they can be selected and reversed through Estornar. btn_pesquisar_Click picks
 * the mode from the baixas field and builds SQL from the form's radio buttons, date pickers,
 * titular list and Verifica_monta_filtros. It fills the shared dt_baixas table, then derives
 * display columns and binds the grid. rb_recebimento_CheckedChanged clears dt_baixas when the
 * receivable/payable side changes, so a grid of one side is not reversed as the other.
 * btn_estornar_Click starts the reversal.
 */
namespace financeiro
{
    using Mestre;
    using System;
    using System.Collections.Generic;
    using System.Data;
    using System.Drawing;
    using System.Windows.Forms;

    public partial class Fi_04_00 : Meus_Controles.Form_pai2
    {
        /// <summary>
        /// Settlement mode runs two queries and merges them into dt_baixas before computing totals
        /// per row. Open-title mode runs one query. Each mode tells the user through toolTip1 when
        /// nothing matches.
        /// </summary>
        public void btn_pesquisar_Click(object sender, EventArgs e)
        {
            // Comma-separated record_id list of the chosen titulares, built only when rb_titular
            // is checked.
            string usr_cod = "";
            // Carries the receivable/payable choice into SQL as the text True or False, compared
            // with t.posicao.
            bool checkbox = rb_recebimento.Checked;
            btn_estornar.Enabled = true;

            // Both labels are reset to "0" on every search, whatever mode runs.
            lbl_centro_custo.Text = "0";
            lbl_bx_parcial.Text = "0";

            // The true branch searches existing settlements; the false branch searches titles with
            // no settlements yet.
            if (this.baixas == true)
            {
                // Tests the button's Text, not its Checked state, so this branch runs only while
                // that label reads "Recebimentos".
                if(rb_recebimento.Text == "Recebimentos")
                {

                    string filtro = "";
                    string filtros_titulares = "";

                    // Date and titular filters apply only when rb_periodo or rb_titular is
                    // checked; otherwise just Verifica_monta_filtros and the fixed conditions
                    // narrow the query.
                    if(rb_periodo.Checked || rb_titular.Checked)
                    {
                        if (!rb_filtros.Checked)
                        {
                            // The checks are sequential ifs, so if several date options were
                            // checked the last one wins. The dates are written into SQL as
                            // DateTime.ToString() text.
                            if (rb_data_baixa.Checked)
                                filtro = " AND c.data BETWEEN '"+data1.Value.ToString()+"' AND '"+data2.Value.ToString()+"'";

                            if (rb_data_lanc.Checked)
                                filtro = " AND c6.data BETWEEN '" + data1.Value.ToString() + "' AND '" + data2.Value.ToString() + "'";

                            if (rb_data_venc.Checked)
                                filtro = " AND t.vencimento BETWEEN '" + data1.Value.ToString() + "' AND '" + data2.Value.ToString() + "'";

                        }

                        // Example: titular rows with record_id 3, 7 and 12 yield " AND
                        // c.diversos_id in (3,7,12)". An empty list adds no titular filter.
                        if (rb_titular.Checked)
                        {

                            for (int i = 0; i < dt_lista_titular.Rows.Count; i++)
                            {
                                usr_cod = usr_cod.Length == 0 ? dt_lista_titular.Rows[i]["record_id"].ToString() : usr_cod + ","+ dt_lista_titular.Rows[i]["record_id"].ToString();
                            }

                            

                            // Guards against an empty "in ()" clause when dt_lista_titular has no
                            // rows.
                            if (usr_cod.Length > 0)
                            {
                                 filtros_titulares = " AND c.diversos_id in ("+usr_cod+")";
                            }
                                

                        }

                    }


                    // Extra conditions come from Verifica_monta_filtros and are appended after the
                    // date and titular filters.
                    string filtros = Verifica_monta_filtros();

                    Mestre.classes.comandos_sql sql = new Mestre.classes.comandos_sql();
                    dt_baixas.Clear();
                    // Each CASE column returns the same value on both branches, so these are typed
                    // placeholders filled in by the loop below. c is the settlement entry and c4
                    // its contra entry with the same nrocomum and historico_id. c5 is the title's
                    // origin entry and c6 its counterpart. Entries with historico_id 10 and 11 are
                    // left out as rows but joined back as juro and desconto. Because cx2.pedido =
                    // c.pedido sits in WHERE, rows without a matching caixa_movimento are dropped.
                    dt_baixas = sql.RetornaDataSet("SELECT DISTINCT " +
                                "  CASE WHEN c.valor > 0 THEN 0 ELSE 0 END AS diversos_id, " +
                                    " CASE WHEN c.valor <> 0.00 THEN 0.00 ELSE 0.00 END AS total," +
                                "  CASE WHEN c.valor <> 0.00 THEN 0 ELSE 0.00 END AS valor_baixado,  " +
                                "  CASE WHEN c.valor <> 0.00 THEN 0 ELSE 0.00 END AS juro_demonstrativo,  " +
                                "  CASE WHEN c.valor <> 0.00 THEN 0 ELSE 0.00 END AS desconto_demonstrativo,  " +
                                "  CASE WHEN c.valor <> 0.00 THEN false ELSE false END AS selecionado,  " +
                                " CASE WHEN t.posicao = false THEN cx2.cupom ELSE cx2.nota END AS nota, " +
                                " CASE WHEN c6.cartao = 0  THEN con.descricao ELSE co.descricao END AS conta_paga, " +
                                " CASE WHEN c6.cartao = 0 THEN c5.data ELSE c6.data END AS emissao, " +
                                " ti.descricao AS forma_pagto, cax.status AS situacao_caixa, t.vencimento,t.saldo,t.posicao AS situacao,t.valor AS valor_titulo, " +
                                "  CASE WHEN c.valor > 0 THEN '' ELSE '' END AS historico, " +
                                "  t.complemento AS complemento_titulo,t.vencimento,t.record_id AS id_titulo, t.titulo, " +
                                " c4.nome_conta AS conta_baixa,c.*,c2.valor AS juro,c3.valor AS desconto " +
                                "    ,cx.conta,cx.agencia,cx.cheque, cx.banco " +
                                "  FROM " +
                                "  tabelasitens ti, titulos t   " +
                                " LEFT JOIN caixa_movimento cx2 ON cx2.empresa_id = t.empresa_id "+
                                " AND cx2.titulo = t.titulo " +
                                "  ,corrente c4 " +
                                " LEFT JOIN caixa_movimento cx ON cx.empresa_id = c4.empresa_id " +
                                " AND cx.numero = c4.numero " +
                                "  ,contas co,corrente c6,contas con,corrente c5 , corrente c " +
                                " LEFT JOIN corrente c2 ON c2.empresa_id = c.empresa_id AND c2.titulo = c.titulo AND c2.historico_id = 10 " +
                                " AND c.nrocomum  =c2.nrocomum " +
                                " LEFT JOIN corrente c3 ON c3.empresa_id = c.empresa_id AND c3.titulo = c.titulo AND c3.historico_id = 11 " +
                                " AND c.nrocomum  =c3.nrocomum  " +
                                " LEFT JOIN caixa cax ON cax.empresa_id = c.empresa_id AND cax.record_id = c.caixa_id " +
                                " WHERE c.empresa_id = " + Empresa_id + " AND c4.empresa_id = c.empresa_id   " +
                                " AND c.titulo > 0   " +
                                " AND c.situacao = true " +
                                " AND c.historico_id not in (10,11) " +
                                " AND c4.nrocomum = c.nrocomum " +
                                " AND c4.contra = true " +
                                " AND c4.historico_id = c.historico_id " +
                                " AND c4.situacao = true " +
                                "   "+ filtro + filtros_titulares + filtros+" AND t.empresa_id =c.empresa_id  " +
                                "   AND t.record_id = c.titulo " +
                                "   AND t.situacao = true " +
                                "   AND t.baixas > 0 " +
                                "   AND t.posicao = " + checkbox + "" +
                                " AND c5.empresa_id = t.empresa_id AND c5.numero = t.origem AND c5.situacao = true " +
                                " AND con.empresa_id = t.empresa_id  AND con.auxiliar = c5.auxiliar_conta " +
                                " AND c6.empresa_id =t.empresa_id  AND c6.nrocomum = c5.nrocomum AND c6.record_id != c5.record_id " +
                                " AND c6.situacao = true AND co.empresa_id = c6.empresa_id AND co.auxiliar = c6.auxiliar_conta " +
                                " AND c5.historico_id not in (10,11) " +
                                "  AND c6.historico_id not in (10,11)  " +
                                "  AND ti.item = c.tipo  " +
                                "  AND ti.tabela_id = 25 AND c.situacao = true AND cx2.pedido = c.pedido" +
                                " ORDER BY "+
                                "  c.data ASC ").Tables[0];


                    // Record ids already returned are collected so the second query does not bring
                    // the same settlement twice.
                    List<int> lstRecords_baixa = new List<int>();

                    for (int i = 0; i < dt_baixas.Rows.Count; i++)
                    {
                        lstRecords_baixa.Add(Convert.ToInt32(dt_baixas.Rows[i]["record_id"]));                        
                    }

                    string Excluir_Records = "";

                    // With no rows from the first query, no NOT IN clause is added, which also
                    // avoids an empty "NOT IN()".
                    if(lstRecords_baixa.Count > 0)
                    {
                        Excluir_Records = " AND c.record_id NOT IN("+string.Join(",", lstRecords_baixa)+")";
                    }

                    // The second query covers titles whose complemento starts with 'IMP.'
                    // (case-insensitive ilike) through a simpler join. It has no c6 alias, so a
                    // launch-date filter is rewritten to c.data. MissingSchemaAction.Add keeps
                    // columns present in only one result. Rows from this query have no desconto
                    // value and end up with DBNull there.
                    dt_baixas.Merge(sql.RetornaDataSet("SELECT DISTINCT " +
                                "  0 AS diversos_id, " +
                                "  0.00 AS total," +
                                "  0.00 AS valor_baixado,  " +
                                "  0.00 AS juro_demonstrativo,  " +
                                "  0.00 AS desconto_demonstrativo,  " +
                                "  false AS selecionado,  " +
                                " 0 as nota, " +
                                " co.descricao AS conta_paga, " +
                                " c.data as emissao, " +
                                " ti.descricao as forma_pagto, " +
                                " true AS situacao_caixa, " +
                                " t.vencimento,t.saldo,t.posicao AS situacao,t.valor AS valor_titulo, " +
                                "  '' AS historico, " +
                                "  t.complemento AS complemento_titulo, t.vencimento,t.record_id AS id_titulo, t.titulo, " +
                                " c.nome_conta AS conta_baixa, cast(0 as double precision) juro, cx.conta,cx.agencia,cx.cheque, cx.banco , " +
                                " true AS situacao_caixa, c.* " +
                                "  FROM corrente c, caixa_movimento cx, titulos t, contas co, tabelasitens ti " +
                                " WHERE c.empresa_id = " + Empresa_id + "" +
                                "   " + filtro.Replace("c6.data","c.data") + filtros_titulares + filtros +
                                "   AND cx.empresa_id = c.empresa_id  " +
                                "   AND t.record_id = c.titulo " +
                                "   AND cx.empresa_id = c.empresa_id  " +
                                "   AND c.nrocomum = cx.nrocomum " +
                                "   AND co.auxiliar = cx.auxiliar  " +
                                "   AND co.empresa_id = c.empresa_id  " +
                                "   AND ti.tabela_id = 25  " +
                                "   AND ti.item = c.tipo " +
                                "   AND c.situacao = true   " +
                                "   AND t.situacao = true  " +
                                "   AND t.complemento ilike 'IMP.%'"+
                                "   AND t.posicao = " + checkbox + "" +
                                "   " + Excluir_Records).Tables[0], true, MissingSchemaAction.Add);


                    // Derived values must be written here, since both queries return fixed zeros
                    // for total and the demonstrativo columns.
                    if (dt_baixas.Rows.Count > 0)
                    {
                        for (int i = 0; i < dt_baixas.Rows.Count; i++)
                        {
                            // DBNull becomes "" through ToString, so rows without a matching juro
                            // or desconto entry, including merged 'IMP.' rows, get 0 before the
                            // double casts below.
                            if (string.IsNullOrEmpty(dt_baixas.Rows[i]["juro"].ToString().Trim()))
                            {
                                dt_baixas.Rows[i]["juro"] = 0;
                            }
                            if (string.IsNullOrEmpty(dt_baixas.Rows[i]["desconto"].ToString().Trim()))
                            {
                                dt_baixas.Rows[i]["desconto"] = 0;
                            }

                            double juro = 0;
                            double desconto = 0;
                            double valor = 0;

                        
                            // The unboxing casts need valor, juro and desconto stored as double,
                            // which the later lines rely on too. Signs are dropped because entries
                            // can be stored negative.
                            valor = (double)dt_baixas.Rows[i]["valor"] < 0 ? (double)dt_baixas.Rows[i]["valor"] * -1 : (double)dt_baixas.Rows[i]["valor"];
                            juro = (double)dt_baixas.Rows[i]["juro"] < 0 ? (double)dt_baixas.Rows[i]["juro"] * -1 : (double)dt_baixas.Rows[i]["juro"];
                            desconto = (double)dt_baixas.Rows[i]["desconto"] < 0 ? (double)dt_baixas.Rows[i]["desconto"] * -1 : (double)dt_baixas.Rows[i]["desconto"];

                            // Example: valor -150.00, juro 5.00, desconto -10.00 gives 150 + 5 -
                            // 10 = 145.00, rounded to two places.
                            dt_baixas.Rows[i]["total"] = Math.Round((valor + juro) - desconto, 2);
                            // Shown values are absolute amounts; the stored juro and desconto
                            // columns keep their original sign.
                            dt_baixas.Rows[i]["juro_demonstrativo"] = (double)dt_baixas.Rows[i]["juro"] < 0 ?
                                (double)dt_baixas.Rows[i]["juro"] * -1 : (double)dt_baixas.Rows[i]["juro"];
                            dt_baixas.Rows[i]["desconto_demonstrativo"] = (double)dt_baixas.Rows[i]["desconto"] < 0 ?
                                (double)dt_baixas.Rows[i]["desconto"] * -1 : (double)dt_baixas.Rows[i]["desconto"];
                            // valor_baixado repeats the absolute valor; for the example above it
                            // is 150.00.
                            dt_baixas.Rows[i]["valor_baixado"] = (double)dt_baixas.Rows[i]["valor"] < 0 ?
                                (double)dt_baixas.Rows[i]["valor"] * -1 : (double)dt_baixas.Rows[i]["valor"];

                         

                        }
                        // The grid binds directly to dt_baixas here, while the open-title mode
                        // binds through titulos_BindingSource.
                        grid_estorno.DataSource = dt_baixas;

                        pinta_grid();
                    }
                    else
                    {
                        // The same message is shown twice at pic_info, the second time with a
                        // duration of 60000 ms.
                        toolTip1.ToolTipTitle = "NENHUMA BAIXA ENCONTRADA!";
                        toolTip1.Active = true;
                        toolTip1.Show("Não foram encontradas baixas, verifique os filtros ou se o estorno da baixa desejada já foi realizado!", pic_info, 0);
                        toolTip1.Show("Não foram encontradas baixas, verifique os filtros ou se o estorno da baixa desejada já foi realizado!", pic_info, 60000);
                    }
                }
            }
            else if (this.baixas == false)
            {
                // Open-title mode: titles with baixas = 0, joined to their origin entry c through
                // c.numero = t.origem.
                Mestre.classes.comandos_sql sql = new Mestre.classes.comandos_sql();
                // rb_recebimento checked selects t.posicao = true; otherwise t.posicao = false.
                string checkbox_posicao = rb_recebimento.Checked ? " AND t.posicao = true " : " AND t.posicao = false";

                string filtro = "";
                string filtros_titulares = "";//Filtro para buscar somente titulos do usuário indicado

                    // Unlike settlement mode, this date filter does not depend on rb_periodo or
                    // rb_titular. A settlement-date choice adds no date filter here, since only
                    // launch and due dates are handled.
                    if (!rb_filtros.Checked)
                {
                    if (rb_data_lanc.Checked)
                        filtro = " AND c.data BETWEEN '" + data1.Value.ToString() + "' AND '" + data2.Value.ToString() + "'";
                    else if (rb_data_venc.Checked)
                        filtro = " AND t.vencimento BETWEEN '" + data1.Value.ToString() + "' AND '" + data2.Value.ToString() + "'";

                }

                dt_baixas.Clear();

                // Same comma-separated titular list as in settlement mode, matched against the
                // origin entry's diversos_id.
                if (rb_titular.Checked)
                {
                    for (int i = 0; i < dt_lista_titular.Rows.Count; i++)
                    {
                        usr_cod = usr_cod.Length == 0 ? dt_lista_titular.Rows[i]["record_id"].ToString() : usr_cod + "," + dt_lista_titular.Rows[i]["record_id"].ToString();
                    }



                    if (usr_cod.Length > 0)
                    {
                        filtros_titulares = " AND c.diversos_id in (" + usr_cod + ")";
                    }


                }
                // The string already holds all conditions before the query below is built, so its
                // position in the WHERE clause only matters for SQL text.
                string filtros = Verifica_monta_filtros();


                    dt_baixas.Clear();                   
                    // selecionado and erro are constant placeholder columns for later row marking.
                    // LEFT JOINs keep titles without a caixa_movimento, centro_custo_m or caixa
                    // row. centro_custo holds the matching centro_custo_m nrocomum or NULL.
                    dt_baixas = sql.RetornaDataSet(" SELECT DISTINCT  " + 
                        " CASE WHEN c.valor <> 0.00 THEN false ELSE false END AS selecionado,  " +                        
                        " CASE WHEN c.valor <> 0.00 THEN '' ELSE '' END AS erro,  " +
                        " cx.nota, " +
                        " cx.parcela,  " +
                        "  " +
                        " t.titulo, " +
                        " c.complemento,c.historico_id, " +
                        " c.pedido, " +
                        " t.complemento AS complemento_titulo," +
                        "c.data AS emissao, " +
                        " t.valor AS valor_titulo ," +
                        "t.record_id AS record_id_titulo,  " +
                        " c.record_id AS record_id_baixa, " +
                        " t.nrocomum,d.nome AS nome_conta, " +
                        " c.nrocomum AS nrocomum_baixa, " +
                        " t.origem, " +
                        " t.vencimento, " +
                        " co.descricao AS conta_paga, " +
                        " ca.status AS situacao_caixa," +
                        "ccm.nrocomum AS centro_custo " +
                        "FROM titulos t  " +
                        " LEFT JOIN caixa_movimento cx  "+
                        " ON cx.empresa_id = t.empresa_id  " +
                        " AND t.titulo = cx.titulo  " +
                        "   " +
                        " AND cx.nrocomum = t.nrocomum    " +
                        " LEFT JOIN centro_custo_m ccm " +
                        " ON ccm.empresa_id = t.empresa_id AND ccm.nrocomum = t.nrocomum, "+
                        " diversos d,corrente c  "+
                        " LEFT JOIN caixa ca  " +
                        " ON ca.empresa_id = c.empresa_id AND ca.record_id = c.caixa_id   " +
                        " ,contas co  " +
                        "WHERE c.empresa_id=t.empresa_id " +
                        "  AND c.numero=t.origem  " +
                        "  AND c.empresa_id= " + Empresa_id + checkbox_posicao + filtro + filtros_titulares + filtros + " AND c.diversos_id= d.record_id   " +
                        " AND c.situacao=true   "+
                        " AND t.situacao=true  " +
                        " AND t.baixas = 0  " +
                        " AND co.empresa_id = c.empresa_id  " +
                        " AND co.auxiliar = c.auxiliar_conta" +
                        "  ORDER BY c.data, d.nome").Tables[0];

                    

                    // Rows are normalized before binding so the grid never sees null nota or
                    // pedido.
                    if (dt_baixas.Rows.Count > 0 )
                    {

                        for (int i = 0; i < dt_baixas.Rows.Count; i++)
                        {
                            // An empty nota from an unmatched LEFT JOIN, or a stored -1, both show
                            // as 0. The (int) cast requires nota to be an integer column.
                            if (string.IsNullOrEmpty(dt_baixas.Rows[i]["nota"].ToString()))
                                dt_baixas.Rows[i]["nota"] = 0;
                            else if ((int)dt_baixas.Rows[i]["nota"] == -1)
                                dt_baixas.Rows[i]["nota"] = 0;

                            dt_baixas.Rows[i]["selecionado"] = false;

                            // A null pedido is replaced by "0" so later code reading it as text
                            // gets a value.
                            dt_baixas.Rows[i]["pedido"] = string.IsNullOrEmpty(dt_baixas.Rows[i]["pedido"].ToString()) ? "0" : dt_baixas.Rows[i]["pedido"].ToString();
                        }

                        // Binding through titulos_BindingSource gives the grid a currency manager
                        // over dt_baixas.
                        titulos_BindingSource.DataSource = dt_baixas;
                        grid_estorno.DataSource = this.titulos_BindingSource;                     

                        ColorirGrid();
                    }
                    else
                    {
                        // Same two-call tooltip pattern as settlement mode, with a message for
                        // titles.
                        toolTip1.ToolTipTitle = "NENHUM TÍTULO ENCONTRADO!";
                        toolTip1.Active = true;
                        toolTip1.Show("Não foram encontrados títulos, verifique os filtros ou se o título desejado foi baixado ou já foi estornado!", pic_info, 0);
                        toolTip1.Show("Não foram encontrados títulos, verifique os filtros ou se o título desejado foi baixado ou já foi estornado!", pic_info, 60000);
                    }                
            }
        }

        /// <summary>
        /// Highlights the checked button in yellow and the unchecked one in white, then drops
        /// results that belong to the other side.
        /// </summary>
        public void rb_recebimento_CheckedChanged(object sender, EventArgs e)
        {
            ((RadioButton)sender).ForeColor = ((RadioButton)sender).Checked ? Color.Yellow : Color.White;
            
            // In settlement mode the grid header doubles as a record of which side was last
            // loaded. dt_baixas is cleared only when that side actually changes.
            if (this.baixas == true)
            {
                // Switching to payables while the header still says receipt clears the old rows
                // and renames the column.
                if (rb_pagamentos.Checked)
                {
                    if (this.forma_pagto.HeaderText == "Forma de recebimento")
                    {
                        dt_baixas.Clear();
                        forma_pagto.HeaderText = "Forma de pagamento";
                    }

                }
                else if (rb_recebimento.Checked)
                {
                    // The reverse switch clears rows loaded for payables and restores the receipt
                    // header.
                    if (this.forma_pagto.HeaderText == "Forma de pagamento")
                    {
                        dt_baixas.Clear();
                        forma_pagto.HeaderText = "Forma de recebimento";
                    }
                }
            }
            else
            {
                // In open-title mode every change clears both dt_baixas and dstitulos, so a new
                // search is needed.
                dt_baixas.Clear();
                dstitulos.Clear();
            }
        }

        /// <summary>
        /// All reversal logic lives in Estornar, which works on what the last search put in the
        /// grid.
        /// </summary>
        public void btn_estornar_Click(object sender, EventArgs e)
        {
            Estornar();
        }
    }
}
