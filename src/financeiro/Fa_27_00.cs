/*
 * Lists open receivables of the configured company whose due date falls in a chosen range, lets
 * the user tick them, and prints a bank slip on a matrix printer for each ticked one. On load it
 * reads company parameter 63 (payment place plus six instruction lines, kept as one pipe-separated
 * string) and parameter 54 (printer address), and caches customer names and addresses in
 * dtDiversos. Filtrar fills dtTitulos, which the grid shows through bsTitulos. The select-all box,
 * grid clicks and CheckedChanged all recount the "situacao" flags to enable Imprimir. Printing
 * saves the instruction texts back to parameter 63, then prints each ticked row with the layout
 * chosen by the selected bank.
 */
using padrao;
using System;
using System.Collections.Generic;
using System.Data;
using System.Linq;
using System.Text;
using System.Windows.Forms;

namespace financeiro
{
    public partial class Fa_27_00 : Meus_Controles.Form_pai2
    {
        public Fa_27_00()
        {
            InitializeComponent();
        }

        /// <summary>
        /// Printer writer shared by every slip; each bank case starts a slip with Incio and ends it
        /// with Fim, both given the "Boletos" path under the application base directory.
        /// </summary>
        Meus_Controles.ImprimeMatricial imp = new Meus_Controles.ImprimeMatricial();
        /// <summary>
        /// Company id read from settings when the form is built; every query and the parameter
        /// update filter by it, and the value 65 switches several printed fields.
        /// </summary>
        int Empresa = Mestre.Properties.Settings.Default.SettingEmpresa;
        /// <summary>
        /// Filled in Load from the main form; only the 151 layout prints it.
        /// </summary>
        public string NomeEmpresa = "";
        /// <summary>
        /// Holds the four bank codes that the switch in btnImprimir_Click has layouts for.
        /// </summary>
        List<string> BancosImplementados = new List<string>();
        /// <summary>
        /// Printer address from parameter 54; passed as the target of every imp.Fim call.
        /// </summary>
        string EndImpressora = "";

        /// <summary>
        /// RetornaDataSet runs the reads below and RetornaUpdate runs the write of parameter 63.
        /// </summary>
        Mestre.classes.comandos_sql Consulta = new Mestre.classes.comandos_sql();

        /// <summary>
        /// Rows of empresa_parametro for items 63 and 54; read through a DataView whose filter is
        /// switched between the two items.
        /// </summary>
        DataTable dtParametros = new DataTable();
        /// <summary>
        /// Customer registry joined with its type 1 address; btnImprimir_Click finds a title's
        /// customer here by matching record_id to the title's diversos_id.
        /// </summary>
        DataTable dtDiversos = new DataTable();
        
        private void Fa_27_00_Load(object sender, EventArgs e)
        {
            BancosImplementados.Add("151");
            BancosImplementados.Add("033");
            BancosImplementados.Add("341");
            BancosImplementados.Add("237");

            // Index 0 is "033 - SANTANDER"; printing reads only the first three characters of this
            // box's text.
            cbBanco.SelectedIndex = 0;

            NomeEmpresa = Mestre.Ge_00_00.mestre.nome_empresa;

            // Clearing before Merge keeps a second load from stacking duplicate rows;
            // MissingSchemaAction.Add lets the empty table take the query's columns on the first
            // merge.
            dtParametros.Rows.Clear();

            dtParametros.Merge(Consulta.RetornaDataSet("SELECT * FROM empresa_parametro WHERE item in (63,54) and empresa_id = " + Empresa).Tables[0], true, MissingSchemaAction.Add);

            // Built once over dtParametros; the RowFilter below is switched from item 63 to item
            // 54, and ToTable copies only the rows passing the current filter.
            DataView dv = new DataView(dtParametros);
                        
            
            dtDiversos.Rows.Clear();

            // Excludes the customer named CONSUMIDOR and keeps only type 1 addresses linked to
            // this company. The aliases rua, nome_cidade and NomeBairro are the names the print
            // code reads; the print code asks for "nomebairro", which still matches because
            // DataTable column lookup by name falls back to a case-insensitive match.
            dtDiversos.Merge(Consulta.RetornaDataSet("SELECT d.cgc_cic, d.nome, e.endereco AS rua, e.cidade AS nome_cidade, e.numero_imovel, e.bairro AS NomeBairro, e.cep, e.estado, d.record_id, d.razao, d.matriz, d.classificacao " +
                                                     " FROM diversos d, diversos_enderecos e, empresa_clientes ec " +
                                                       " WHERE d.record_id = e.empresa_id AND e.empresa_id = ec.cliente_id AND " +
                                                       " (e.tipo_endereco = 1) AND " +
                                                       " (ec.empresa_id = " + Empresa + ") AND " +
                                                       " (d.nome <> 'CONSUMIDOR') " +
                                                       " ORDER BY d.record_id").Tables[0], true, MissingSchemaAction.Add);


           

            // Both item 63 and item 54 are read only when at least one parameter row exists. With
            // no rows at all, the missing printer parameter message is shown and the form closes.
            if (dtParametros.Rows.Count > 0)
            {
                // If only item 54 is present, pInst is empty and every box keeps its designer text.
                dv.RowFilter = "item = 63";

                // Example: a stored value "A|B|C|D|E|F|G|" splits into eight pieces, "A" to "G"
                // plus an empty one from the trailing pipe; only indexes 0 to 6 are used. A
                // shorter value such as "A|B" yields two pieces, so pInst[2] throws, the empty
                // catch ends the assignments, and txtInst2 to txtInst6 keep their designer text.
                string[] pInst = dv.ToTable().Rows.Count > 0 ? dv.ToTable().Rows[0]["campo_string"].ToString().Split(new char[] { '|' }) : new string[0];

                try
                {
                    // Index 0 is the payment place and indexes 1 to 6 go to txtInst1 to txtInst6,
                    // the same order btnImprimir_Click writes them back in.
                    if (pInst[0].ToString() != "")
                        txt_local_pagamento.Text = pInst[0].ToString();
                    else
                        txt_local_pagamento.Text = "";

                    if (pInst[1].ToString() != "")
                        txtInst1.Text = pInst[1].ToString();
                    else
                        txtInst1.Text = "";

                    if (pInst[2].ToString() != "")
                        txtInst2.Text = pInst[2].ToString();
                    else
                        txtInst2.Text = "";

                    if (pInst[3].ToString() != "")
                        txtInst3.Text = pInst[3].ToString();
                    else
                        txtInst3.Text = "";

                    if (pInst[4].ToString() != "")
                        txtInst4.Text = pInst[4].ToString();
                    else
                        txtInst4.Text = "";

                    if (pInst[5].ToString() != "")
                        txtInst5.Text = pInst[5].ToString();
                    else
                        txtInst5.Text = "";

                    if (pInst[6].ToString() != "")
                        txtInst6.Text = pInst[6].ToString();
                    else
                        txtInst6.Text = "";
                }
                catch { }

                // Runs after the parameter values are loaded, so for company 65 these fixed texts
                // replace whatever parameter 63 held and are locked. In the 341 and 237 layouts
                // company 65 prints the customer city and a computed daily charge instead of these
                // two boxes; the 033 and 151 layouts still print the box texts.
                if (Empresa == 65)
                {
                    txtInst1.Text = "COBRAR R$0,00 POR DIA DE ATRASO.";
                    txtInst1.ReadOnly = true;

                    txt_local_pagamento.Text = "Cidade do cliente";
                    txt_local_pagamento.ReadOnly = true;

                    
                }

                // Item 54 holds the printer address; its field is used whole, without splitting.
                dv.RowFilter = "item = 54";

                if (dv.ToTable().Rows.Count == 0)
                {
                    MessageBox.Show("Falta parâmetro: IMPRESSORA MATRICIAL BOLETO(54)", "Atenção...", MessageBoxButtons.OK, MessageBoxIcon.Error);
                    Close();
                }
                else
                    EndImpressora = dv.ToTable().Rows[0]["campo_string"].ToString();
            }
            else
            {
                MessageBox.Show("Falta parâmetro: IMPRESSORA MATRICIAL BOLETO(54)", "Atenção...", MessageBoxButtons.OK, MessageBoxIcon.Error);
                Close();
            }
        }

        /// <summary>
        /// Reloads the titles for the date range and clears every selection, so Imprimir stays
        /// disabled until a row is ticked again.
        /// </summary>
        private void btnFiltrar_Click(object sender, EventArgs e)
        {
            dtTitulos.Rows.Clear();

            // The range runs from midnight of the first picker's day to one second before the day
            // after the second picker's day; for pickers on days 3 and 5 it covers day 3 00:00:00
            // to day 5 23:59:59. Only titles with saldo above zero, an account with situacao 1 and
            // a title situacao of true are returned. Columns beyond the five designer columns,
            // such as diversos_id, titulo and nota, are added to dtTitulos by
            // MissingSchemaAction.Add and read when printing.
            dtTitulos.Merge(Consulta.RetornaDataSet("SELECT c.empresa_id, c.nome_conta, c.lancamento, c.diversos_id, t.complemento, c.auxiliar_conta, t.valor, t.posicao," +
                                                                   " t.vencimento, t.titulo, t.situacao, co.tipo, co.descricao, co.situacao AS conta, cm.pedido, cm.nota " +
                                             " FROM corrente c, titulos t, contas co, caixa_movimento cm " +
                                               " WHERE c.numero = t.origem AND c.empresa_id = t.empresa_id AND " +
                                               " c.auxiliar_conta = co.auxiliar AND c.empresa_id = co.empresa_id AND " +
                                               " t.titulo = cm.titulo AND t.empresa_id = cm.empresa_id AND " +
                                               " (t.empresa_id = " + Empresa + ") AND (t.vencimento BETWEEN '" + (dateTimePicker1.Value.Date).ToString() + "' AND '" + (dateTimePicker2.Value.Date.AddDays(1).AddSeconds(-1)).ToString() + "') AND " +
                                               " (t.saldo > 0) AND " +
                                               " (co.situacao = 1) AND " +
                                               " (t.situacao = true) " +
                                            " ORDER BY t.vencimento").Tables[0], true, MissingSchemaAction.Add);

            btnImprimir.Enabled = false;

            if (dtTitulos.Rows.Count > 0)
            {
                for (int i = 0; i < dtTitulos.Rows.Count; i++)
                {
                    // The query's t.situacao lands in the designer's bool column "situacao", which
                    // doubles as the grid's selection flag, so each row is reset to unticked here.
                    dtTitulos.Rows[i]["situacao"] = false;
                }
            }

            else
            {
                MessageBox.Show("Sem movimento no período !!!\n\nEntre com novo período !!!", "Atenção...", MessageBoxButtons.OK, MessageBoxIcon.Information);
            }
        }

        /// <summary>
        /// When the user clicks the box, CheckedChanged runs before Click, while the rows still
        /// hold their old flags; this handler then rewrites all flags and sets Imprimir, so its
        /// result is the one that stays. With no rows the loop body never runs and Imprimir keeps
        /// its state.
        /// </summary>
        private void checkBox_selecionarTodos_Click(object sender, EventArgs e)
        {
            for (int i = 0; i < dtTitulos.Rows.Count; i++)
            {
                if (checkBox_selecionarTodos.Checked == true)
                {
                    dtTitulos.Rows[i]["situacao"] = true;

                    btnImprimir.Enabled = true;
                }

                else
                {
                    dtTitulos.Rows[i]["situacao"] = false;

                    btnImprimir.Enabled = false;
                }
            }
        }

        /// <summary>
        /// Enables Imprimir when at least one row is ticked and disables it when none are; it also
        /// runs when Checked changes from code.
        /// </summary>
        private void checkBox_selecionarTodos_CheckedChanged(object sender, EventArgs e)
        {
            int cont = 0;

            for (int i = 0; i < dtTitulos.Rows.Count; i++)
            {
                if (Convert.ToBoolean(dtTitulos.Rows[i]["situacao"]) == true)
                {
                    cont += 1;
                }
            }

            if (cont == 0)
            {
                btnImprimir.Enabled = false;
            }

            else
            {
                btnImprimir.Enabled = true;
            }
        }

        private void btnImprimir_Click(object sender, EventArgs e)
        {
            // Validate commits the focused editor and EndEdit pushes a pending grid edit into
            // dtTitulos, so a box ticked just before clicking is seen by the loop below.
            Validate();
            bsTitulos.EndEdit();

            StringBuilder instrucao = new StringBuilder();

            // Builds "place|i1|i2|i3|i4|i5|i6|", the pipe layout Load splits; a text containing
            // "|" would shift every later field when read back.
            instrucao.Append(txt_local_pagamento.Text + "|");
            instrucao.Append(txtInst1.Text + "|");
            instrucao.Append(txtInst2.Text + "|");
            instrucao.Append(txtInst3.Text + "|");
            instrucao.Append(txtInst4.Text + "|");
            instrucao.Append(txtInst5.Text + "|");
            instrucao.Append(txtInst6.Text + "|");

            // Single quotes are doubled to fit inside the SQL literal. The UPDATE only changes an
            // existing item 63 row for this company; if none exists it matches zero rows. It runs
            // before any slip is printed, even when no row is ticked.
            Consulta.RetornaUpdate("UPDATE empresa_parametro SET campo_string ='" + instrucao.ToString().Replace("'", "''") + "' WHERE item = 63 AND empresa_id = " + Empresa);


            // One slip is sent per ticked row, in the grid's row order.
            for (int i = 0; i < dtTitulos.Rows.Count; i++)
            {

                if (Convert.ToBoolean(dtTitulos.Rows[i]["situacao"]))
                {

                    try
                    {
                        // If no customer matches diversos_id, dr is empty and the first dr[0]
                        // access throws; the catch below shows the message and the loop goes on
                        // with the next row.
                        DataRow[] dr = dtDiversos.Select("record_id=" + dtTitulos.Rows[i]["diversos_id"].ToString()); ;

                        // The bank code is the first three characters of the selected entry, e.g.
                        // "237- BRADESCO" gives "237" and "033 - SANTANDER" gives "033".
                        switch (cbBanco.Text.Substring(0, 3))
                        {
                            case "033":
                                imp.Incio(AppDomain.CurrentDomain.BaseDirectory.ToString() + "Boletos");
                                // (char)27 is the ESC control character, so this escape sequence
                                // goes to the printer ahead of any slip text.
                                imp.Imp((char)27 + "0");
                                imp.Pula(4);

                                // Each case differs from the others only in the numeric arguments
                                // of Pula and ImpCol and in which fields it prints; changing one
                                // number moves where that field and those after it land for this
                                // bank only.
                                imp.ImpCol(1, txt_local_pagamento.Text);
                                imp.ImpCol(55, Convert.ToDateTime(dtTitulos.Rows[i]["vencimento"]).ToString("dd/MM/yy"));
                                imp.Pula(4);

                                imp.ImpCol(1, DateTime.Today.ToString("dd/MM/yy"));
                                // Only the 033 layout prints the title number here; the other
                                // three print the nota column.
                                imp.ImpCol(11, dtTitulos.Rows[i]["titulo"].ToString());
                                imp.ImpCol(41, DateTime.Today.ToString("dd/MM/yy"));
                                imp.Pula(2);
                                // The "n2" format uses the current culture, e.g. 1234.5 prints
                                // with a group separator and two decimals.
                                imp.ImpCol(57, Convert.ToDouble(dtTitulos.Rows[i]["valor"]).ToString("n2"));
                                imp.Pula(2);
                                imp.ImpCol(1, txtInst1.Text);
                                imp.Pula(1);
                                imp.ImpCol(1, txtInst2.Text);
                                imp.Pula(1);
                                imp.ImpCol(1, txtInst3.Text);
                                imp.Pula(1);
                                imp.ImpCol(1, txtInst4.Text);
                                imp.Pula(1);
                                imp.ImpCol(1, txtInst5.Text);
                                imp.Pula(1);
                                imp.ImpCol(1, txtInst6.Text);
                                imp.Pula(3);

                                // Accents are removed from name, street and neighbourhood; postal
                                // code, city and the cgc_cic field are printed as stored.
                                imp.ImpCol(10, utilitarios.RemoverAcentos(dr[0]["nome"].ToString()));
                                imp.Pula(1);
                                imp.ImpCol(10, utilitarios.RemoverAcentos(dr[0]["rua"].ToString()) + "," +
                                               dr[0]["numero_imovel"].ToString() + "," +
                                               utilitarios.RemoverAcentos(dr[0]["nomebairro"].ToString()));
                                imp.Pula(1);
                                imp.ImpCol(10, dr[0]["cep"].ToString() + " " + dr[0]["nome_cidade"].ToString());
                                imp.Pula(1);
                                imp.ImpCol(10, dr[0]["cgc_cic"].ToString());
                                imp.Pula(9);
                                // Ends this slip and sends it to the printer address from
                                // parameter 54.
                                imp.Fim(AppDomain.CurrentDomain.BaseDirectory.ToString() + "Boletos",EndImpressora);
                                break;

                            case "151":
                                imp.Incio(AppDomain.CurrentDomain.BaseDirectory.ToString() + "Boletos");
                                imp.Imp((char)27 + "0");
                                imp.Pula(2);

                                imp.ImpCol(1, txt_local_pagamento.Text);
                                imp.ImpCol(85, Convert.ToDateTime(dtTitulos.Rows[i]["vencimento"]).ToString("dd/MM/yy"));
                                imp.Pula(2);

                                // The company name read in Load is printed only by this layout.
                                imp.ImpCol(1, NomeEmpresa);
                                imp.Pula(2);

                                imp.ImpCol(1, DateTime.Today.ToString("dd/MM/yy"));
                                imp.ImpCol(21, dtTitulos.Rows[i]["nota"].ToString());
                                imp.ImpCol(68, DateTime.Today.ToString("dd/MM/yy"));
                                imp.Pula(2);
                                imp.ImpCol(85, Convert.ToDouble(dtTitulos.Rows[i]["valor"]).ToString("n2"));
                                imp.Pula(2);
                                imp.ImpCol(1, txtInst1.Text);
                                imp.Pula(1);
                                imp.ImpCol(1, txtInst2.Text);
                                imp.Pula(1);
                                imp.ImpCol(1, txtInst3.Text);
                                imp.Pula(1);
                                imp.ImpCol(1, txtInst4.Text);
                                imp.Pula(1);
                                imp.ImpCol(1, txtInst5.Text);
                                imp.Pula(1);
                                imp.ImpCol(1, txtInst6.Text);
                                imp.Pula(5);

                                imp.ImpCol(10, utilitarios.RemoverAcentos(dr[0]["nome"].ToString()));
                                imp.Pula(1);
                                imp.ImpCol(10, utilitarios.RemoverAcentos(dr[0]["rua"].ToString()) + "," +
                                               dr[0]["numero_imovel"].ToString() + "," +
                                               utilitarios.RemoverAcentos(dr[0]["nomebairro"].ToString()));
                                imp.Pula(1);
                                imp.ImpCol(10, dr[0]["cep"].ToString() + " " + dr[0]["nome_cidade"].ToString());
                                imp.Pula(1);
                                imp.ImpCol(10, dr[0]["cgc_cic"].ToString());
                                imp.Pula(9);
                                imp.Fim(AppDomain.CurrentDomain.BaseDirectory.ToString() + "Boletos", EndImpressora);
                                // Blocks the UI thread for three seconds after each slip; the 151,
                                // 341 and 237 layouts wait, the 033 layout does not.
                                System.Threading.Thread.Sleep(3000);
                                break;

                            case "341":
                                imp.Incio(AppDomain.CurrentDomain.BaseDirectory.ToString() + "Boletos");
                                imp.Imp((char)27 + "0");
                                imp.Pula(2);

                                // Company 65 prints the customer's city from dtDiversos as the
                                // payment place; other companies print the text box.
                                if (Empresa == 65)
                                {
                                    imp.ImpCol(1, dr[0]["nome_cidade"].ToString());
                                }
                                else
                                {
                                    imp.ImpCol(1, txt_local_pagamento.Text);
                                }

                                imp.ImpCol(85, Convert.ToDateTime(dtTitulos.Rows[i]["vencimento"]).ToString("dd/MM/yy"));
                                imp.Pula(5);

                                imp.ImpCol(1, DateTime.Today.ToString("dd/MM/yy"));
                                imp.ImpCol(21, dtTitulos.Rows[i]["nota"].ToString());
                                imp.ImpCol(68, DateTime.Today.ToString("dd/MM/yy"));
                                imp.Pula(2);
                                imp.ImpCol(85, Convert.ToDouble(dtTitulos.Rows[i]["valor"]).ToString("n2"));
                                imp.Pula(3);

                                // The daily charge is 5% of the value spread over 30 days: a value
                                // of 600.00 gives 600 × 0.05 = 30, then 30 / 30 = 1, printed as 1
                                // with two decimals.
                                if (Empresa == 65)
                                    imp.ImpCol(1, "COBRAR R$ " + ((Convert.ToDouble(dtTitulos.Rows[i]["valor"]) * 0.05) / 30.00).ToString("n2") + " POR DIA DE ATRASO.");
                                else
                                    imp.ImpCol(1, txtInst1.Text);

                                imp.Pula(1);
                                imp.ImpCol(1, txtInst2.Text);
                                imp.Pula(1);
                                imp.ImpCol(1, txtInst3.Text);
                                imp.Pula(1);
                                imp.ImpCol(1, txtInst4.Text);
                                imp.Pula(1);
                                imp.ImpCol(1, txtInst5.Text);
                                imp.Pula(1);
                                imp.ImpCol(1, txtInst6.Text);
                                imp.Pula(4);

                                

                                imp.ImpCol(10, utilitarios.RemoverAcentos(dr[0]["nome"].ToString()));
                                imp.Pula(1);
                                imp.ImpCol(10, utilitarios.RemoverAcentos(dr[0]["rua"].ToString()) + "," +
                                               dr[0]["numero_imovel"].ToString() + "," +
                                               utilitarios.RemoverAcentos(dr[0]["nomebairro"].ToString()));
                                imp.Pula(1);
                                imp.ImpCol(10, dr[0]["cep"].ToString()+ " "+ dr[0]["nome_cidade"].ToString());
                                imp.Pula(1);
                                imp.ImpCol(10, dr[0]["cgc_cic"].ToString());
                                imp.Pula(8);
                                imp.Fim(AppDomain.CurrentDomain.BaseDirectory.ToString() + "Boletos", EndImpressora);
                                System.Threading.Thread.Sleep(3000);
                                break;

                                case "237":
                                imp.Incio(AppDomain.CurrentDomain.BaseDirectory.ToString() + "Boletos");
                                imp.Imp((char)27 + "0");
                                imp.Pula(2);

                                if (Empresa == 65)
                                {
                                    imp.ImpCol(1, dr[0]["nome_cidade"].ToString());
                                }
                                else
                                {
                                    imp.ImpCol(1, txt_local_pagamento.Text);
                                }

                                imp.ImpCol(85, Convert.ToDateTime(dtTitulos.Rows[i]["vencimento"]).ToString("dd/MM/yy"));
                                imp.Pula(4);

                                imp.ImpCol(1, DateTime.Today.ToString("dd/MM/yy"));
                                imp.ImpCol(18, dtTitulos.Rows[i]["nota"].ToString());
                                imp.ImpCol(61, DateTime.Today.ToString("dd/MM/yy"));
                                imp.Pula(2);
                                imp.ImpCol(88, Convert.ToDouble(dtTitulos.Rows[i]["valor"]).ToString("n2"));
                                imp.Pula(4);

                                // Same daily charge rule as the 341 layout, at this bank's line
                                // position.
                                if (Empresa == 65)
                                    imp.ImpCol(1, "COBRAR R$ " + ((Convert.ToDouble(dtTitulos.Rows[i]["valor"]) * 0.05) / 30.00).ToString("n2") + " POR DIA DE ATRASO.");
                                else
                                    imp.ImpCol(1, txtInst1.Text);

                                imp.Pula(1);
                                imp.ImpCol(1, txtInst2.Text);
                                imp.Pula(1);
                                imp.ImpCol(1, txtInst3.Text);
                                imp.Pula(1);
                                imp.ImpCol(1, txtInst4.Text);
                                imp.Pula(1);
                                imp.ImpCol(1, txtInst5.Text);
                                imp.Pula(1);
                                imp.ImpCol(1, txtInst6.Text);
                                imp.Pula(2);

                                imp.ImpCol(10, utilitarios.RemoverAcentos(dr[0]["nome"].ToString()));
                                imp.Pula(1);
                                imp.ImpCol(10, utilitarios.RemoverAcentos(dr[0]["rua"].ToString()) + "," +
                                               dr[0]["numero_imovel"].ToString() + "," +
                                               utilitarios.RemoverAcentos(dr[0]["nomebairro"].ToString()));
                                imp.Pula(1);
                                imp.ImpCol(10, dr[0]["cep"].ToString() + " " + dr[0]["nome_cidade"].ToString());
                                imp.Pula(1);
                                imp.ImpCol(10, dr[0]["cgc_cic"].ToString());
                                imp.Pula(8);
                                imp.Fim(AppDomain.CurrentDomain.BaseDirectory.ToString() + "Boletos", EndImpressora);
                                System.Threading.Thread.Sleep(3000);
                                break;

                            default:
                                // Shown once for every ticked row that reaches it; nothing is
                                // printed for that row.
                                MessageBox.Show("Banco não implementado!", "Não é possível gerar", MessageBoxButtons.OK, MessageBoxIcon.Error);
                                break;
                        }

                        
                    }
                    catch (Exception erro)
                    {
                        // Shows the error for this row only; the loop continues with the remaining
                        // ticked rows.
                        MessageBox.Show(erro.Message);
                    }
                }

            }
        }

        private void grid31_CellContentClick(object sender, DataGridViewCellEventArgs e)
        {
            //Chama o evento se a coluna do checkbox foi clicada (índice 0).
            if (e.ColumnIndex == 0)
            {
                //Finaliza a edição
                grid31.EndEdit();
                //Atualiza o status
                
                int mudouStatus = 0;

                // Recounts ticked rows after the committed edit: ticking the first box gives 1 and
                // enables Imprimir, unticking the last one gives 0 and disables it.
                for (int i = 0; i < dtTitulos.Rows.Count; i++)
                {
                    if (Convert.ToBoolean(dtTitulos.Rows[i]["situacao"]) == true)
                    {
                        mudouStatus = mudouStatus + 1;
                    }
                }

                if(mudouStatus > 0)
                    btnImprimir.Enabled = true;
                else
                    btnImprimir.Enabled = false;

            }
        }
    }
}
