/*
 * Reads a bank return file for accounts payable, shows each detail record in a grid and settles
 * the titles the user picks. On load the form reads the default settlement account (parameter item
 * 61), the accounts offered as destinations and the company header. "Localizar arquivo" loads open
 * titles, builds the occurrence-code table, parses the file into arquivo_retorno (the grid's
 * source), colours the rows and records the return in sispag once per remittance number. Ticking
 * rows updates the totals, and Baixar opens the destination panel. Concluir lowers title balances,
 * creates paired corrente and contrapartida rows, flags sispag rows and saves everything as one
 * batch.
 */
using System;
using System.Collections;
using System.Collections.Generic;
using System.Data;
using System.Drawing;
using System.IO;
using System.Text.RegularExpressions;
using System.Windows.Forms;
using Mestre;
using dataset;
using Mestre.classes;

namespace financeiro
{
    public partial class Fi_22_00 : Meus_Controles.Form_pai2
    {

        /// <summary>
        /// EmpresaParametrosCorrente holds the item 19 parameter row re-read by monta_corrente;
        /// ContaPadraoBaixaPagar holds the item 61 row whose campo_valor is the default account's
        /// auxiliar; NomeContaPadrao is the contas row for that auxiliar, whose descricao names the
        /// account in the second corrente row.
        /// </summary>
        DataTable EmpresaParametrosCorrente, ContaPadraoBaixaPagar, NomeContaPadrao;

        /// <summary>
        /// Scratch row reused by monta_grava_sispag while it copies each parsed record into
        /// dts4.sispag.
        /// </summary>
        DataRow rowAdd;

        /// <summary>
        /// Each entry is a two-character occurrence code followed directly by its description, so
        /// Substring(0, 2) gives the code and Substring(2) the text; filled by monta_ocorrencias.
        /// </summary>
        ArrayList arr_ocorrencia = new ArrayList();

        ArrayList arr_cod_movimento = new ArrayList();

        BindingSource NomesContasBindingSource = new BindingSource();


        /// <summary>
        /// Company id from the application settings; it filters every query and is written into
        /// every new row.
        /// </summary>
        int Empresa = Mestre.Properties.Settings.Default.SettingEmpresa;
        /// <summary>
        /// Number given to the first corrente row of a settlement; both rows of the pair carry it
        /// in nrocomum, and it links them in contrapartida.
        /// </summary>
        int NumeroComum = 0;

        /// <summary>
        /// Set by monta_corrente when parameter item 19 is missing; it is never cleared in this
        /// form, so once set the whole batch skips grava_dados.
        /// </summary>
        string erro_ = string.Empty;

        /// <summary>
        /// Query helper: RetornaDataSet runs a SELECT and RetornaUpdate runs one statement or a
        /// list of statements, returning a long that callers treat as success when above zero.
        /// </summary>
        comandos_sql Consulta = new comandos_sql();

        /// <summary>
        /// Builds update statements from the typed tables (UpdateSispag, UpdateTitulos,
        /// UpdateCorrente, UpdateContrapartida) and records errors through relata_erros.
        /// </summary>
        sql_padrao1 sqlPadrao_ = new sql_padrao1();

        public Fi_22_00()
        {
            InitializeComponent();
        }

        /// <summary>
        /// Wired to the form's Load event by the designer despite its name. It needs the item 61
        /// parameter; without it the form shows a warning and closes, so nothing else is loaded.
        /// </summary>
        void Fi_22_00_Shown(object sender, EventArgs e)
        {
            
            ContaPadraoBaixaPagar = Consulta.RetornaDataSet("SELECT *  FROM  empresa_parametro WHERE empresa_id=" + Empresa + "  AND  item=61").Tables[0];
            if (ContaPadraoBaixaPagar.Rows.Count > 0)
            {

                // Only group 7 accounts are loaded into dts1.contas; comboconta is bound to
                // contas.descricao for display and contas.auxiliar as the value used by
                // monta_corrente.
                dts1.contas.Clear();
                dts1.Merge(Consulta.RetornaDataSet("SELECT * FROM contas WHERE empresa_id = " + Empresa + " AND grupo = 7").Tables[0]);


                // campo_valor of the item 61 row must convert to an integer, since it is used as
                // the auxiliar key of the default account.
                NomeContaPadrao = Consulta.RetornaDataSet("SELECT * FROM contas WHERE empresa_id = "+ Empresa + " AND auxiliar = " + Convert.ToInt32(ContaPadraoBaixaPagar.Rows[0]["campo_valor"])).Tables[0];

                dts2.diversos.Clear();
                dts2.diversos.Merge(Consulta.RetornaDataSet("SELECT * FROM diversos  WHERE record_id = " + Empresa + " ORDER BY nome").Tables[0]);

                // Expects at least one diversos row for the company; the first row, ordered by
                // name, supplies the CPF/CNPJ and name shown in the header.
                label_cpf_cnpj.Text = dts2.diversos.Rows[0]["cgc_cic"].ToString();
                label_nome.Text = dts2.diversos.Rows[0]["nome"].ToString();


            }
            else
            {
              
                MessageBox.Show("Não possui Conta padrão de baixa conta a pagar cadastrada na tabela parâmetros - Parâmetro - 61 !!!", "ATENÇÃO !!!", MessageBoxButtons.OK, MessageBoxIcon.Asterisk);

                this.Close();
            }

           

            
        }

        /// <summary>
        /// Clears caixa_movimento and reloads the candidate titles before a file is chosen, because
        /// le_arquivo matches file records against dts4.titulos and the colours and flags depend on
        /// it.
        /// </summary>
        private void btn_filtrar_Click(object sender, EventArgs e)
        {
            
            dts1.caixa_movimento.Clear();

            dts4.titulos.Clear();
            // Candidate titles are those with posicao=false, situacao=true and sispag=true for
            // this company; with none, no file dialog opens.
            dts4.titulos.Merge(Consulta.RetornaDataSet("SELECT * FROM  titulos WHERE empresa_id = " + Empresa + " AND posicao=false AND situacao=true AND sispag = true").Tables[0]);
            if (dts4.titulos.Rows.Count > 0)
            {
                openFileDialog1.Filter = "Arquivos .txt, .ret|*.txt; *.ret";
                openFileDialog1.Title = "Selecione um arquivo!!";
                openFileDialog1.RestoreDirectory = true;

                if (openFileDialog1.ShowDialog() == DialogResult.OK)
                {
                    // Clearing the parsed table first keeps a second file from being appended to
                    // the first.
                    ds.Tables["arquivo_retorno"].Clear();

                    // The occurrence table must be built before parsing, since le_arquivo looks up
                    // each record's codes in it.
                    monta_ocorrencias();

                    le_arquivo();
                }
            }
            else
                MessageBox.Show("A Empresa não possui contas a pagar !!!", "ATENÇÃO !!!", MessageBoxButtons.OK, MessageBoxIcon.Asterisk);

        }

        /// <summary>
        /// Parses the selected file line by line into arquivo_retorno using fixed positions,
        /// classifies each record by its occurrence code, matches it to a loaded title, colours the
        /// grid and finally stores the return in sispag.
        /// </summary>
        void le_arquivo()
        {
            // Baixar starts disabled and is re-enabled only when at least one record carries code
            // BW.
            btn_baixar.Enabled = false;

            DataRow LinhaTIData;

            StreamReader sr = File.OpenText(this.openFileDialog1.FileName.ToString());

            while (!sr.EndOfStream)
            {
                string RegistroFaturamento = sr.ReadLine();

                // The remittance number is every digit in the chosen file's name, e.g. "PG0415.ret"
                // gives "0415". It is recomputed for each line and later used as-is in the sispag queries.
                label_nro_remessa.Text = string.Join(null, Regex.Split(Path.GetFileName(openFileDialog1.FileName.ToString()), "[^\\d]"));

                // Only lines whose first character is "1" are treated as detail records; every
                // other line is skipped.
                if (RegistroFaturamento.Substring(0, 1) == "1")
                {
                    LinhaTIData = ds.Tables["arquivo_retorno"].NewRow();

                    // Positions are zero-based: the name is the 30 characters from 17, trimmed of
                    // padding.
                    LinhaTIData["nome"] = RegistroFaturamento.Substring(17, 30).Trim();
                    // The file stores the due date as yyyyMMdd at 165; the pieces are reordered
                    // into day/month/year text before conversion.
                    LinhaTIData["vencimento"] = Convert.ToDateTime(RegistroFaturamento.Substring(171, 2) + "/" + RegistroFaturamento.Substring(169, 2) + "/" + RegistroFaturamento.Substring(165, 4));
                    // Amounts carry two implied decimals, so "0000012345" at 194 becomes 12345 /
                    // 100 = 123.45.
                    LinhaTIData["valor"] = Convert.ToDouble(RegistroFaturamento.Substring(194, 10)) / 100;
                    // The 16 characters at 119 are the title number used to match dts4.titulos
                    // and, later, the sispag and caixa_movimento rows.
                    LinhaTIData["titulo"] = Convert.ToInt32(RegistroFaturamento.Substring(119, 16));
                    LinhaTIData["banco"] = RegistroFaturamento.Substring(95, 3).Trim();
                    LinhaTIData["agencia"] = RegistroFaturamento.Substring(98, 5).Trim();
                    LinhaTIData["conta"] = RegistroFaturamento.Substring(104, 15);
                    LinhaTIData["desconto"] = Convert.ToDouble(RegistroFaturamento.Substring(219, 15)) / 100;
                    LinhaTIData["acrescimo"] = Convert.ToDouble(RegistroFaturamento.Substring(234, 15)) / 100;
                    // valor_pago and valor_liquido both come from the same 15 characters at 204.
                    LinhaTIData["valor_pago"] = Convert.ToDouble(RegistroFaturamento.Substring(204, 15)) / 100;
                    LinhaTIData["valor_liquido"] = Convert.ToDouble(RegistroFaturamento.Substring(204, 15)) / 100;
                    // Every record starts unselected and with both status flags cleared; the
                    // occurrence code then sets one of them.
                    LinhaTIData["baixar"] = false;
                    LinhaTIData["retorno_erro"] = false;
                    LinhaTIData["pendente"] = false;

                    string retorno_ocorrencia = null;

                    // Classification by the code at 278: BW marks the record pending and
                    // settleable; the codes in the list below mark it pending but not settleable;
                    // any other code marks it as a return error.
                    if (RegistroFaturamento.Substring(278, 2) == "BW")  //PAGAMENTO EFETUADO
                    {
                        LinhaTIData["pendente"] = true;

                        LinhaTIData["pode_baixar"] = true;

                        btn_baixar.Enabled = true;
                    }
                    else
                    {
                        LinhaTIData["pode_baixar"] = false;

                        if (RegistroFaturamento.Substring(278, 2) == "BD" || RegistroFaturamento.Substring(278, 2) == "BU" || RegistroFaturamento.Substring(278, 2) == "FS" || RegistroFaturamento.Substring(278, 2) == "GS" || RegistroFaturamento.Substring(278, 2) == "GT"
                            || RegistroFaturamento.Substring(278, 2) == "GU" || RegistroFaturamento.Substring(278, 2) == "HA" || RegistroFaturamento.Substring(278, 2) == "JC" || RegistroFaturamento.Substring(278, 2) == "JD" || RegistroFaturamento.Substring(278, 2) == "JE"
                            || RegistroFaturamento.Substring(278, 2) == "JF" || RegistroFaturamento.Substring(278, 2) == "JG" || RegistroFaturamento.Substring(278, 2) == "JI" || RegistroFaturamento.Substring(278, 2) == "JL" || RegistroFaturamento.Substring(278, 2) == "JN"
                            || RegistroFaturamento.Substring(278, 2) == "JP" || RegistroFaturamento.Substring(278, 2) == "KO" || RegistroFaturamento.Substring(278, 2) == "KT" || RegistroFaturamento.Substring(278, 2) == "LA")
                            LinhaTIData["pendente"] = true;
                        else
                            LinhaTIData["retorno_erro"] = true;
                            
                    }

                    // Up to five codes sit at 278, 280, 282, 284 and 286. The code at 278 sets the
                    // text, and matches for the later ones are appended with " => " separators.
                    for (int i = 0; i < arr_ocorrencia.Count; i++)
                    {
                        if (RegistroFaturamento.Substring(278, 2) == arr_ocorrencia[i].ToString().Substring(0, 2))
                            retorno_ocorrencia = arr_ocorrencia[i].ToString().Substring(2);

                        if (RegistroFaturamento.Substring(280, 2) == arr_ocorrencia[i].ToString().Substring(0, 2))
                            retorno_ocorrencia = retorno_ocorrencia + " => " + arr_ocorrencia[i].ToString().Substring(2);

                        if (RegistroFaturamento.Substring(282, 2) == arr_ocorrencia[i].ToString().Substring(0, 2))
                            retorno_ocorrencia = retorno_ocorrencia + " => " + arr_ocorrencia[i].ToString().Substring(2);

                        if (RegistroFaturamento.Substring(284, 2) == arr_ocorrencia[i].ToString().Substring(0, 2))
                            retorno_ocorrencia = retorno_ocorrencia + " => " + arr_ocorrencia[i].ToString().Substring(2);

                        if (RegistroFaturamento.Substring(286, 2) == arr_ocorrencia[i].ToString().Substring(0, 2))
                            retorno_ocorrencia = retorno_ocorrencia + " => " + arr_ocorrencia[i].ToString().Substring(2);
                    }

                    // With no matching code the text is null, so it is replaced by an empty string
                    // before trimming.
                    LinhaTIData["ocorrencia"] = (retorno_ocorrencia ?? string.Empty).Trim();

                    bool localizado = false;

                    // Compares title numbers as trimmed strings and scans every loaded title; a
                    // match marks the record located and sets baixado when that title's baixas
                    // count is above zero.
                    for (int i = 0; i < dts4.titulos.Rows.Count; i++)
                    {
                        if (dts4.titulos.Rows[i]["titulo"].ToString().Trim() == LinhaTIData["titulo"].ToString().Trim())
                        {
                            LinhaTIData["titulo_localizado"] = true;
                            localizado = true;

                            if (Convert.ToDouble(dts4.titulos.Rows[i]["baixas"]) > 0)
                                LinhaTIData["baixado"] = true;
                            else
                                LinhaTIData["baixado"] = false;
                        }
                    }

                    // A record with no matching title is unlocated and not settled, which later
                    // blocks its selection.
                    if (!localizado)
                    {
                        LinhaTIData["titulo_localizado"] = false;
                        LinhaTIData["baixado"] = false;
                    }

                    ds.Tables["arquivo_retorno"].Rows.Add(LinhaTIData);
                }
            }

            // Colours rely on grid row i showing table row i. Red (already settled) takes
            // precedence over yellow (not located), and green marks located rows that may be
            // settled; other rows keep the default colour.
            for (int i = 0; i < ds.Tables["arquivo_retorno"].Rows.Count; i++)  // responsavel pela cor da linha do grid
            {
                if (Convert.ToBoolean(ds.Tables["arquivo_retorno"].Rows[i]["baixado"]))
                {
                    DataGridViewRow row = grid31.Rows[i];
                    row.DefaultCellStyle.BackColor = System.Drawing.Color.Red;
                }
                else
                {
                    if (!Convert.ToBoolean(ds.Tables["arquivo_retorno"].Rows[i]["titulo_localizado"]))
                    {
                        DataGridViewRow row = grid31.Rows[i];
                        row.DefaultCellStyle.BackColor = System.Drawing.Color.Yellow;
                    }
                    else
                    {
                        if (Convert.ToBoolean(ds.Tables["arquivo_retorno"].Rows[i]["pode_baixar"]))
                        {
                            DataGridViewRow row = grid31.Rows[i];
                            row.DefaultCellStyle.BackColor = System.Drawing.Color.GreenYellow;
                        }
                    }
                }
            }


            monta_grava_sispag();
        }

        /// <summary>
        /// Stores the parsed return in sispag, keyed by company, type RT, model P and the
        /// remittance number from the file name. Rows are inserted only when none exist for that
        /// key, so reopening the same file adds no duplicates.
        /// </summary>
        void monta_grava_sispag()
        {
            List<string> StrSql = new List<string>();

            dts4.sispag.Rows.Clear();
            dts4.sispag.Merge(Consulta.RetornaDataSet("SELECT * FROM sispag WHERE empresa_id = " + Empresa + " AND tipo = 'RT' AND modelo = 'P' AND remessa = " + label_nro_remessa.Text).Tables[0], true, MissingSchemaAction.Add);

            if (dts4.sispag.Rows.Count == 0)
            {
                for (int i = 0; i < ds.Tables["arquivo_retorno"].Rows.Count; i++)
                {
                    // Each parsed record becomes one sispag row carrying its amounts, bank data,
                    // status flags and occurrence text, stamped with today's date.
                    rowAdd = dts4.sispag.NewRow();

                    rowAdd["empresa_id"] = Empresa;
                    rowAdd["nome"] = ds.Tables["arquivo_retorno"].Rows[i]["nome"];
                    rowAdd["vencimento"] = Convert.ToDateTime(ds.Tables["arquivo_retorno"].Rows[i]["vencimento"]);
                    rowAdd["valor"] = Convert.ToDouble(ds.Tables["arquivo_retorno"].Rows[i]["valor"]);
                    rowAdd["remessa"] = label_nro_remessa.Text;
                    rowAdd["data"] = DateTime.Now.Date;
                    rowAdd["tipo"] = "RT";
                    rowAdd["modelo"] = "P";
                    rowAdd["banco"] = ds.Tables["arquivo_retorno"].Rows[i]["banco"].ToString();
                    rowAdd["agencia"] = ds.Tables["arquivo_retorno"].Rows[i]["agencia"].ToString();
                    rowAdd["conta"] = ds.Tables["arquivo_retorno"].Rows[i]["conta"].ToString();
                    rowAdd["acrescimo"] = Convert.ToDouble(ds.Tables["arquivo_retorno"].Rows[i]["acrescimo"]);
                    rowAdd["desconto"] = Convert.ToDouble(ds.Tables["arquivo_retorno"].Rows[i]["desconto"]);
                    rowAdd["valor_pago"] = Convert.ToDouble(ds.Tables["arquivo_retorno"].Rows[i]["valor_pago"]);
                    rowAdd["pendente"] = (bool)ds.Tables["arquivo_retorno"].Rows[i]["pendente"];
                    rowAdd["retorno_erro"] = (bool)ds.Tables["arquivo_retorno"].Rows[i]["retorno_erro"];
                    rowAdd["baixado"] = (bool)ds.Tables["arquivo_retorno"].Rows[i]["baixado"];
                    rowAdd["ocorrencia"] = ds.Tables["arquivo_retorno"].Rows[i]["ocorrencia"].ToString();
                    // The title number is widened to long here, while the parsed column holds an
                    // int.
                    rowAdd["titulo"] = Convert.ToInt64(ds.Tables["arquivo_retorno"].Rows[i]["titulo"]);

                    dts4.sispag.Rows.Add(rowAdd);
                }

                sispagBindingSource.EndEdit();

                StrSql.AddRange(sqlPadrao_.UpdateSispag(dts4.sispag));

                // All insert statements run in one RetornaUpdate call, and only a result above
                // zero leads to the reload below.
                long reposta1 = Consulta.RetornaUpdate(StrSql);

                if (reposta1 > 0)
                {

                    dts4.sispag.Rows.Clear();
                    dts4.sispag.Merge(Consulta.RetornaDataSet("SELECT * FROM sispag WHERE empresa_id = " + Empresa + " AND tipo = 'RT' AND modelo = 'P' AND remessa = " + label_nro_remessa.Text).Tables[0], true, MissingSchemaAction.Add);

                    dts4.sispag.Rows.Clear();
                    dts4.sispag.Merge(Consulta.RetornaDataSet("").Tables[0], true, MissingSchemaAction.Add);
                }
            }
        }


        /// <summary>
        /// Recomputes the footer totals from the rows whose baixar flag is set, e.g. two ticked
        /// rows of 100.00 and 50.00 with paid 98.00 and 50.00 show 150.00, 148.00 and 2.
        /// </summary>
        void soma_titulos()
        {
            double somavalor = 0;
            double somavalor_pago = 0;
            int i_titulos_selecionados = 0;

            // Validate and EndEdit push a pending checkbox edit into the DataRow, so the loop sees
            // the click that triggered this call.
            this.Validate();
            arquivo_retornobindingSource.EndEdit();

            for (int i = 0; i < ds.Tables["arquivo_retorno"].Rows.Count; i++)
            {
                if ((bool)ds.Tables["arquivo_retorno"].Rows[i]["baixar"])
                {
                    somavalor = somavalor + Convert.ToDouble(ds.Tables["arquivo_retorno"].Rows[i]["valor"]);
                    somavalor_pago = somavalor_pago + Convert.ToDouble(ds.Tables["arquivo_retorno"].Rows[i]["valor_pago"]);

                    i_titulos_selecionados++;
                }
            }

            txt_total_valor.Text = somavalor.ToString("n2");
            txt_total_pago.Text = somavalor_pago.ToString("n2");
            txt_titulos_selecionados.Text = i_titulos_selecionados.ToString();
        }

        /// <summary>
        /// Applies the select-all state to every parsed row, then refreshes the totals.
        /// </summary>
        private void checkBox_selecionarTodos_Click(object sender, EventArgs e)
        {
            for (int i = 0; i < ds.Tables["arquivo_retorno"].Rows.Count; i++)
            {
                if (checkBox_selecionarTodos.Checked)
                {
                    // Select-all only checks rows that carry BW and are not yet settled. Every
                    // other row is unchecked.
                    if ((bool)ds.Tables["arquivo_retorno"].Rows[i]["pode_baixar"] && !(bool)ds.Tables["arquivo_retorno"].Rows[i]["baixado"])
                       ds.Tables["arquivo_retorno"].Rows[i]["baixar"] = true;
                    else
                         ds.Tables["arquivo_retorno"].Rows[i]["baixar"] = false;
                }
                else
                    ds.Tables["arquivo_retorno"].Rows[i]["baixar"] = false;
            }

            soma_titulos();
        }

        /// <summary>
        /// Column 0 is the baixar checkbox. A row can stay ticked only if it carries BW, matched a
        /// title and is not yet settled; otherwise a warning is shown and the tick is undone on the
        /// current row.
        /// </summary>
        private void grid31_CellContentClick(object sender, DataGridViewCellEventArgs e)
        {
            if (e.ColumnIndex == 0)
            {
                if (!((bool)((DataRowView)arquivo_retornobindingSource.Current)["pode_baixar"] && (bool)((DataRowView)arquivo_retornobindingSource.Current)["titulo_localizado"]) || (bool)((DataRowView)arquivo_retornobindingSource.Current)["baixado"])
                {
                    MessageBox.Show("Título selecionado não pode ser baixado !!!!", "ATENÇÃO !!!", MessageBoxButtons.OK, MessageBoxIcon.Asterisk);

                    ((DataRowView)arquivo_retornobindingSource.Current)["baixar"] = false;

                    arquivo_retornobindingSource.EndEdit();
                }

                // Totals are refreshed after every checkbox click, whether it was accepted or
                // reverted.
                soma_titulos();
            }
        }

        /// <summary>
        /// Opens the destination panel only when at least one row is ticked, and disables Baixar
        /// and file selection while the panel is open; button1 restores both.
        /// </summary>
        private void btn_baixar_Click(object sender, EventArgs e)
        {
            bool selecionou = false;

            

            for (int i=0; i < ds.Tables["arquivo_retorno"].Rows.Count; i++)
            {
                if (Convert.ToBoolean(ds.Tables["arquivo_retorno"].Rows[i]["baixar"]))
                    selecionou = true;
            }

            if (selecionou)
            {
                panel_baixa.Visible = true;
                comboconta.Focus();
                btn_baixar.Enabled = false;
                btn_filtrar.Enabled = false;
            }
            else MessageBox.Show("Não há nenhum título selecionado !! Favor verificar !!!", "ATENÇÃO !!!", MessageBoxButtons.OK, MessageBoxIcon.Asterisk);
            
        }

        /// <summary>
        /// Clears and rebuilds the code table on each file read, so repeated reads do not add
        /// duplicate entries; the order of entries is also the order used when texts are appended
        /// in le_arquivo.
        /// </summary>
        void monta_ocorrencias()
        {
            arr_ocorrencia.Clear();

            arr_ocorrencia.Add("AAArquivo duplicado");
            arr_ocorrencia.Add("ABData limite para desconto, sem valor correspondente");
            arr_ocorrencia.Add("ACTipo de serviço inválido");
            arr_ocorrencia.Add("ADModalidade de pagamento inválida");
            arr_ocorrencia.Add("AETipo de inscrição e identificação do cliente pagador incompatíveis");
            arr_ocorrencia.Add("AFValores não numéricos ou zerados");
            arr_ocorrencia.Add("AGTipo de inscrição e identificação do favorecido incompatíveis");
            arr_ocorrencia.Add("AJTipo de movimento inválido");
            arr_ocorrencia.Add("ALBanco, agência ou conta inválidos");
            arr_ocorrencia.Add("AMAgência do favorecido inválida");
            arr_ocorrencia.Add("ANConta corrente do favorecido inválida");
            arr_ocorrencia.Add("AONome do favorecido não informado");
            arr_ocorrencia.Add("AQTipo de moeda inválido");
            arr_ocorrencia.Add("ATCGC/CPF do favorecido inválido");
            arr_ocorrencia.Add("AUEndereço do favorecido não informado");
            arr_ocorrencia.Add("AXCEP do favorecido inválido");
            arr_ocorrencia.Add("AYAlteração inválida; Banco anterior Bradesco");
            arr_ocorrencia.Add("AZCódigo de Banco do favorecido inválido");
            arr_ocorrencia.Add("BDPagamento agendado");
            arr_ocorrencia.Add("BEHora de gravação inválida");
            arr_ocorrencia.Add("BFIdentificação da empresa no Banco, inválida");
            arr_ocorrencia.Add("BGCGC/CPF do pagador inválido");
            arr_ocorrencia.Add("BHTipo de inscrição do cliente favorecido inválido");
            arr_ocorrencia.Add("BIData de vencimento inválida ou não preenchida");
            arr_ocorrencia.Add("BJData de emissão do documento inválida");
            arr_ocorrencia.Add("BKTipo de inscrição do cliente favorecido não permitido");
            arr_ocorrencia.Add("BLData limite para desconto inválida");
            arr_ocorrencia.Add("BMData para efetivação do pagamento inválida");
            arr_ocorrencia.Add("BNData para efetivação anterior a do processamento");
            arr_ocorrencia.Add("BOCliente não cadastrado");
            arr_ocorrencia.Add("BPIdentificação de Título Bradesco divergente da original");
            arr_ocorrencia.Add("BQData do documento posterior ao vencimento");
            arr_ocorrencia.Add("BTDesautorização efetuada");
            arr_ocorrencia.Add("BUAlteração efetuada");
            arr_ocorrencia.Add("BVExclusão efetuada");
            arr_ocorrencia.Add("BWPAGAMENTO EFETUADO");
            arr_ocorrencia.Add("FACódigo de origem inválido");
            arr_ocorrencia.Add("FBData de gravação do arquivo inválida");
            arr_ocorrencia.Add("FCTipo de documento inválido");
            arr_ocorrencia.Add("FENúmero de pagamento inválido");
            arr_ocorrencia.Add("FFValor do desconto sem data limite");
            arr_ocorrencia.Add("FGData limite para desconto posterior ao vencimento");
            arr_ocorrencia.Add("FHFalta número e/ou série do documento");
            arr_ocorrencia.Add("FIExclusão de agendamento não disponível");
            arr_ocorrencia.Add("FJSoma dos valores não confere");
            arr_ocorrencia.Add("FKFalta valor de pagamento");
            arr_ocorrencia.Add("FLModalidade de pagamento inválida para o contrato");
            arr_ocorrencia.Add("FMCódigo de movimento inválido");
            arr_ocorrencia.Add("FNTentativa de inclusão de registro existente");
            arr_ocorrencia.Add("FOTentativa de alteração para registro inexistente");
            arr_ocorrencia.Add("FPTentativa de efetivação de agendamento não disponível");
            arr_ocorrencia.Add("FQTentativa de desautorização de agendamento não disponível");
            arr_ocorrencia.Add("FRAutorização de agendamento sem data de efetivação e sem data de vencimento");
            arr_ocorrencia.Add("FSTítulo em agendamento; Pedido de confirmação");
            arr_ocorrencia.Add("FTTipo de inscrição do cliente pagador inválido");
            arr_ocorrencia.Add("FUContrato inexistente ou inativo");
            arr_ocorrencia.Add("FVCliente com convênio cancelado");
            arr_ocorrencia.Add("FWValor autorizado inferior ao original");
            arr_ocorrencia.Add("FXEstá faltando registro header");
            arr_ocorrencia.Add("FZValor autorizado não confere para pagamento em atraso");
            arr_ocorrencia.Add("F0Agendamento em atraso; não permitido pelo convênio");
            arr_ocorrencia.Add("F1Tentativa de Agendamento com Desc. Fora do Prazo");
            arr_ocorrencia.Add("F3Tentativa de alteração inválida; confirmação de débito já efetuada");
            arr_ocorrencia.Add("F4Falta registro trailler");
            arr_ocorrencia.Add("F5Valor do trailler não confere");
            arr_ocorrencia.Add("F6Quantidade de registros do trailler não confere");
            arr_ocorrencia.Add("F7Tentativa de alteração inválida; pagamento já enviado ao Bradesco Instantâneo");
            arr_ocorrencia.Add("F8Pagamento enviado após o horário estipulado");
            arr_ocorrencia.Add("F9Tentativa de inclusão de registro existente em histórico");
            arr_ocorrencia.Add("GATipo de DOC/TED inválido");
            arr_ocorrencia.Add("GBNúmero do DOC/TED inválido");
            arr_ocorrencia.Add("GCFinalidade do DOC/TED inválida ou inexistente");
            arr_ocorrencia.Add("GDConta corrente do favorecido encerrada");
            arr_ocorrencia.Add("GEConta corrente do favorecido não recadastrada");
            arr_ocorrencia.Add("GFInclusão de pagamento via modalidade 30 não permitida");
            arr_ocorrencia.Add("GGCampo livre do código de barras (linha digitável) inválido");
            arr_ocorrencia.Add("GHDígito verificador do código de barras inválido");
            arr_ocorrencia.Add("GICódigo da moeda da linha digitável inválido");
            arr_ocorrencia.Add("GJConta poupança do favorecido inválida");
            arr_ocorrencia.Add("GKConta poupança do favorecido não recadastrada");
            arr_ocorrencia.Add("GLConta poupança do favorecido não encontrada");
            arr_ocorrencia.Add("GMPagamento 3 (três) dias após o vencimento");
            arr_ocorrencia.Add("GNConta complementar inválida");
            arr_ocorrencia.Add("GOInclusão de DOC/TED para Banco 237 não permitido");
            arr_ocorrencia.Add("GPCGC/CPF do favorecido divergente do cadastro do Banco");
            arr_ocorrencia.Add("GQTipo de DOC/TED não permitido via sistema eletrônico");
            arr_ocorrencia.Add("GRAlteração inválida; pagamento já enviado a agência pagadora");
            arr_ocorrencia.Add("GSLimite de pagamento excedido. Fale com o Gerente da sua agência");
            arr_ocorrencia.Add("GTLimite vencido/vencer em 30 dias");
            arr_ocorrencia.Add("GUPagamento agendado por aumento de limite ou redução no total autorizado");
            arr_ocorrencia.Add("GVCheque OP estornado conforme seu pedido");
            arr_ocorrencia.Add("GWConta corrente ou conta poupança com razão não permitido para efetivação de crédito");
            arr_ocorrencia.Add("GXCheque OP com data limite vencida");
            arr_ocorrencia.Add("GYConta poupança do favorecido encerrada");
            arr_ocorrencia.Add("HAAgendado, débito sob consulta de saldo");
            arr_ocorrencia.Add("HBPagamento não efetuado, saldo insuficiente");
            arr_ocorrencia.Add("HCPagamento não efetuado, além de saldo insuficiente,conta com cadastro no DVL");
            arr_ocorrencia.Add("HDPagamento não efetuado, além de saldo insuficiente,conta bloqueada");
            arr_ocorrencia.Add("HEData de Vencto/Pagto fora do prazo de operação do banco");
            arr_ocorrencia.Add("HFProcessado e debitado");
            arr_ocorrencia.Add("HGProcessado e não debitado por saldo insuficiente");
            arr_ocorrencia.Add("JACódigo de lançamento inválido");
            arr_ocorrencia.Add("JBDOC/TED/Títulos devolvido e estornados");
            arr_ocorrencia.Add("JCModalidade alterada de 07/CIP, para 08/STR");
            arr_ocorrencia.Add("JDModalidade alterada de 07/CIP, para 03/DOC COMPE");
            arr_ocorrencia.Add("JEModalidade alterada de 08/STR para 07/CIP");
            arr_ocorrencia.Add("JFModalidade alterada de 08/STR para 03/COMPE");
            arr_ocorrencia.Add("JGAlteração de Modalidade Via Arquivo não Permitida");
            arr_ocorrencia.Add("JHHorário de Consulta de Saldo após Encerramento Rotina");
            arr_ocorrencia.Add("JIModalidade alterada de 01/Crédito em conta para 05/Crédito em conta real time");
            arr_ocorrencia.Add("JJHorário de agendamento Inválido");
            arr_ocorrencia.Add("JKTipo de conta – modalidade DOC/TED - inválido");
            arr_ocorrencia.Add("JLTitulo Agendado/Descontado");
            arr_ocorrencia.Add("JMAlteração não Permitida, Titulo Antecipado/Descontado");
            arr_ocorrencia.Add("JNModalidade Alter. de 05/Crédito em Conta Real Time Para 01/Crédito em Conta");
            arr_ocorrencia.Add("JOExclusão não Permitida, Titulo Antecipado/Descontado");
            arr_ocorrencia.Add("JPPagamento com Limite TED Excedido. Fale com o Gerente da sua agência para Autorização");
            arr_ocorrencia.Add("KOAutorização para debito em conta");
            arr_ocorrencia.Add("KPCliente pagador não cadastrado do PAGFOR");
            arr_ocorrencia.Add("KQModalidade inválida para pagador em teste");
            arr_ocorrencia.Add("KRBanco destinatário não operante nesta data");
            arr_ocorrencia.Add("KSModalidade alterada de DOC. Para TED");
            arr_ocorrencia.Add("KTDt. Efetivação alterada p/ próximo MOVTO. ** TRAG");
            arr_ocorrencia.Add("KVCPF/CNPJ do investidor inválido ou inexistente");
            arr_ocorrencia.Add("KWTipo Inscrição Investidor Inválido ou inexistente");
            arr_ocorrencia.Add("KXTipo Inscrição Investidor Inválido ou inexistente");
            arr_ocorrencia.Add("KZCódigo do Investidor Inexistente");
            arr_ocorrencia.Add("LAAgendado. Sob Lista de Débito");
            arr_ocorrencia.Add("LBPagamento não autorizado sob Lista de Débito");
            arr_ocorrencia.Add("LCLista com mais de uma modalidade");
            arr_ocorrencia.Add("LDLista com mais de uma data de Pagamento");
            arr_ocorrencia.Add("LENúmero de Lista Duplicado");
            arr_ocorrencia.Add("LFLista de Débito vencida e não autorizada");
            arr_ocorrencia.Add("MATipo conta Inválida para finalidade");
            arr_ocorrencia.Add("MBConta Crédito Investimento inválida/inexistente");
            arr_ocorrencia.Add("MCConta Débito Investimento Inválida/inexistente");
            arr_ocorrencia.Add("MDTitularidade diferente para tipo de conta");
            arr_ocorrencia.Add("TRAg/ Conta do favorecido alteradas por Transferencia de agencia");

        }

        /// <summary>
        /// Closes the destination panel without settling and re-enables the buttons that
        /// btn_baixar_Click disabled.
        /// </summary>
        private void button1_Click(object sender, EventArgs e)
        {
            panel_baixa.Visible = false;
            btn_baixar.Focus();
            btn_baixar.Enabled = true;
            btn_filtrar.Enabled = true;
        }

        /// <summary>
        /// After confirmation, settles each ticked row: lowers the title's saldo, increments its
        /// baixas, calls monta_corrente for the journal entries and flags the matching sispag rows
        /// as baixado. The batch is saved only if no parameter error occurred, and the form closes
        /// in both cases.
        /// </summary>
        private void btn_concluir_Click(object sender, EventArgs e)
        {
            if (MessageBox.Show("Baixa o(s) título(s) ?", "Atenção..!", MessageBoxButtons.YesNo, MessageBoxIcon.Question) == DialogResult.Yes)
            {

                // Adds to dts4.sispag the pending, unsettled RT/P rows of the company, so rows of
                // earlier remittances can be flagged as well.
                dts4.sispag.Merge(Consulta.RetornaDataSet("SELECT * FROM sispag WHERE empresa_id = " + Empresa + " AND Tipo = 'RT' AND Modelo = 'P'  AND pendente = true AND baixado = false").Tables[0], true, MissingSchemaAction.Add);

                // Loads the company's cash movements that carry a title number; they supply
                // diversos_id for the second corrente row.
                dts1.caixa_movimento.Clear();
                dts1.caixa_movimento.Merge(Consulta.RetornaDataSet(" SELECT * FROM caixa_movimento " +
                    " WHERE " + " empresa_id = " + Empresa + " AND (titulo>0) ").Tables[0]);

                for (int i = 0; i < ds.Tables["arquivo_retorno"].Rows.Count; i++)
                {
                    if ((bool)ds.Tables["arquivo_retorno"].Rows[i]["baixar"])
                    {
                        // Find searches the titulos column; a record with no match gives a
                        // negative position and is skipped.
                        int posicaoTitulo = titulosBindingSource.Find("titulo", ds.Tables["arquivo_retorno"].Rows[i]["titulo"].ToString().Trim());
                        titulosBindingSource.Position = posicaoTitulo;

                        if (posicaoTitulo >= 0)
                        {
                            // saldo never goes below zero: saldo 100 with valor 150 becomes 0, and
                            // saldo 200 with valor 150 becomes 50.
                            if (Convert.ToDouble(((DataRowView)titulosBindingSource.Current)["saldo"]) < Convert.ToDouble(ds.Tables["arquivo_retorno"].Rows[i]["valor"]))
                                ((DataRowView)titulosBindingSource.Current)["saldo"] = 0;
                            else
                                ((DataRowView)titulosBindingSource.Current)["saldo"] = Convert.ToDouble(((DataRowView)titulosBindingSource.Current)["saldo"]) - Convert.ToDouble(ds.Tables["arquivo_retorno"].Rows[i]["valor"]);

                            ((DataRowView)titulosBindingSource.Current)["baixas"] = Convert.ToInt32(((DataRowView)titulosBindingSource.Current)["baixas"]) + 1;

                            // The cash movement is located by titulo, and the current row provides
                            // diversos_id, or 0 when no movement is found.
                            int posicaoMovimento = caixa_movimentoBindingSource.Find("titulo", ds.Tables["arquivo_retorno"].Rows[i]["titulo"].ToString().Trim());
                            caixa_movimentoBindingSource.Position = posicaoMovimento;


                            // Passes the row index, the title's record_id, its baixas count after
                            // the increment and diversos_id, or 0 when no cash movement was found.
                            monta_corrente(i, Convert.ToInt32(((DataRowView)titulosBindingSource.Current)["record_id"]), Convert.ToInt32(((DataRowView)titulosBindingSource.Current)["baixas"]), posicaoMovimento >= 0 ? Convert.ToInt32(((DataRowView)caixa_movimentoBindingSource.Current)["diversos_id"]) : 0);


                            // Every sispag row with the same title number is flagged, including
                            // rows merged from earlier remittances.
                            for (int j = 0; j < dts4.sispag.Rows.Count; j++)
                            {
                                if (Convert.ToInt32(dts4.sispag.Rows[j]["titulo"]) == Convert.ToInt32(ds.Tables["arquivo_retorno"].Rows[i]["titulo"]))
                                    dts4.sispag.Rows[j]["baixado"] = true;
                            }



                        }
                    }
                }

                if (erro_ == string.Empty)
                    grava_dados();
                else
                {
                    // On a parameter error, item 19 is set to -2 and the message is shown, and
                    // nothing is saved.
                    Consulta.RetornaUpdate("UPDATE empresa_parametro SET campo_valor = " + -2 + " WHERE  empresa_id  =" + Empresa + " AND item = 19");
                    MessageBox.Show(erro_, "ATENÇÃO !!!", MessageBoxButtons.OK, MessageBoxIcon.Asterisk);
                }

                this.Close();
            }
        }

        /// <summary>
        /// Creates a balanced pair of corrente rows for one settled record, numbered from the item
        /// 19 counter. Example: counter 10 becomes 11 for the first row (also NumeroComum) and 12
        /// for the second, and contrapartida links 11 to 12 and 12 to 11.
        /// </summary>
        void monta_corrente(int pos, int record_id_titulo, int baixas, int diverso_id)
        {
            EmpresaParametrosCorrente = Consulta.RetornaDataSet("SELECT *  FROM  empresa_parametro WHERE empresa_id=" + Empresa + "  AND  item=19").Tables[0];
            if (EmpresaParametrosCorrente.Rows.Count > 0)
            {
                // Each call writes the incremented counter back at once, so later records in the
                // same batch continue from the new value.
                EmpresaParametrosCorrente.Rows[0]["campo_valor"] = (int)EmpresaParametrosCorrente.Rows[0]["campo_valor"] + 1;

                Consulta.RetornaUpdate("UPDATE empresa_parametro SET campo_valor = " + (int)EmpresaParametrosCorrente.Rows[0]["campo_valor"] + " WHERE  empresa_id  =" + Empresa + " AND item = 19");


                NumeroComum = (int)EmpresaParametrosCorrente.Rows[0]["campo_valor"];

                DataRow LinhaTI1 = dts1.corrente.NewRow();
                LinhaTI1["empresa_id"] = Empresa;
                LinhaTI1["historico_id"] = 3;
                // The first row debits the chosen destination account with the negative paid
                // amount, e.g. -123.45; the second row carries +123.45, so the pair sums to zero.
                LinhaTI1["valor"] = -Convert.ToDouble(ds.Tables["arquivo_retorno"].Rows[pos]["valor_pago"]);
                LinhaTI1["data"] = dateTimePicker1.Value;
                LinhaTI1["status"] = true;
                LinhaTI1["caixa_id"] = -1;
                // SelectedValue is the contas.auxiliar of the destination picked in the panel.
                LinhaTI1["auxiliar_conta"] = (int)comboconta.SelectedValue;
                LinhaTI1["nome_conta"] = comboconta.Text;
                LinhaTI1["diversos_id"] = 0;
                LinhaTI1["auxiliar_centrocusto"] = 0;
                LinhaTI1["historico"] = "PAGAMENTO SISPAG";
                LinhaTI1["hora"] = DateTime.Now.Hour.ToString("00") + ":" + DateTime.Now.Minute.ToString("00");
                LinhaTI1["lancamento"] = DateTime.Now;
                LinhaTI1["numero"] = Convert.ToInt32(EmpresaParametrosCorrente.Rows[0]["campo_valor"]);
                LinhaTI1["complemento"] = txt_complemento.Text;
                LinhaTI1["tipo"] = 1;
                LinhaTI1["numero_banco"] = 0;
                LinhaTI1["cartao"] = 0;
                LinhaTI1["operacao"] = 0;
                LinhaTI1["convenio_id"] = 0;
                LinhaTI1["pedido"] = 0;
                LinhaTI1["contra"] = true;
                LinhaTI1["situacao"] = true;
                LinhaTI1["titulo"] = 0;
                LinhaTI1["baixa"] = 0;
                LinhaTI1["nrocomum"] = NumeroComum;
                dts1.corrente.Rows.Add(LinhaTI1);

                // The counter is re-read and incremented again, so the second row gets the next
                // number after NumeroComum.
                EmpresaParametrosCorrente = Consulta.RetornaDataSet("SELECT *  FROM  empresa_parametro WHERE empresa_id=" + Empresa + "  AND  item=19").Tables[0];
                EmpresaParametrosCorrente.Rows[0]["campo_valor"] = (int)EmpresaParametrosCorrente.Rows[0]["campo_valor"] + 1;

                Consulta.RetornaUpdate("UPDATE empresa_parametro SET campo_valor = " + (int)EmpresaParametrosCorrente.Rows[0]["campo_valor"] + " WHERE  empresa_id  =" + Empresa + " AND item = 19");

                DataRow LinhaTI2 = dts1.corrente.NewRow();
                LinhaTI2["empresa_id"] = Empresa;
                LinhaTI2["historico_id"] = 3;
                LinhaTI2["valor"] = Convert.ToDouble(ds.Tables["arquivo_retorno"].Rows[pos]["valor_pago"]);
                LinhaTI2["data"] = dateTimePicker1.Value;
                LinhaTI2["status"] = true;
                LinhaTI2["caixa_id"] = -1;
                // The second row uses the default account from parameter item 61 and is tied to
                // the title through its record_id and baixa count.
                LinhaTI2["auxiliar_conta"] = Convert.ToInt32(ContaPadraoBaixaPagar.Rows[0]["campo_valor"]);
                LinhaTI2["diversos_id"] = diverso_id; 
                LinhaTI2["auxiliar_centrocusto"] = 0;
                LinhaTI2["historico"] = "";
                LinhaTI2["hora"] = DateTime.Now.Hour.ToString("00") + ":" + DateTime.Now.Minute.ToString("00");
                LinhaTI2["nome_conta"] = NomeContaPadrao.Rows[0]["descricao"].ToString();
                LinhaTI2["lancamento"] = DateTime.Now;
                LinhaTI2["numero"] = Convert.ToInt32(EmpresaParametrosCorrente.Rows[0]["campo_valor"]);
                LinhaTI2["tipo"] = 8;
                LinhaTI2["numero_banco"] = 0;
                LinhaTI2["cartao"] = 0;
                LinhaTI2["operacao"] = 0;
                LinhaTI2["convenio_id"] = 0;
                LinhaTI2["pedido"] = 0;
                LinhaTI2["contra"] = false;
                LinhaTI2["situacao"] = true;
                LinhaTI2["titulo"] = record_id_titulo;
                LinhaTI2["baixa"] = baixas;
                LinhaTI2["nrocomum"] = NumeroComum;
                dts1.corrente.Rows.Add(LinhaTI2);

                // Two contrapartida rows link the pair in both directions: NumeroComum to the
                // second number and back.
                dataset.dts1.contrapartidaRow NovaLinha1 = dts1.contrapartida.NewcontrapartidaRow();
                NovaLinha1.empresa_id = Empresa;
                NovaLinha1.conta = NumeroComum;
                NovaLinha1.contra = Convert.ToInt32(EmpresaParametrosCorrente.Rows[0]["campo_valor"]);
                dts1.contrapartida.Rows.Add(NovaLinha1);

                dataset.dts1.contrapartidaRow NovaLinha2 = dts1.contrapartida.NewcontrapartidaRow();
                NovaLinha2.empresa_id = Empresa;
                NovaLinha2.conta = Convert.ToInt32(EmpresaParametrosCorrente.Rows[0]["campo_valor"]);
                NovaLinha2.contra = NumeroComum;
                dts1.contrapartida.Rows.Add(NovaLinha2);
            }
            else
                erro_ = "Não possui Nº de sequência da tabela corrente na tabela parâmetros - Parâmetro - 19 !!!";
        }

        /// <summary>
        /// Saves titles, journal rows, contrapartida links and sispag flags as one statement list,
        /// in that order, through a single RetornaUpdate call.
        /// </summary>
        void grava_dados()
        {
            // Validate and EndEdit commit pending edits to saldo, baixas and baixado before the
            // statements are built from the tables.
            this.Validate();
            titulosBindingSource.EndEdit();
            sispagBindingSource.EndEdit();

            List<string> StrSql = new List<string>();

            try
            {
                StrSql.AddRange(sqlPadrao_.UpdateTitulos(dts4.titulos));
                StrSql.AddRange(sqlPadrao_.UpdateCorrente(dts1.corrente));
                StrSql.AddRange(sqlPadrao_.UpdateContrapartida(dts1.contrapartida));

                StrSql.AddRange(sqlPadrao_.UpdateSispag(dts4.sispag));

                long reposta = Consulta.RetornaUpdate(StrSql);

                if (reposta > 0)
                    MessageBox.Show("Baixa(s) realizada(s) com sucesso !!!", "SUCESSO !!!", MessageBoxButtons.OK, MessageBoxIcon.Asterisk);
                else
                    MessageBox.Show("Erro ao realizar as baixas", "SUCESSO !!!", MessageBoxButtons.OK, MessageBoxIcon.Asterisk);
            }
            catch (Exception error)
            {
                // On any exception the error is logged, item 19 is set to -2 and the message is
                // shown.
                sqlPadrao_.relata_erros(this.Name, error.Message, "grava_dados()", error.StackTrace);

                Consulta.RetornaUpdate("UPDATE empresa_parametro SET campo_valor = " + -2 + " WHERE  empresa_id  =" + Empresa + " AND item = 19");
                MessageBox.Show("Problemas ao atualizar dados no banco de dados !!!\n\n" + error.Message, "ERRO !!!", MessageBoxButtons.OK, MessageBoxIcon.Error);
            }
                        
        }


        /// <summary>
        /// Opens the help form for this form's name as a modal dialog.
        /// </summary>
        private void pictureBox_helpControles_Click(object sender, EventArgs e)
        {
            padrao.Ge_61_00 help = new padrao.Ge_61_00(this.Name);
            help.ShowDialog();
            help.Close();
        }
    }
}
