/*
 * Imports a bank return file, matches each record to the company's titles, shows the results in a
 * colored grid, and settles the titles the user selects. Fi_20_00_Shown loads the interest,
 * discount and settlement account parameters. btn_filtrar_Click then reads the chosen file twice:
 * RetornaTitulos collects identifiers for one titles query, and cnab_240 or cnab_400 turns each
 * line into an arquivo_retorno row. The parsers share linha, campo_T, codigo_banco and dr as
 * fields, so lines must be fed in file order. btn_baixar_Click, btn_concluir_Click, monta_corrente
 * and grava_dados turn the selected rows into corrente, contrapartida, titulos and sispag updates.
 * btnRegistrar_Click and btnRejeitados_Click only touch sispag.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.Drawing;
using System.Text;
using System.Windows.Forms;
using System.IO;
using dataset;
using System.Linq;
namespace financeiro
{
    //Classe que importa o arquivo de retorno bancário
    public partial class Fi_20_00 : Meus_Controles.Form_pai2
    {
        
        /// <summary>
        /// Parametros holds the empresa_parametro rows for items 23, 24 and 27, each joined with
        /// its contas description. drJuros, drDesc and drBaixa are slices of it, and monta_corrente
        /// reads their first row for the interest, discount and settlement accounts.
        /// </summary>
        DataTable EmpresaParametrosCorrente, Parametros;
        /// <summary>
        /// Reused by monta_grava_sispag for each new sispag row before it is added to dts4.sispag.
        /// </summary>
        DataRow rowAdd;
        /// <summary>
        /// Shared by RetornaTitulos and btn_filtrar_Click. Each opens its own reader over the same
        /// file, so each pass starts at the first line.
        /// </summary>
        StreamReader reader;
        /// <summary>
        /// The arquivo_retorno row that cnab_240 or cnab_400 is filling. It is created with NewRow
        /// and joins the table only when Rows.Add runs at the end of a detail record.
        /// </summary>
        DataRow dr;              
        /// <summary>
        /// Filled by Fi_20_00_Shown. That method stops with a message when this is empty, and
        /// monta_corrente reads index 0 without checking.
        /// </summary>
        DataRow[] drJuros;
        DataRow[] drDesc;
        DataRow[] drBaixa;
        DataRow[] drTarifa;
        /// <summary>
        /// Set in the constructor. grid31_CellClick opens the titles screen only when this is true.
        /// </summary>
        private bool tem_menu_titulos = false;
        /// <summary>
        /// When true, grava_dados puts log statements ahead of the update statements in the same
        /// batch.
        /// </summary>
        private bool gera_log = false;

        #region variáveis principais
        /// <summary>
        /// Company id, read once when the form is built. Every query filters by it and every
        /// inserted row is stamped with it.
        /// </summary>
        int Empresa = Mestre.Properties.Settings.Default.SettingEmpresa;
        /// <summary>
        /// First corrente number of the group being built for one title. monta_corrente stamps it
        /// as nrocomum on every line of the group and uses it in both contrapartida rows.
        /// </summary>
        int NumeroComum = 0;
        /// <summary>
        /// Collects one line per problem, each ending in a newline, so that all problems appear
        /// together in a single message box in btn_concluir_Click.
        /// </summary>
        string erro_ = string.Empty;
        /// <summary>
        /// Last T segment line seen by cnab_240. The U line that follows reads its title, due date,
        /// value and movement code from here, so every U line is paired with the T line just before
        /// it.
        /// </summary>
        string campo_T = string.Empty;
        /// <summary>
        /// Current line of the file. btn_filtrar_Click and RetornaTitulos assign it. cnab_240 and
        /// cnab_400 take no parameters and read it from this field.
        /// </summary>
        string linha = string.Empty;
        /// <summary>
        /// Bank code in use. In the 400-column layout the header line sets it and the detail lines
        /// that follow use it; in the 240-column layout each U line sets it. btn_filtrar_Click
        /// clears it before each file.
        /// </summary>
        string codigo_banco = string.Empty;
        /// <summary>
        /// Runs every select through RetornaDataSet and every statement batch through
        /// RetornaUpdate.
        /// </summary>
        Mestre.classes.comandos_sql Consulta = new Mestre.classes.comandos_sql();
        /// <summary>
        /// Running counter of corrente numbers. btn_concluir_Click seeds it from MAX(numero)+1,
        /// monta_corrente increments it before each line it adds, and grava_dados stores the final
        /// value in parameter item 19.
        /// </summary>
        int MAX_CORRENTE = 0;
        /// <summary>
        /// Builds the log statements that grava_dados adds when gera_log is true.
        /// </summary>
        Mestre.classes.log_empresa log_ = new Mestre.classes.log_empresa();
        /// <summary>
        /// Builds the update statements for titulos, corrente, contrapartida and sispag, reports
        /// errors, and supplies the gera_log flag.
        /// </summary>
        Mestre.classes.sql_padrao1 sql_padrao_ = new Mestre.classes.sql_padrao1();
        #endregion
        public Fi_20_00()
        {
            InitializeComponent();
            // Any row in the current menu items for program 'Fi_01_00' means the titles screen is
            // available. grid31_CellClick checks this before it opens that form.
            DataRow[] m = Mestre.Ge_00_00.mestre.dt_menus_itens.Select("programa = 'Fi_01_00'");
            this.tem_menu_titulos = m.Length > 0;
            this.gera_log = sql_padrao_.gera_log();
            // The designer already gives these money columns an N2 format; this right-aligns them
            // as well.
            valorDataGridViewTextBoxColumn.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight;
            acrescimo.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight;
            desconto.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight;
            valorpagoDataGridViewTextBoxColumn.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight;
            // Stays disabled until btn_filtrar_Click loads a file, because monta_grava_sispag
            // works on the rows that file produces.
            btnRegistrar.Enabled = false;
        }
        private void Fi_20_00_Shown(object sender, EventArgs e)
        {
            try
            {
                // Rebuilt on every Shown, so the parameters reflect the database each time the
                // form is shown.
                Parametros = new DataTable();
                Parametros.Rows.Clear();
                // The join requires c.auxiliar = ep.campo_valor for this company. A parameter
                // whose value names no account of the company returns no row, and the matching
                // check below throws.
                Parametros.Merge(Consulta.RetornaDataSet("SELECT ep.*, c.descricao FROM empresa_parametro ep, contas c" +
                    "   WHERE " +
                    " item in (23,24,27) " +
                    "AND c.empresa_id = ep.empresa_id " +
                    "AND c.auxiliar = ep.campo_valor " +
                    "AND c.empresa_id  = " + Empresa.ToString()).Tables[0], true, MissingSchemaAction.Add);

                // Each slice holds the parameter row for one item. Index 0 of each is used later
                // as the account for that kind of ledger line.
                drJuros = Parametros.Select("item = 23");
                drDesc = Parametros.Select("item = 24");
                drBaixa = Parametros.Select("item = 27");
                drTarifa = Parametros.Select("item = 3");

                // Each missing parameter throws to the catch below, which only shows the message.
                // The form stays open, and nothing after the failing check runs, so the company
                // labels and the contas list stay empty.
                if (drJuros.Length == 0)
                    throw new Exception("Falta o Parâmetro 23 - CONTA PADRÃO DE JUROS(VALOR) não existe ou a conta não está configurada corretamente - Entre em contato com a Welnozo.");

                if (drDesc.Length == 0)
                    throw new Exception("Falta o Parâmetro 24 - CONTA PADRÃO DE DESCONTO(VALOR) não existe ou a conta não está configurada corretamente - Entre em contato com a Welnozo.");

                if (drBaixa.Length == 0)
                    throw new Exception("Falta o Parâmetro 27 - CONTA PADRÃO DE Baixa ou a conta não está configurada corretamente - Entre em contato com a Welnozo.");

                // The labels in the header panel show the company's tax id and name for the file
                // being imported.
                label_cpf_cnpj.Text = Mestre.Properties.Settings.Default.SettingCnpj;
                label_nome.Text = Mestre.Ge_00_00.mestre.nome_empresa;

                // comboconta is bound to dts1.contas, with descricao shown and auxiliar as the
                // value. Limiting the list to grupo = 7 limits which accounts can receive the
                // settlement, and monta_corrente converts the selected auxiliar to Int64.
                dts1.contas.Rows.Clear();
                dts1.contas.Merge(Consulta.RetornaDataSet("SELECT * FROM contas WHERE empresa_id = " + Empresa.ToString() + " AND (grupo = 7)").Tables[0], true, MissingSchemaAction.Add);

                // Only company 1 sees the "Localizar por" panel. For any other company,
                // rbNossoNumero stays disabled and rbTitulo stays checked as set in the designer,
                // so every lookup goes by title number.
                rbNossoNumero.Enabled = false;
                painelGradiente1.Visible = false;
                if (Empresa == 1)
                {
                    painelGradiente1.Visible = true;
                    rbNossoNumero.Enabled = true;
                    rbTitulo.Enabled = true;
                }
            }
            catch (Exception ex)
            {
                MessageBox.Show(ex.Message, "Erro", MessageBoxButtons.OK, MessageBoxIcon.Error);
            }
        }
        //Abre o arquivo que é enviado pelo banco e joga os dados na grid e em váriáveis
        private void btn_filtrar_Click(object sender, EventArgs e)
        {
            // Hidden until a line with movement code 03 is parsed from the new file.
            btnRejeitados.Visible = false;
            string select_t = "";
            
            // Cleared so that the 400-column header of the new file sets the bank again, instead
            // of a value left from the previous file.
            codigo_banco = string.Empty;
            
            // Clears the results of the previous file, including the loaded titles and the grid
            // rows, before the dialog opens. Cancelling the dialog therefore leaves an empty grid.
            this.dts1.caixa_movimento.Clear();
            this.grid31.Focus();
            this.dts4.titulos.Clear();
            ds.Tables["arquivo_retorno"].Clear();
            lblOcorrencia.Text = "";
            lblNomeArquivo.Text = "";
            // Setting Checked from code does not raise the checkbox's Click event, so this only
            // resets the box. The CheckedChanged handler resets its color.
            checkBox_selecionarTodos.Checked = false;

            // Only the listed extensions are offered. The layout is still chosen per line by
            // length, not by extension.
            openFileDialog1.Filter = "Arquivos .txt, .ret, .rst, .CED, .CRT|*.txt; *.ret; *.rst; *.CED; *.CRT";
            openFileDialog1.Title = "Selecione um arquivo!!";
            openFileDialog1.RestoreDirectory = true;
            // An empty FileName keeps the dialog from preselecting the previous choice.
            openFileDialog1.FileName = "";
            if (openFileDialog1.ShowDialog() == DialogResult.OK)
            {
                // First pass over the file. It collects every identifier into one comma list, so
                // the titles can be fetched in a single query before the second pass builds the
                // rows.
                string wh = RetornaTitulos();
                // Enabled as soon as a file is chosen, even when the checks below find nothing to
                // parse.
                btnRegistrar.Enabled = true;
                lblNomeArquivo.Text = Path.GetFileName(openFileDialog1.FileName);
                // wh is empty only when the file has no T segment and no detail record. Then no
                // query runs and no line is parsed.
                if (!string.IsNullOrEmpty(wh.Trim()))
                {
                    
                    // The two queries differ only in the final IN filter: s.nosso_numero (quoted
                    // values) or t.titulo (numbers). Both alias t.situacao as estornado and
                    // s.nosso_numero as nosso_numero_completo, and the parsers read those aliases.
                    // Example: wh "123,456,-1" gives "t.titulo in(123,456,-1)"; the -1 entries
                    // match no title.
                    if(rbNossoNumero.Checked)
                        
                        select_t = "SELECT t.*, d.nome as nome_conta, s.nosso_numero as nosso_numero, s.nosso_numero as nosso_numero_completo, t.situacao as estornado "+
                        "FROM corrente c, titulos t, diversos d, sispag s "+
                        "WHERE t.empresa_id=c.empresa_id "+
                        "AND c.numero=t.origem "+
                        "AND d.record_id = c.diversos_id "+
                        "AND t.empresa_id = s.empresa_id " +
                        "and t.titulo = s.titulo AND c.diversos_id = s.cliente_id  "+
                        "AND t.empresa_id = " + this.Empresa.ToString() +
                        " AND s.nosso_numero in("+
                            wh +
                        ")";
                    else
                        select_t = "SELECT t.*, d.nome as nome_conta, s.nosso_numero as nosso_numero, s.nosso_numero as nosso_numero_completo, t.situacao as estornado " +
                        "FROM corrente c, titulos t, diversos d, sispag s " +
                        "WHERE t.empresa_id=c.empresa_id " +
                        "AND c.numero=t.origem " +
                        "AND d.record_id = c.diversos_id " +
                        "AND t.empresa_id = s.empresa_id " +
                        "and t.titulo = s.titulo AND c.diversos_id = s.cliente_id  " +
                        "AND t.empresa_id = " + this.Empresa.ToString() +
                        " AND t.titulo in(" +
                            wh +
                        ")";

                    // Removes the typed table's constraints so the merged join result is not
                    // checked against them.
                    this.dts4.titulos.Constraints.Clear();
                    this.dts4.titulos.Rows.Clear();
                    // The parsers filter a DataView over this table. Any file record with no row
                    // here is shown as "TITULO NÃO LOCALIZADO".
                    this.dts4.titulos.Merge(this.Consulta.RetornaDataSet(select_t).Tables[0], true, MissingSchemaAction.Add);
                    // Re-enabled later by soma_titulos when the selected total is above zero, or
                    // by cnab_400 when it meets movement code 22.
                    btn_baixar.Enabled = false;
                    // Second pass over the same file, this time building one grid row per detail
                    // record.
                    reader = File.OpenText(openFileDialog1.FileName.ToString());
                    linha = string.Empty;
                    
                    while (!reader.EndOfStream)
                    {
                        linha = reader.ReadLine();
                        // The layout is decided per line. Any line shorter than 400 characters,
                        // such as a 240-character line, goes to cnab_240; every other line goes to
                        // cnab_400.
                        if (linha.Length < 400)
                            cnab_240();
                        else
                            cnab_400();
                    }
                    // The reader is disposed only after the loop ends normally.
                    reader.Dispose();
                    // Runs after all lines are added, because it colors grid rows from the values
                    // already bound to them.
                    ColorirGrid();

                }
            }
        }
        string RetornaTitulos()
        {
            // Collects one entry per qualifying line. id starts as "-1" so a first line that no
            // bank case fills still yields a value that matches no title.
            List<string> lii = new List<string>();
            string id = "-1";
            string banco_arquivo = "";
            // Opens the file from the start. btn_filtrar_Click later opens it again for the
            // parsing pass.
            reader = File.OpenText(openFileDialog1.FileName.ToString());
            linha = string.Empty;

            while (!reader.EndOfStream)
            {
                linha = reader.ReadLine();

                // Uses the same length rule as btn_filtrar_Click, so both passes treat each line
                // as the same layout.
                if (linha.Length < 400)
                {
                    // In the 240-column layout only the T segment, marked by the character at
                    // index 13, yields an entry. Header, U and trailer lines are skipped, so each
                    // T line gives exactly one entry.
                    if (linha.Substring(13, 1) == "T")
                    {                        
                        // The first three characters hold the bank code, and the identifier's
                        // position depends on the bank.
                        switch (linha.Substring(0, 3))
                        {
                            case "001":
                                // Code 001 takes 15 characters from index 58, trimmed, in both
                                // lookup modes.
                                id = linha.Substring(58, 15).Trim();
                                break;

                            // Code 033 in nosso número mode joins 12 characters, a hyphen and 1
                            // character. Example: "000000001234" and "5" give "000000001234-5",
                            // the same shape cnab_240 builds for this bank after its switch.
                            case "033":
                                if (rbNossoNumero.Checked)
                                    id = linha.Substring(40, 12) + "-" + linha.Substring(52, 1);
                                else
                                    id = linha.Substring(54, 15);
                                break;

                            // Code 237 always yields the "-1" placeholder in this layout, so none
                            // of its titles are fetched.
                            case "237":
                                id = "-1";
                                break;

                            // Code 104 uses 11 characters from index 58 in title mode. In nosso
                            // número mode it rebuilds the value: the field "0000012345" becomes
                            // 12345, is padded to 15 digits and gets the prefix 14, giving
                            // "14000000000012345-7", where 7 is the character at index 56. A blank
                            // field gives "0".
                            case "104":
                                id = linha.Substring(58, 11);
                                if (rbNossoNumero.Checked)
                                {
                                    string nn_codigo_cedente = linha.Substring(46, 10).Trim();
                                    if (!string.IsNullOrEmpty(nn_codigo_cedente))
                                        id = "14" + Convert.ToInt32(nn_codigo_cedente).ToString().PadLeft(15,'0') + "-" + linha.Substring(56, 1).Trim();
                                    else
                                        id = "0";
                                }
                                break;

                            case "341":

                                id = linha.Substring(58, 10);
                                break;

                            case "756":

                                id = linha.Substring(58, 15);
                                break;

                            case "748":

                                id = linha.Substring(58, 15);
                                break;
                        }
                        // In nosso número mode each entry is quoted, because it is compared with
                        // the text column s.nosso_numero. Title numbers stay unquoted.
                        string aspas = "";
                        if (rbNossoNumero.Checked)
                        {
                            aspas = "'";
                        }

                        // A blank id becomes "-1", so the list never holds an empty element such
                        // as "1,,2", which would break the IN clause.
                        if (string.IsNullOrEmpty(id.Trim()))
                        {
                            id = "-1";
                        }

                        // In title mode, Convert.ToInt64 works only as a check. Non-digits or a
                        // value beyond the Int64 range throw, and the id becomes "-1". aux itself
                        // is discarded.
                        if (rbTitulo.Checked)
                        {
                            try
                            {
                                long aux = Convert.ToInt64(id);                                
                            }
                            catch
                            {
                                id = "-1";
                            }
                        }

                        // Doubles any apostrophe before quoting, so the value stays one SQL
                        // literal. Example: AB'C becomes 'AB''C'.
                        lii.Add(aspas + id.ToString().Trim().Replace("'", "''") + aspas);
                    }
                }
                else
                {
                    // The header record, starting with "0", supplies the bank code at index 76 for
                    // all detail lines after it. Detail lines before any header see an empty code
                    // and match no case.
                    if (linha.Substring(0, 1) == "0")
                    {
                        banco_arquivo = linha.Substring(76, 3);
                    }
                    else if (linha.Substring(0, 1) == "1" || (banco_arquivo == "001" && linha.Substring(0, 1) == "7"))
                    {
                        // Most banks take the title number from index 116: 10 characters, or 5 for
                        // 033. Code 104 in nosso número mode uses 10 characters from index 46
                        // instead.
                        switch (banco_arquivo)
                        {
                            case "001":
                                id = linha.Substring(116, 10).Trim();
                                break;
                            case "033":
                                id = linha.Substring(116, 5).Trim();
                                break;
                            case "237":
                                if (!string.IsNullOrEmpty((linha.Substring(116, 10)).ToString().Trim()))
                                {
                                    id = linha.Substring(116, 10).Trim();
                                }
                                else
                                    id = "-1";
                                break;
                            case "104":
                                if (rbTitulo.Checked)
                                    id = linha.Substring(116, 10).Trim();
                                else
                                {
                                    string nn_codigo_cedente = linha.Substring(46, 10).Trim();
                                    id = nn_codigo_cedente;
                                }
                                break;
                            case "341":
                                id = linha.Substring(116, 10).Trim();
                                break;
                        }
                        string aspas = "";
                        if (rbNossoNumero.Checked)
                        {
                            aspas = "'";
                        }

                        if (string.IsNullOrEmpty(id.Trim()))
                        {
                            id = "-1";
                        }
                        // Unlike the 240-column branch, the numeric check runs in both modes here.
                        // A non-numeric nosso número becomes -1, quoted as '-1' in that mode.
                        try
                        {
                            long aux = Convert.ToInt64(id);                                
                        }
                        catch
                        {
                            id = "-1";
                        }
                        lii.Add(aspas + id.ToString().Trim().Replace("'", "''") + aspas);
                    }
                }
            }
            // Example: three T lines holding 123, 456 and a blank give "123,456,-1".
            return string.Join(",", lii.ToArray());
        }
        private void cnab_240()
        {
            // Defaults for a U record. Codes 237 and 341 set only the bank code and name in the
            // switch below, so their rows keep these values: due date now, zero amounts, empty
            // carteira and movement code.
            DateTime vencimento = DateTime.Now;
            bool retorno_erro = false;
            bool pendente = false;
            bool pode_baixar = false;
            double valor_titulo = 0;
            double desconto = 0;
            double juros = 0;
            double valor_pago = 0;
            double valor_liquido = 0;
            double tarifa_cobranca = 0;
            string cod_mov = "";
            string carteira = "";
            string movimento = "";
            string cod_ocorrencias;
            StringBuilder s_ocorrencias = new StringBuilder();
            long nosso_numero = 0;
            // View over the titles loaded by btn_filtrar_Click. Each ToTable call copies the rows
            // that pass the current RowFilter.
            DataView dv = new DataView(this.dts4.titulos);
            // The character at index 7 is "0" only on the file header. Its 6-character file number
            // at index 157 goes to label_nro_remessa, which monta_grava_sispag later stores as the
            // remessa.
            if (this.linha.Substring(7, 1) == "0")
                this.label_nro_remessa.Text = this.linha.Substring(157, 6);
            // The T line is only stored. It then returns at the check below, because its marker is
            // not "U".
            if (this.linha.Substring(13, 1) == "T")
                this.campo_T = this.linha;
            // Only a U segment goes further, so each grid row comes from one U line plus the
            // stored T line.
            if (!(this.linha.Substring(13, 1) == "U"))
                return;
            this.label_nome_banco.Visible = true;
            Mestre.classes.ocorrencia_sispag ocorrenciaSispag;
            // The U line's bank code picks the field positions. Title data comes from campo_T, and
            // the discount, interest, paid and net amounts come from the U line.
            switch (this.linha.Substring(0, 3))
            {
                case "001":
                    this.codigo_banco = "001";
                    this.label_nome_banco.Text = "BANCO DO BRASIL";
                    try
                    {
                        // Builds "dd/mm/yyyy" from three substrings and parses it with the current
                        // culture. Example: "15032024" at index 73 gives "15/03/2024". A failed
                        // parse becomes "01/01/0001", which is DateTime.MinValue.
                        vencimento = Convert.ToDateTime(this.campo_T.Substring(73, 2) + "/" + this.campo_T.Substring(75, 2) + "/" + this.campo_T.Substring(77, 4));
                    }
                    catch
                    {
                        vencimento = Convert.ToDateTime("01/01/0001");
                    }
                    // The amount fields carry two implied decimals. Example: "000000000012345" /
                    // 100 = 123.45.
                    valor_titulo = Convert.ToDouble(this.campo_T.Substring(81, 15)) / 100.0;
                    try
                    {
                        // In title mode this number is used as the title. Its 25 characters come
                        // from index 105; a blank or non-numeric value gives 0, which later counts
                        // as not located.
                        if (!string.IsNullOrEmpty(this.campo_T.Substring(105, 25).Trim()))
                            nosso_numero = Convert.ToInt64(this.campo_T.Substring(105, 25));
                        else
                            nosso_numero = 0L;
                    }
                    catch
                    {
                        nosso_numero = 0L;
                    }
                    // carteira holds the 20-character text used as the nosso número filter in
                    // nosso número mode. It is not trimmed here.
                    carteira = this.campo_T.Substring(37, 20);
                    desconto = Convert.ToDouble(this.linha.Substring(32, 15)) / 100.0;
                    juros = Convert.ToDouble(this.linha.Substring(17, 15)) / 100.0;
                    valor_pago = Convert.ToDouble(this.linha.Substring(77, 15)) / 100.0;
                    valor_liquido = Convert.ToDouble(this.linha.Substring(92, 15)) / 100.0;
                    cod_mov = this.campo_T.Substring(15, 2);
                    // Mode 1 asks ocorrencia_sispag for this bank's 240-column tables. The loops
                    // below only rely on the first two characters of each entry being the code and
                    // the rest being the description.
                    ocorrenciaSispag = new Mestre.classes.ocorrencia_sispag(this.codigo_banco, cod_mov, 1);
                    // A blank 10-character occurrence field becomes "0", which the pair loop below
                    // skips.
                    if (!string.IsNullOrEmpty(this.campo_T.Substring(213, 10).Trim()))
                        cod_ocorrencias = this.campo_T.Substring(213, 10);
                    else
                        cod_ocorrencias = "0";
                    // Finds the entry for this movement code and formats it as "NN - description".
                    // With no match, movimento stays empty and the ocorrencia column shows only
                    // the occurrence texts.
                    for (int k = 0; k < ocorrenciaSispag.arr_cod_movimento.Count; k++)
                    {
                        if (cod_mov == ocorrenciaSispag.arr_cod_movimento[k].ToString().Substring(0, 2))
                            movimento = ocorrenciaSispag.arr_cod_movimento[k].ToString().Substring(0, 2) + " - " + ocorrenciaSispag.arr_cod_movimento[k].ToString().Substring(2);
                    }
                    s_ocorrencias = new StringBuilder();
                    // Walks the field two characters at a time. The k + 1 < Length test skips a
                    // lone trailing character, so "0" gives no lookup. Example: "0209" plus six
                    // spaces gives the pairs "02", "09" and three blank pairs.
                    for (int k = 0; k + 1 < cod_ocorrencias.Length; k += 2)
                    {
                        for (int q = 0; q < ocorrenciaSispag.arr_ocorrencia.Count; q++)
                        {
                            if (cod_ocorrencias.Substring(k, 2) == ocorrenciaSispag.arr_ocorrencia[q].ToString().Substring(0, 2))
                                s_ocorrencias.Append(ocorrenciaSispag.arr_ocorrencia[q].ToString().Substring(0, 2) + " - " + ocorrenciaSispag.arr_ocorrencia[q].ToString().Substring(2) + " ");
                        }
                    }
                    // Picks the filter for the lookup mode. The block after the switch applies the
                    // final filter again.
                    if (rbTitulo.Checked)
                    {
                        if (nosso_numero > 0L)
                            dv.RowFilter = "titulo = " + nosso_numero.ToString();
                    }
                    else if (!string.IsNullOrEmpty(carteira.Trim()))
                        dv.RowFilter = "nosso_numero = '" + carteira + "'";
                    // Codes 06, 09 and 17 mark the row pending, and it can be settled only if the
                    // matched title's estornado column (t.situacao) is true; with no match it
                    // cannot. Codes 03, 26 and 30 mark an error and pending. Code 02 marks pending
                    // only. Any other code clears all three flags.
                    if (cod_mov == "06" || cod_mov == "09" || cod_mov == "17")
                    {
                        if (dv.ToTable().Rows.Count > 0)
                            pode_baixar = Convert.ToBoolean(dv.ToTable().Rows[0]["estornado"]);
                        retorno_erro = false;
                        pendente = true;
                    }
                    else if (cod_mov == "03" || cod_mov == "26" || cod_mov == "30")
                    {
                        pode_baixar = false;
                        retorno_erro = true;
                        pendente = true;
                    }
                    else if (cod_mov == "02")
                    {
                        pode_baixar = false;
                        retorno_erro = false;
                        pendente = true;
                    }
                    else
                    {
                        pode_baixar = false;
                        retorno_erro = false;
                        pendente = false;
                    }
                    break;
                case "033":
                    this.codigo_banco = "033";
                    this.label_nome_banco.Text = "BANCO SANTANDER";
                    // Unlike code 001, this date parse has no try, so a malformed date is caught
                    // neither here nor in btn_filtrar_Click.
                    vencimento = Convert.ToDateTime(this.campo_T.Substring(69, 2) + "/" + this.campo_T.Substring(71, 2) + "/" + this.campo_T.Substring(73, 4));
                    valor_titulo = Convert.ToDouble(this.campo_T.Substring(77, 15)) / 100.0;
                    // The title number comes from 15 characters at index 54. A blank or
                    // non-numeric value gives 0.
                    if (!string.IsNullOrEmpty(this.campo_T.Substring(54, 15).Trim()))
                    {
                        try
                        {
                            nosso_numero = Convert.ToInt64(this.campo_T.Substring(54, 15));
                        }
                        catch (Exception)
                        {
                            nosso_numero = 0L;
                        }
                    }
                    else
                        nosso_numero = 0L;
                    // 13 characters. In nosso número mode the block after the switch splits them
                    // into 12, a hyphen and 1.
                    carteira = this.campo_T.Substring(40, 13);
                    desconto = Convert.ToDouble(this.linha.Substring(32, 15)) / 100.0;
                    juros = Convert.ToDouble(this.linha.Substring(17, 15)) / 100.0;
                    valor_pago = Convert.ToDouble(this.linha.Substring(77, 15)) / 100.0;
                    valor_liquido = Convert.ToDouble(this.linha.Substring(92, 15)) / 100.0;
                    cod_mov = this.campo_T.Substring(15, 2);
                    ocorrenciaSispag = new Mestre.classes.ocorrencia_sispag(this.codigo_banco, cod_mov, 1);
                    // This bank keeps the 10-character occurrence field at index 208 instead of
                    // 213.
                    if (!string.IsNullOrEmpty(this.campo_T.Substring(208, 10).Trim()))
                        cod_ocorrencias = this.campo_T.Substring(208, 10);
                    else
                        cod_ocorrencias = "0";
                    for (int k = 0; k < ocorrenciaSispag.arr_cod_movimento.Count; k++)
                    {
                        if (cod_mov == ocorrenciaSispag.arr_cod_movimento[k].ToString().Substring(0, 2))
                            movimento = ocorrenciaSispag.arr_cod_movimento[k].ToString().Substring(0, 2) + " - " + ocorrenciaSispag.arr_cod_movimento[k].ToString().Substring(2);
                    }
                    s_ocorrencias = new StringBuilder();
                    for (int k = 0; k + 1 < cod_ocorrencias.Length; k += 2)
                    {
                        for (int q = 0; q < ocorrenciaSispag.arr_ocorrencia.Count; q++)
                        {
                            if (cod_ocorrencias.Substring(k, 2) == ocorrenciaSispag.arr_ocorrencia[q].ToString().Substring(0, 2))
                                s_ocorrencias.Append(ocorrenciaSispag.arr_ocorrencia[q].ToString().Substring(0, 2) + " - " + ocorrenciaSispag.arr_ocorrencia[q].ToString().Substring(2) + " ");
                        }
                    }
                    // This bank filters by title in both modes here. The block after the switch
                    // replaces the filter in nosso número mode.
                    dv.RowFilter = "titulo = " + nosso_numero.ToString();
                    if (cod_mov == "06" || cod_mov == "09" || cod_mov == "17")
                    {
                        if (dv.ToTable().Rows.Count > 0)
                            pode_baixar = Convert.ToBoolean(dv.ToTable().Rows[0]["estornado"]);
                        retorno_erro = false;
                        pendente = true;
                    }
                    else if (cod_mov == "03" || cod_mov == "26" || cod_mov == "30")
                    {
                        pode_baixar = false;
                        retorno_erro = true;
                        pendente = true;
                    }
                    else if (cod_mov == "02")
                    {
                        pode_baixar = false;
                        retorno_erro = false;
                        pendente = true;
                    }
                    else
                    {
                        pode_baixar = false;
                        retorno_erro = false;
                        pendente = false;
                    }
                    break;
                case "104":
                    this.label_nome_banco.Text = "CAIXA ECONÔMICA FEDERAL";
                    this.codigo_banco = "104";
                    // A failed date parse becomes 9 September 9999 here, not DateTime.MinValue as
                    // for code 001.
                    try
                    {
                        vencimento = Convert.ToDateTime(this.campo_T.Substring(73, 2) + "/" + this.campo_T.Substring(75, 2) + "/" + this.campo_T.Substring(77, 4));
                    }
                    catch
                    {
                        vencimento = Convert.ToDateTime("09/09/9999");
                    }
                    valor_titulo = Convert.ToDouble(this.campo_T.Substring(81, 15)) / 100.0;
                    if (rbNossoNumero.Checked)
                    {
                        if (!string.IsNullOrEmpty(this.campo_T.Substring(58, 11).Trim()))
                            nosso_numero = Convert.ToInt64(dv.ToTable().Rows[0]["titulo"].ToString());
                        else
                            nosso_numero = 0L;
                    }
                    else if (!string.IsNullOrEmpty(this.campo_T.Substring(58, 11).Trim()))
                    {
                        // In title mode the 11 characters at index 58 are trimmed and parsed.
                        // Non-numeric text gives 0, which counts as not located.
                        try
                        {
                            nosso_numero = Convert.ToInt64(this.campo_T.Substring(58, 11).Trim());
                        }
                        catch
                        {
                            nosso_numero = 0;
                        }
                    }
                    else
                        nosso_numero = 0L;
                    // In nosso número mode the value becomes "14" + 15 characters at index 41 +
                    // "-" + the character at index 56. Example: "000000000012345" and "7" give
                    // "14000000000012345-7", the same shape RetornaTitulos builds for this bank.
                    if (rbNossoNumero.Checked)
                        carteira = "14" + this.campo_T.Substring(41, 15) + "-" + this.campo_T.Substring(56, 1);
                    else
                        carteira = this.campo_T.Substring(41, 15);
                    desconto = Convert.ToDouble(this.linha.Substring(32, 15)) / 100.0;
                    juros = Convert.ToDouble(this.linha.Substring(17, 15)) / 100.0;
                    valor_pago = Convert.ToDouble(this.linha.Substring(77, 15)) / 100.0;
                    valor_liquido = Convert.ToDouble(this.linha.Substring(92, 15)) / 100.0;
                    cod_mov = this.campo_T.Substring(15, 2);
                    // A single 2-character occurrence code, compared whole in the loop below.
                    cod_ocorrencias = this.campo_T.Substring(213, 2);
                    if (rbTitulo.Checked)
                    {
                        if (nosso_numero > 0L)
                            dv.RowFilter = "titulo = " + nosso_numero.ToString();
                    }
                    else if (!string.IsNullOrEmpty(carteira))
                        dv.RowFilter = "nosso_numero = '" + carteira.Trim() + "'";
                    ocorrenciaSispag = new Mestre.classes.ocorrencia_sispag(this.codigo_banco, cod_mov, 1);
                    s_ocorrencias = new StringBuilder();
                    // For this bank movimento is the whole table entry, not the "NN - description"
                    // form used for 001 and 033.
                    for (int k = 0; k < ocorrenciaSispag.arr_cod_movimento.Count; k++)
                    {
                        if (cod_mov == ocorrenciaSispag.arr_cod_movimento[k].ToString().Substring(0, 2))
                            movimento = ocorrenciaSispag.arr_cod_movimento[k].ToString();
                    }
                    for (int q = 0; q < ocorrenciaSispag.arr_ocorrencia.Count; q++)
                    {
                        if (cod_ocorrencias == ocorrenciaSispag.arr_ocorrencia[q].ToString().Substring(0, 2))
                            s_ocorrencias.Append(ocorrenciaSispag.arr_ocorrencia[q].ToString() + " ");
                    }
                    // Besides the shared rule for 06, 09 and 17, the matched title's situacao must
                    // be true as well. With no match the row cannot be settled.
                    if (cod_mov == "06" || cod_mov == "09" || cod_mov == "17")
                    {
                        if (dv.ToTable().Rows.Count > 0)
                            pode_baixar = Convert.ToBoolean(dv.ToTable().Rows[0]["estornado"]);
                        else
                            pode_baixar = false;
                        retorno_erro = false;
                        pendente = true;
                        if (dv.ToTable().Rows.Count > 0)
                        {
                            if (!Convert.ToBoolean(dv.ToTable().Rows[0]["situacao"]))
                                pode_baixar = false;
                        }
                        else
                            pode_baixar = false;
                    }
                    else if (cod_mov == "03" || cod_mov == "26" || cod_mov == "30")
                    {
                        pode_baixar = false;
                        retorno_erro = true;
                        pendente = true;
                    }
                    else if (cod_mov == "02")
                    {
                        pode_baixar = false;
                        retorno_erro = false;
                        pendente = true;
                    }
                    else if (cod_mov == "28")
                    {
                        // Code 28 clears all three flags, the same as the default branch.
                        pode_baixar = false;
                        retorno_erro = false;
                        pendente = false;
                    }
                    else
                    {
                        pode_baixar = false;
                        retorno_erro = false;
                        pendente = false;
                    }
                    // The settlement is allowed only when the paid amount matches to the cent.
                    // Example: 100.00 + 2.00 - 1.00 must equal 101.00. Any
                    // other value clears all three flags, so the row can be neither posted nor
                    // treated as error or pending.
                    if (Math.Round(valor_pago - (valor_titulo + juros - desconto), 2) != 0.0)
                    {
                        pode_baixar = false;
                        retorno_erro = false;
                        pendente = false;
                    }
                    break;
                // In the 240-column layout, codes 237 and 341 set only the bank code and name. All
                // other values keep the defaults set at the top of the method.
                case "237":
                    this.label_nome_banco.Text = "BANCO BRADESCO";
                    this.codigo_banco = "237";
                    break;
                case "341":
                    this.label_nome_banco.Text = "BANCO ITAÚ";
                    this.codigo_banco = "341";
                    break;
                // Same steps as code 104, except that in title mode the title comes from 15
                // characters at index 58 with hyphens removed (e.g. "12345-6" becomes 123456).
                // That conversion has no try.
                case "756":
                    this.label_nome_banco.Text = "SICOOB";
                    this.codigo_banco = "756";
                    try
                    {
                        vencimento = Convert.ToDateTime(this.campo_T.Substring(73, 2) + "/" + this.campo_T.Substring(75, 2) + "/" + this.campo_T.Substring(77, 4));
                    }
                    catch
                    {
                        vencimento = Convert.ToDateTime("09/09/9999");
                    }
                    valor_titulo = Convert.ToDouble(this.campo_T.Substring(81, 15)) / 100.0;
                    if (rbNossoNumero.Checked)
                    {
                        if (!string.IsNullOrEmpty(this.campo_T.Substring(58, 11).Trim()))
                            nosso_numero = Convert.ToInt64(dv.ToTable().Rows[0]["titulo"].ToString());
                        else
                            nosso_numero = 0L;
                    }
                    else if (!string.IsNullOrEmpty(this.campo_T.Substring(58, 15).Trim()))
                        nosso_numero = Convert.ToInt64(this.campo_T.Substring(58, 15).Trim().Replace("-", ""));
                    else
                        nosso_numero = 0L;
                    // Both arms of the conditional read the same 20 characters at index 37.
                    carteira = !(this.rbNossoNumero.Checked) ? this.campo_T.Substring(37, 20) : this.campo_T.Substring(37, 20);
                    desconto = Convert.ToDouble(this.linha.Substring(32, 15)) / 100.0;
                    juros = Convert.ToDouble(this.linha.Substring(17, 15)) / 100.0;
                    valor_pago = Convert.ToDouble(this.linha.Substring(77, 15)) / 100.0;
                    valor_liquido = Convert.ToDouble(this.linha.Substring(92, 15)) / 100.0;
                    cod_mov = this.campo_T.Substring(15, 2);
                    cod_ocorrencias = this.campo_T.Substring(213, 2);
                    if (rbTitulo.Checked)
                    {
                        if (nosso_numero > 0L)
                            dv.RowFilter = "titulo = " + nosso_numero.ToString();
                    }
                    else if (!string.IsNullOrEmpty(carteira))
                        dv.RowFilter = "nosso_numero = '" + carteira.Trim() + "'";
                    ocorrenciaSispag = new Mestre.classes.ocorrencia_sispag(this.codigo_banco, cod_mov, 1);
                    s_ocorrencias = new StringBuilder();
                    for (int k = 0; k < ocorrenciaSispag.arr_cod_movimento.Count; k++)
                    {
                        if (cod_mov == ocorrenciaSispag.arr_cod_movimento[k].ToString().Substring(0, 2))
                            movimento = ocorrenciaSispag.arr_cod_movimento[k].ToString();
                    }
                    for (int q = 0; q < ocorrenciaSispag.arr_ocorrencia.Count; q++)
                    {
                        if (cod_ocorrencias == ocorrenciaSispag.arr_ocorrencia[q].ToString().Substring(0, 2))
                            s_ocorrencias.Append(ocorrenciaSispag.arr_ocorrencia[q].ToString() + " ");
                    }
                    if (cod_mov == "06" || cod_mov == "09" || cod_mov == "17")
                    {
                        if (dv.ToTable().Rows.Count > 0)
                            pode_baixar = Convert.ToBoolean(dv.ToTable().Rows[0]["estornado"]);
                        else
                            pode_baixar = false;
                        retorno_erro = false;
                        pendente = true;
                        if (dv.ToTable().Rows.Count > 0)
                        {
                            if (!Convert.ToBoolean(dv.ToTable().Rows[0]["situacao"]))
                                pode_baixar = false;
                        }
                        else
                            pode_baixar = false;
                    }
                    else if (cod_mov == "03" || cod_mov == "26" || cod_mov == "30")
                    {
                        pode_baixar = false;
                        retorno_erro = true;
                        pendente = true;
                    }
                    else if (cod_mov == "02")
                    {
                        pode_baixar = false;
                        retorno_erro = false;
                        pendente = true;
                    }
                    else if (cod_mov == "28")
                    {
                        pode_baixar = false;
                        retorno_erro = false;
                        pendente = false;
                    }
                    else
                    {
                        pode_baixar = false;
                        retorno_erro = false;
                        pendente = false;
                    }
                    if (Math.Round(valor_pago - (valor_titulo + juros - desconto), 2) != 0.0)
                    {
                        pode_baixar = false;
                        retorno_erro = false;
                        pendente = false;
                    }
                    break;
                // Same steps as code 756, and it also sets lblCarteira to "1". monta_grava_sispag
                // copies that label into sispag.carteira.
                case "748":
                    this.label_nome_banco.Text = "SICREDI";
                    this.codigo_banco = "748";
                    try
                    {
                        vencimento = Convert.ToDateTime(this.campo_T.Substring(73, 2) + "/" + this.campo_T.Substring(75, 2) + "/" + this.campo_T.Substring(77, 4));
                    }
                    catch
                    {
                        vencimento = Convert.ToDateTime("09/09/9999");
                    }
                    valor_titulo = Convert.ToDouble(this.campo_T.Substring(81, 15)) / 100.0;
                    if (rbNossoNumero.Checked)
                    {
                        if (!string.IsNullOrEmpty(this.campo_T.Substring(58, 11).Trim()))
                            nosso_numero = Convert.ToInt64(dv.ToTable().Rows[0]["titulo"].ToString());
                        else
                            nosso_numero = 0L;
                    }
                    else if (!string.IsNullOrEmpty(this.campo_T.Substring(58, 15).Trim()))
                        nosso_numero = Convert.ToInt64(this.campo_T.Substring(58, 15).Trim().Replace("-", ""));
                    else
                        nosso_numero = 0L;
                    carteira = !rbNossoNumero.Checked ? this.campo_T.Substring(37, 20) : this.campo_T.Substring(37, 20);
                    desconto = Convert.ToDouble(this.linha.Substring(32, 15)) / 100.0;
                    juros = Convert.ToDouble(this.linha.Substring(17, 15)) / 100.0;
                    valor_pago = Convert.ToDouble(this.linha.Substring(77, 15)) / 100.0;
                    valor_liquido = Convert.ToDouble(this.linha.Substring(92, 15)) / 100.0;
                    cod_mov = this.campo_T.Substring(15, 2);
                    cod_ocorrencias = this.campo_T.Substring(213, 2);
                    this.lblCarteira.Text = "1";
                    if (rbTitulo.Checked)
                    {
                        if (nosso_numero > 0L)
                            dv.RowFilter = "titulo = " + nosso_numero.ToString();
                    }
                    else if (!string.IsNullOrEmpty(carteira))
                        dv.RowFilter = "nosso_numero = '" + carteira.Trim() + "'";
                    ocorrenciaSispag = new Mestre.classes.ocorrencia_sispag(this.codigo_banco, cod_mov, 1);
                    s_ocorrencias = new StringBuilder();
                    for (int k = 0; k < ocorrenciaSispag.arr_cod_movimento.Count; k++)
                    {
                        if (cod_mov == ocorrenciaSispag.arr_cod_movimento[k].ToString().Substring(0, 2))
                            movimento = ocorrenciaSispag.arr_cod_movimento[k].ToString();
                    }
                    for (int q = 0; q < ocorrenciaSispag.arr_ocorrencia.Count; q++)
                    {
                        if (cod_ocorrencias == ocorrenciaSispag.arr_ocorrencia[q].ToString().Substring(0, 2))
                            s_ocorrencias.Append(ocorrenciaSispag.arr_ocorrencia[q].ToString() + " ");
                    }
                    if (cod_mov == "06" || cod_mov == "09" || cod_mov == "17")
                    {
                        if (dv.ToTable().Rows.Count > 0)
                            pode_baixar = Convert.ToBoolean(dv.ToTable().Rows[0]["estornado"]);
                        else
                            pode_baixar = false;
                        retorno_erro = false;
                        pendente = true;
                        if (dv.ToTable().Rows.Count > 0)
                        {
                            if (!Convert.ToBoolean(dv.ToTable().Rows[0]["situacao"]))
                                pode_baixar = false;
                        }
                        else
                            pode_baixar = false;
                    }
                    else if (cod_mov == "03" || cod_mov == "26" || cod_mov == "30")
                    {
                        pode_baixar = false;
                        retorno_erro = true;
                        pendente = true;
                    }
                    else if (cod_mov == "02")
                    {
                        pode_baixar = false;
                        retorno_erro = false;
                        pendente = true;
                    }
                    else if (cod_mov == "28")
                    {
                        pode_baixar = false;
                        retorno_erro = false;
                        pendente = false;
                    }
                    else
                    {
                        pode_baixar = false;
                        retorno_erro = false;
                        pendente = false;
                    }
                    if (Math.Round(valor_pago - (valor_titulo + juros - desconto), 2) != 0.0)
                    {
                        pode_baixar = false;
                        retorno_erro = false;
                        pendente = false;
                    }
                    break;
            }
            // The final filter for the row. In title mode it applies only when the number is
            // positive; otherwise the view keeps whatever filter the bank case set, if any.
            if (rbTitulo.Checked)
            {
                if (nosso_numero > 0L)
                    dv.RowFilter = "titulo = " + nosso_numero.ToString();
            }
            else if (!string.IsNullOrEmpty(carteira.Trim()))
            {
                // Code 033 turns its 13-character carteira into the stored format. Example:
                // "0000000012345" becomes '000000001234-5'. The 033 case always supplies 13
                // characters.
                if (this.linha.Substring(0, 3) == "033")
                    dv.RowFilter = "nosso_numero = '" + carteira.Substring(0, 12) + "-" + carteira.Substring(12, 1) + "'";
                else
                    dv.RowFilter = "nosso_numero = '" + carteira + "'";
            }
            // NewRow returns a detached row with the table's columns. It joins arquivo_retorno
            // only at the Rows.Add call near the end.
            this.dr = this.ds.Tables["arquivo_retorno"].NewRow();
            // Three outcomes: no matching title gives a placeholder row; a match whose estornado
            // alias is false gives a reversed row; any other match gives a normal row.
            if (dv.ToTable().Rows.Count == 0)
            {
                this.dr["nome"] = "TITULO NÃO LOCALIZADO";
                this.dr["estornado"] = false;
                this.dr["pode_baixar"] = false;
                this.dr["nosso_numero"] = carteira;
                this.dr["titulo_localizado"] = false;
                this.dr["baixado"] = false;
            }
            else if (!Convert.ToBoolean(dv.ToTable().Rows[0]["estornado"]))
            {
                // The estornado column here is t.situacao from the query. A matched title whose
                // situacao is false is shown as reversed, named "EST. SIST. - " plus the account
                // name, and marked not settleable at this point.
                this.dr["estornado"] = true;
                this.dr["nome"] = "EST. SIST. - " + dv[0]["nome_conta"].ToString();
                this.dr["pode_baixar"] = false;
                this.dr["nosso_numero"] = dv.ToTable().Rows[0]["nosso_numero_completo"].ToString();
                this.dr["titulo_localizado"] = true;
                this.dr["baixado"] = false;
            }
            else
            {
                // Title mode still needs a positive number. A zero number is shown as not located
                // even when the view has rows.
                if (rbTitulo.Checked)
                {
                    if (nosso_numero > 0L)
                    {
                        this.dr["nome"] = dv.ToTable().Rows[0]["nome_conta"].ToString();
                        this.dr["estornado"] = false;
                        this.dr["titulo"] = dv.ToTable().Rows.Count > 0 ? dv.ToTable().Rows[0]["titulo"].ToString() : "0";
                        this.dr["nosso_numero"] = dv.ToTable().Rows[0]["nosso_numero_completo"].ToString();
                        this.dr["titulo_localizado"] = true;
                        // baixado is true when the title already has at least one settlement,
                        // meaning its baixas count is above zero.
                        this.dr["baixado"] = Convert.ToDouble(dv.ToTable().Rows[0]["baixas"]) > 0.0;
                        // A zero paid amount keeps the row pending and never settleable, whatever
                        // the movement code decided.
                        if (valor_pago == 0.0)
                        {
                            this.dr["pode_baixar"] = false;
                            pode_baixar = false;
                            retorno_erro = false;
                            pendente = true;
                        }
                        else
                        {
                            this.dr["pode_baixar"] = Convert.ToDouble(dv.ToTable().Rows[0]["baixas"]) > 0.0;
                            retorno_erro = false;
                        }
                    }
                    else
                    {
                        this.dr["nome"] = "TITULO NÃO LOCALIZADO";
                        this.dr["estornado"] = false;
                        this.dr["pode_baixar"] = false;
                        this.dr["nosso_numero"] = carteira;
                        this.dr["titulo_localizado"] = false;
                        this.dr["baixado"] = false;
                    }
                }
                else
                {
                    this.dr["nome"] = dv.ToTable().Rows[0]["nome_conta"].ToString();
                    this.dr["estornado"] = false;
                    this.dr["titulo"] = dv.ToTable().Rows.Count > 0 ? dv.ToTable().Rows[0]["titulo"].ToString() : "0";
                    this.dr["nosso_numero"] = dv.ToTable().Rows[0]["nosso_numero_completo"].ToString();
                    this.dr["titulo_localizado"] = true;
                    this.dr["baixado"] = Convert.ToDouble(dv.ToTable().Rows[0]["baixas"]) > 0.0;
                    if (valor_pago == 0.0)
                    {
                        this.dr["pode_baixar"] = false;
                        pode_baixar = false;
                        retorno_erro = false;
                        pendente = true;
                    }
                    else
                    {
                        this.dr["pode_baixar"] = Convert.ToDouble(dv.ToTable().Rows[0]["baixas"]) > 0.0;
                        retorno_erro = false;
                    }
                }
            }
            // record_id of the matched title. btn_baixar_Click uses it to reload saldo and baixas,
            // and rows without a match leave it null.
            if (dv.ToTable().Rows.Count > 0)
            {
                this.dr["record_id"] = dv.ToTable().Rows[0]["record_id"].ToString();
                this.dr["complemento"] = dv.ToTable().Rows[0]["complemento"].ToString();
            }
            this.dr["vencimento"] = vencimento;
            this.dr["valor"] = valor_titulo;
            // Bank, agency and account are cut from fixed positions of the T line, kept as text,
            // and later copied into sispag.
            this.dr["banco"] = this.campo_T.Substring(0, 3);
            this.dr["agencia"] = this.campo_T.Substring(17, 5);
            this.dr["conta"] = this.campo_T.Substring(23, 12);
            this.dr["desconto"] = desconto;
            this.dr["acrescimo"] = juros;
            this.dr["valor_pago"] = valor_pago;
            this.dr["valor_liquido"] = valor_liquido;
            // Every row starts unselected. The user's click or the select-all box sets baixar.
            this.dr["baixar"] = false;
            this.dr["retorno_erro"] = false;
            this.dr["pendente"] = false;
            // Example: movimento "06 - X" and occurrences "00 - Y " give "06 - X - 00 - Y ". With
            // no occurrence text, only movimento is stored.
            this.dr["ocorrencia"] = movimento + (s_ocorrencias.Length > 0 ? " - " + s_ocorrencias.ToString() : "");
            // The flags are written from the locals at the end, so these are the values the grid,
            // ColorirGrid and the select-all rule read.
            this.dr["retorno_erro"] = retorno_erro;
            this.dr["pendente"] = pendente;
            this.dr["pode_baixar"] = pode_baixar;
            // Always 0 in this layout, because cnab_240 never assigns tarifa_cobranca.
            this.dr["tarifa_cobranca"] = tarifa_cobranca;
            // Stores the movement code. ColorirGrid paints rows with "03", and btnRejeitados_Click
            // picks rows with 03, 26 or 30.
            this.dr["codigo_ocorrencia"] = cod_mov;
            this.ds.Tables["arquivo_retorno"].Rows.Add(this.dr);
            // Only code 03 shows the button. Once shown, it stays visible for the rest of the
            // file.
            if (!(cod_mov == "03"))
                return;
            this.btnRejeitados.Visible = true;
        }
        // Abre arquivos de 400 posições
        #region Funçao CNAB400
        private void cnab_400()
        {
            // Handles one 400-column line. The header sets codigo_banco and the file number, and a
            // detail record builds and adds one grid row. Any other line creates a row that is
            // never added.
            DateTime vencimento = DateTime.Now;
            bool retorno_erro = false;
            bool pendente = false;
            bool pode_baixar = false;
            double valor_titulo = 0;
            double desconto = 0;
            double juros = 0;
            double valor_pago = 0;
            double valor_liquido = 0;
            double tarifa_cobranca = 0;
            // Reset on every call. Only the 341 header case assigns agencia and conta.
            string agencia = "";
            string conta = "";
            string cod_mov = "";
            string carteira = "";
            string movimento = "";
            string cod_ocorrencias = "";
            StringBuilder s_ocorrencias = new StringBuilder();
            long titulo = 0;
            Mestre.classes.ocorrencia_sispag ocorrenciaSispag;
            // Same view over the loaded titles as in cnab_240. Each bank case below sets its
            // filter.
            DataView dv = new DataView(this.dts4.titulos);

            // Header test. The bank code sits at index 76, and a line starting "7" with "001" at
            // that index enters this block too.
            if (linha.Substring(0, 1) == "0" || (linha.Substring(76, 3) == "001" && linha.Substring(0, 1) == "7"))
            {
                label_nome_banco.Visible = true;
                // The file number's position depends on the bank: 5 characters at index 108 for
                // most banks, 5 at index 389 for 104, and none for 353. monta_grava_sispag later
                // parses this label as an integer.
                switch (linha.Substring(76, 3))
                {
                    case "237":
                        label_nro_remessa.Text = linha.Substring(108, 5);
                        label_nome_banco.Text = "BANCO BRADESCO";
                        codigo_banco = "237";
                        break;
                    case "341":
                        label_nro_remessa.Text = linha.Substring(108, 5);
                        label_nome_banco.Text = "BANCO ITAÚ";
                        codigo_banco = "341";
                        agencia = linha.Substring(26, 4);
                        conta = linha.Substring(32, 5);
                        break;
                    case "104":
                        label_nro_remessa.Text = linha.Substring(389, 5);
                        label_nome_banco.Text = "CAIXA ECONÔMICA FEDERAL";
                        codigo_banco = "104";
                        break;
                    case "353":
                        label_nro_remessa.Text = "";
                        label_nome_banco.Text = "BANCO SANTANDER";
                        codigo_banco = "353";
                        break;
                    case "001":
                        // A blank file number becomes "0", so the Convert.ToInt32 in
                        // monta_grava_sispag still gets digits.
                        label_nro_remessa.Text = linha.Substring(108, 5).Trim();
                        if (string.IsNullOrEmpty(label_nro_remessa.Text.Trim()))
                        {
                            label_nro_remessa.Text = "0";
                        }
                        label_nome_banco.Text = "BANCO DO BRASIL";
                        codigo_banco = "001";
                        break;
                    case "033":
                        label_nro_remessa.Text = linha.Substring(108, 5);
                        label_nome_banco.Text = "BANCO SANTANDER";
                        codigo_banco = "033";
                        break;
                    // For any other code codigo_banco keeps its earlier value, and the detail
                    // switch below has no case for an unknown code.
                    default:
                        break;
                }
            }
            // A row is created for every line, but only a detail line that parses without error is
            // added to the table.
            dr = ds.Tables["arquivo_retorno"].NewRow();
            // Uses the codigo_banco set by the header, so the header must come before the detail
            // lines.
            if (linha.Substring(0, 1) == "1" || (codigo_banco == "001" && linha.Substring(0, 1) == "7"))
            {
                // Covers the whole detail record. Any failure, such as a bad date, a non-numeric
                // amount or a Rows[0] read with no match, shows "Linha não importada" and drops
                // only this line; the following lines are still parsed.
                try
                {
                    switch (this.codigo_banco)
                    {
                        #region 237
                        case "237":
                            // Builds "dd/mm/yy" from index 146 and parses it with the current
                            // culture, so the culture's calendar decides the century. Example:
                            // "150324" gives "15/03/24".
                            vencimento = Convert.ToDateTime(this.linha.Substring(146, 2) + "/" + this.linha.Substring(148, 2) + "/" + this.linha.Substring(150, 2));
                            // 13-digit amounts with two implied decimals. Example: "0000000010050"
                            // gives 100.50. valor_liquido reads this same field.
                            valor_titulo = Convert.ToDouble(this.linha.Substring(152, 13)) / 100.0;
                            // Convert.ToInt32 limits title numbers to the Int32 range here. A
                            // larger value throws and the catch below drops the whole line with a
                            // message.
                            titulo = Convert.ToInt32(this.linha.Substring(116, 10));
                            carteira = this.linha.Substring(126, 20);
                            desconto = Convert.ToDouble(this.linha.Substring(240, 13)) / 100.0;
                            juros = Convert.ToDouble(this.linha.Substring(266, 13)) / 100.0;
                            valor_pago = Convert.ToDouble(this.linha.Substring(253, 13)) / 100.0;
                            valor_liquido = Convert.ToDouble(this.linha.Substring(152, 13)) / 100.0;
                            cod_mov = this.linha.Substring(108, 2);
                            // 10 characters, read below as five 2-character occurrence codes.
                            cod_ocorrencias = this.linha.Substring(318, 10);
                            // The 2-character carteira at index 22. monta_grava_sispag copies it
                            // into sispag.carteira.
                            lblCarteira.Text = this.linha.Substring(22, 2);
                            ocorrenciaSispag = new Mestre.classes.ocorrencia_sispag(this.codigo_banco, cod_mov, 2);
                            for (int index = 0; index < ocorrenciaSispag.arr_cod_movimento.Count; ++index)
                            {
                                if (cod_mov == ocorrenciaSispag.arr_cod_movimento[index].ToString().Substring(0, 2))
                                    movimento = ocorrenciaSispag.arr_cod_movimento[index].ToString().Substring(0, 2) + " - " + ocorrenciaSispag.arr_cod_movimento[index].ToString().Substring(2);
                            }
                            // The field is always 10 characters here, so the loop looks up exactly
                            // five pairs.
                            for (int startIndex = 0; startIndex < cod_ocorrencias.Length; startIndex += 2)
                            {
                                for (int index = 0; index < ocorrenciaSispag.arr_ocorrencia.Count; ++index)
                                {
                                    if (cod_ocorrencias.Substring(startIndex, 2) == ocorrenciaSispag.arr_ocorrencia[index].ToString().Substring(0, 2))
                                        s_ocorrencias.Append(ocorrenciaSispag.arr_ocorrencia[index].ToString().Substring(0, 2) + " - " + ocorrenciaSispag.arr_ocorrencia[index].ToString().Substring(2) + " ");
                                }
                            }
                            if (rbTitulo.Checked)
                            {
                                if (titulo > 0L)
                                    dv.RowFilter = "titulo = " + titulo.ToString();
                            }
                            else if (!string.IsNullOrEmpty(carteira))
                                dv.RowFilter = "nosso_numero = '" + carteira.Trim() + "'";
                            // For 06, 09 and 10, Rows[0] is read without a count check. With no
                            // matching title it throws, and the catch drops the line.
                            if (cod_mov == "06" || cod_mov == "09" || cod_mov == "10")
                            {
                                pode_baixar = Convert.ToBoolean(dv.ToTable().Rows[0]["estornado"]);
                                retorno_erro = false;
                                pendente = true;
                            }
                            else if (cod_mov == "03" || cod_mov == "24" || cod_mov == "27" || cod_mov == "28" || cod_mov == "30" || cod_mov == "32" || cod_mov == "35")
                            {
                                // This bank treats codes 03, 24, 27, 28, 30, 32 and 35 as errors,
                                // and every one of them is also pending.
                                pode_baixar = false;
                                retorno_erro = true;
                                pendente = true;
                            }
                            else if (cod_mov == "02")
                            {
                                pode_baixar = false;
                                retorno_erro = false;
                                pendente = true;
                            }
                            else
                            {
                                pode_baixar = false;
                                retorno_erro = false;
                                pendente = false;
                            }                            
                            break;
                        #endregion 237
                        #region 341
                        case "341":
                            vencimento = Convert.ToDateTime(this.linha.Substring(146, 2) + "/" + this.linha.Substring(148, 2) + "/" + this.linha.Substring(150, 2));
                            valor_titulo = Convert.ToDouble(this.linha.Substring(152, 13)) / 100.0;
                            // This bank trims the title number before converting it and takes a
                            // 9-character carteira from index 85.
                            titulo = Convert.ToInt32(this.linha.Substring(116, 10).Trim());
                            carteira = this.linha.Substring(85, 9);
                            desconto = Convert.ToDouble(this.linha.Substring(240, 13)) / 100.0;
                            juros = Convert.ToDouble(this.linha.Substring(266, 13)) / 100.0;
                            valor_pago = Convert.ToDouble(this.linha.Substring(253, 13)) / 100.0;
                            valor_liquido = Convert.ToDouble(this.linha.Substring(152, 13)) / 100.0;
                            cod_mov = this.linha.Substring(108, 2);
                            // An 8-character occurrence field at index 377. A blank field becomes
                            // "00", which gives one pair.
                            if (!string.IsNullOrEmpty(linha.Substring(377, 8).Trim()))
                                cod_ocorrencias = linha.Substring(377, 8);
                            else
                                cod_ocorrencias = "00";
                            // Only this bank reads a collection fee. ColorirGrid subtracts it when
                            // comparing amounts, and monta_corrente subtracts it from the bank
                            // line.
                            tarifa_cobranca = Convert.ToDouble(this.linha.Substring(175, 13)) / 100.0;
                            if (rbTitulo.Checked)
                            {
                                if (titulo > 0L)
                                    dv.RowFilter = "titulo = " + titulo.ToString();
                            }
                            else if (!string.IsNullOrEmpty(carteira))
                                dv.RowFilter = "nosso_numero = '" + carteira.Trim() + "'";
                            ocorrenciaSispag = new Mestre.classes.ocorrencia_sispag(this.codigo_banco, cod_mov, 2);
                            for (int index = 0; index < ocorrenciaSispag.arr_cod_movimento.Count; ++index)
                            {
                                if (cod_mov == ocorrenciaSispag.arr_cod_movimento[index].ToString().Substring(0, 2))
                                    movimento = ocorrenciaSispag.arr_cod_movimento[index].ToString().Substring(0, 2) + " - " + ocorrenciaSispag.arr_cod_movimento[index].ToString().Substring(2);
                            }
                            for (int startIndex = 0; startIndex < cod_ocorrencias.Length; startIndex += 2)
                            {
                                for (int index = 0; index < ocorrenciaSispag.arr_ocorrencia.Count; ++index)
                                {
                                    if (cod_ocorrencias.Substring(startIndex, 2) == ocorrenciaSispag.arr_ocorrencia[index].ToString().Substring(0, 2))
                                        s_ocorrencias.Append(ocorrenciaSispag.arr_ocorrencia[index].ToString().Substring(0, 2) + " - " + ocorrenciaSispag.arr_ocorrencia[index].ToString().Substring(2) + " ");
                                }
                            }
                            // This bank also lets code 08 settle. The try turns a missing title
                            // into "not settleable" instead of dropping the line.
                            if (cod_mov == "06" || cod_mov == "08" || cod_mov == "09" || cod_mov == "10")
                            {
                                try
                                {
                                    pode_baixar = Convert.ToBoolean(dv.ToTable().Rows[0]["estornado"]);
                                }
                                catch
                                {
                                    pode_baixar = false;
                                }
                                retorno_erro = false;
                                pendente = true;
                            }
                            else if (cod_mov == "03" || cod_mov == "15" || cod_mov == "16" || cod_mov == "17" || cod_mov == "18")
                            {
                                pode_baixar = false;
                                retorno_erro = true;
                                pendente = true;
                            }
                            else if (cod_mov == "02")
                            {
                                pode_baixar = false;
                                retorno_erro = false;
                                pendente = true;
                            }
                            else
                            {
                                pode_baixar = false;
                                retorno_erro = false;
                                pendente = false;
                            }
                            break;
                        #endregion 341
                        #region 104
                        case "104":
                            // Carteira is 11 characters at index 62, but the nosso número filter
                            // below reads 10 characters at index 46 instead.
                            vencimento = Convert.ToDateTime(this.linha.Substring(146, 2) + "/" + this.linha.Substring(148, 2) + "/" + this.linha.Substring(150, 2));
                            valor_titulo = Convert.ToDouble(this.linha.Substring(152, 13)) / 100.0;
                            titulo = Convert.ToInt32(this.linha.Substring(116, 10));
                            carteira = this.linha.Substring(62, 11);
                            desconto = Convert.ToDouble(this.linha.Substring(240, 13)) / 100.0;
                            juros = Convert.ToDouble(this.linha.Substring(266, 13)) / 100.0;
                            valor_pago = Convert.ToDouble(this.linha.Substring(253, 13)) / 100.0;
                            valor_liquido = Convert.ToDouble(this.linha.Substring(152, 13)) / 100.0;
                            cod_mov = this.linha.Substring(108, 2);
                            // For 104 the flags and the occurrence text are kept in the local
                            // variables, which the assignments after the switch write to dr.
                            ocorrenciaSispag = new Mestre.classes.ocorrencia_sispag("104", cod_mov, 2);

                            if (rbTitulo.Checked)
                            {
                                if (titulo > 0L)
                                    dv.RowFilter = "titulo = " + titulo.ToString();
                            }
                            else if (!string.IsNullOrEmpty(this.linha.Substring(46, 10).Trim()))
                                dv.RowFilter = "nosso_numero = '" + this.linha.Substring(46, 10).Trim() + "'";

                            for (int index = 0; index < ocorrenciaSispag.arr_cod_movimento.Count; ++index)
                            {
                                if (cod_mov == ocorrenciaSispag.arr_cod_movimento[index].ToString().Substring(0, 2))
                                    movimento = ocorrenciaSispag.arr_cod_movimento[index].ToString().Substring(0, 2) + " - " + ocorrenciaSispag.arr_cod_movimento[index].ToString().Substring(2);
                            }

                            // Code 99 marks an error. Code 01 marks pending. Code 22 marks pending
                            // and settleable and enables btn_baixar at once. Any other code keeps
                            // all flags false.
                            if (cod_mov == "99")
                            {
                                retorno_erro = true;
                                pendente = false;
                                pode_baixar = false;
                            }
                            else if (cod_mov == "01")
                            {
                                retorno_erro = false;
                                pendente = true;
                                pode_baixar = false;
                            }
                            else if (cod_mov == "22")
                            {
                                pendente = true;
                                pode_baixar = true;
                                btn_baixar.Enabled = true;
                            }
                            break;
                        #endregion 104
                        #region 033
                        case "033":
                            vencimento = Convert.ToDateTime(this.linha.Substring(146, 2) + "/" + this.linha.Substring(148, 2) + "/" + this.linha.Substring(150, 2));
                            valor_titulo = Convert.ToDouble(this.linha.Substring(152, 13)) / 100.0;
                            // The title number is only 5 characters at index 116, converted as
                            // Int64.
                            titulo = Convert.ToInt64(this.linha.Substring(116, 5));
                            carteira = this.linha.Substring(62, 8);
                            desconto = Convert.ToDouble(this.linha.Substring(240, 13)) / 100.0;
                            juros = Convert.ToDouble(this.linha.Substring(266, 13)) / 100.0;
                            valor_pago = Convert.ToDouble(this.linha.Substring(253, 13)) / 100.0;
                            valor_liquido = Convert.ToDouble(this.linha.Substring(152, 13)) / 100.0;
                            cod_mov = this.linha.Substring(108, 2);
                            // The description table for this case is requested with code "104",
                            // not with codigo_banco.
                            ocorrenciaSispag = new Mestre.classes.ocorrencia_sispag("104", cod_mov, 2);

                            if (rbTitulo.Checked)
                            {
                                if (titulo > 0L)
                                    dv.RowFilter = "titulo = " + titulo.ToString();
                            }
                            else
                            {
                                if(!string.IsNullOrEmpty(carteira))
                                    dv.RowFilter = "nosso_numero = '" + carteira.Trim() + "'";
                            }

                            for (int index = 0; index < ocorrenciaSispag.arr_cod_movimento.Count; ++index)
                            {
                                if (cod_mov == ocorrenciaSispag.arr_cod_movimento[index].ToString().Substring(0, 2))
                                    dr["ocorrencia"] = ocorrenciaSispag.arr_cod_movimento[index].ToString().Substring(3);
                            }
                            // Codes 03, 02 and 22 write flags on dr. Codes 06, 09 and 10 set the
                            // locals and read Rows[0], which throws when no title matches.
                            if (cod_mov == "03")
                            {
                                dr["retorno_erro"] = true;
                                dr["pendente"] = false;
                                dr["pode_baixar"] = false;
                            }
                            else if (cod_mov == "02")
                            {
                                dr["retorno_erro"] = false;
                                dr["pendente"] = true;
                                dr["pode_baixar"] = false;
                            }
                            else if (cod_mov == "22")
                            {
                                dr["pendente"] = true;
                                dr["pode_baixar"] = true;
                                btn_baixar.Enabled = true;
                            }
                            else if (cod_mov == "06" || cod_mov == "09" || cod_mov == "10")
                            {
                                pode_baixar = Convert.ToBoolean(dv.ToTable().Rows[0]["estornado"]);
                                retorno_erro = false;
                                pendente = true;
                            }
                            break;
                        #endregion 033
                        #region 001
                        case "001":
                            vencimento = Convert.ToDateTime(this.linha.Substring(146, 2) + "/" + this.linha.Substring(148, 2) + "/" + this.linha.Substring(150, 2));
                            valor_titulo = Convert.ToDouble(this.linha.Substring(152, 13)) / 100.0;
                            titulo = Convert.ToInt32(this.linha.Substring(116, 10));
                            carteira = this.linha.Substring(62, 10);
                            desconto = Convert.ToDouble(this.linha.Substring(240, 13)) / 100.0;
                            juros = Convert.ToDouble(this.linha.Substring(266, 13)) / 100.0;
                            valor_pago = Convert.ToDouble(this.linha.Substring(253, 13)) / 100.0;
                            valor_liquido = Convert.ToDouble(this.linha.Substring(152, 13)) / 100.0;
                            cod_mov = this.linha.Substring(108, 2);
                            // The occurrence is 2 characters at index 80, and this bank always
                            // shows "00" as carteira.
                            cod_ocorrencias = this.linha.Substring(80, 2);
                            lblCarteira.Text = "00";
                            ocorrenciaSispag = new Mestre.classes.ocorrencia_sispag(this.codigo_banco, cod_mov, 2);
                            for (int index = 0; index < ocorrenciaSispag.arr_cod_movimento.Count; ++index)
                            {
                                if (cod_mov == ocorrenciaSispag.arr_cod_movimento[index].ToString().Substring(0, 2))
                                    movimento = ocorrenciaSispag.arr_cod_movimento[index].ToString().Substring(0, 2) + " - " + ocorrenciaSispag.arr_cod_movimento[index].ToString().Substring(2);
                            }
                            for (int startIndex = 0; startIndex < cod_ocorrencias.Length; startIndex += 2)
                            {
                                for (int index = 0; index < ocorrenciaSispag.arr_ocorrencia.Count; ++index)
                                {
                                    if (cod_ocorrencias.Substring(startIndex, 2) == ocorrenciaSispag.arr_ocorrencia[index].ToString().Substring(0, 2))
                                        s_ocorrencias.Append(ocorrenciaSispag.arr_ocorrencia[index].ToString().Substring(0, 2) + " - " + ocorrenciaSispag.arr_ocorrencia[index].ToString().Substring(2) + " ");
                                }
                            }
                            if (rbTitulo.Checked)
                            {
                                if (titulo > 0L)
                                    dv.RowFilter = "titulo = " + titulo.ToString();
                            }
                            else if (!string.IsNullOrEmpty(carteira))
                                dv.RowFilter = "nosso_numero = '" + carteira.Trim() + "'";
                            // Same code sets as code 237: 06, 09 and 10 read the match, and the
                            // listed error codes mark error and pending.
                            if (cod_mov == "06" || cod_mov == "09" || cod_mov == "10")
                            {
                                pode_baixar = Convert.ToBoolean(dv.ToTable().Rows[0]["estornado"]);
                                retorno_erro = false;
                                pendente = true;
                            }
                            else if (cod_mov == "03" || cod_mov == "24" || cod_mov == "27" || cod_mov == "28" || cod_mov == "30" || cod_mov == "32" || cod_mov == "35")
                            {
                                pode_baixar = false;
                                retorno_erro = true;
                                pendente = true;
                            }
                            else if (cod_mov == "02")
                            {
                                pode_baixar = false;
                                retorno_erro = false;
                                pendente = true;
                            }
                            else
                            {
                                pode_baixar = false;
                                retorno_erro = false;
                                pendente = false;
                            }
                                
                            break;
                        #endregion 001
                    }
                    // The same three outcomes as cnab_240. Here the reversed case also clears the
                    // local pode_baixar, and the normal case falls back to carteira when
                    // nosso_numero_completo is empty.
                    if (dv.ToTable().Rows.Count == 0)
                    {
                        dr["nome"] = "TITULO NÃO LOCALIZADO";
                        dr["estornado"] = false;
                        dr["pode_baixar"] = false;
                        dr["nosso_numero"] = carteira;
                        dr["titulo_localizado"] = false;
                        dr["baixado"] = false;
                    }
                    else if (!Convert.ToBoolean(dv.ToTable().Rows[0]["estornado"]))
                    {
                        pode_baixar = false;
                        dr["estornado"] = true;
                        dr["nome"] = "EST. SIST. - " + dv[0]["nome_conta"].ToString();
                        dr["pode_baixar"] = false;
                        dr["nosso_numero"] = dv.ToTable().Rows[0]["nosso_numero_completo"].ToString();
                        dr["titulo_localizado"] = true;
                        dr["baixado"] = false;
                    }
                    else
                    {
                        dr["nome"] = dv.ToTable().Rows[0]["nome_conta"].ToString();
                        dr["estornado"] = false;
                        dr["titulo"] = dv.ToTable().Rows.Count > 0? dv.ToTable().Rows[0]["titulo"].ToString() : "0";
                        if (!string.IsNullOrEmpty(dv.ToTable().Rows[0]["nosso_numero_completo"].ToString()))
                            dr["nosso_numero"] = dv.ToTable().Rows[0]["nosso_numero_completo"].ToString();
                        else
                            dr["nosso_numero"] = carteira;
                            
                        dr["titulo_localizado"] = true;

                        // A zero paid amount makes the row pending and not settleable. baixado is
                        // still taken from the title's baixas count.
                        if (valor_pago == 0)
                        {
                            dr["baixado"] = Convert.ToDouble(dv.ToTable().Rows[0]["baixas"]) > 0;
                            dr["pode_baixar"] = false;
                            pode_baixar = false;
                            retorno_erro = false;
                            pendente = true;
                        }
                        else
                        {
                            dr["baixado"] = Convert.ToDouble(dv.ToTable().Rows[0]["baixas"]) > 0;
                            dr["pode_baixar"] = Convert.ToDouble(dv.ToTable().Rows[0]["baixas"]) > 0;
                            retorno_erro = false;
                        }
                    }

                    // An unmatched row gets an empty complemento.
                    dr["complemento"] = dv.ToTable().Rows.Count > 0? dv.ToTable().Rows[0]["complemento"].ToString() : "";
                    dr["ocorrencia"] = movimento + (s_ocorrencias.Length > 0 ? " - " + s_ocorrencias.ToString() : "");
                    dr["vencimento"] = vencimento;
                    dr["valor"] = valor_titulo;
                    dr["titulo"] = titulo;
                    dr["nosso_numero"] = carteira;
                    // Stores the bank code from the header, not a value cut from the detail line.
                    dr["banco"] = codigo_banco;
                    dr["agencia"] = agencia;
                    dr["conta"] = conta;
                    dr["desconto"] = desconto;
                    dr["acrescimo"] = juros;
                    dr["valor_pago"] = valor_pago;
                    dr["valor_liquido"] = valor_liquido;
                    dr["retorno_erro"] = retorno_erro;
                    dr["pendente"] = pendente;
                    dr["pode_baixar"] = pode_baixar;
                    dr["baixar"] = false;
                    // An unmatched row gets "-1". btn_baixar_Click converts the selected rows'
                    // record_id with Convert.ToInt32.
                    dr["record_id"] = dv.ToTable().Rows.Count > 0? dv.ToTable().Rows[0]["record_id"].ToString() : "-1";
                    dr["tarifa_cobranca"] = tarifa_cobranca;
                    // Added inside the try, so a line that fails anywhere above adds nothing.
                    ds.Tables["arquivo_retorno"].Rows.Add(dr);
                }
                catch (Exception ex)
                {
                    // One message box for each failed line. A file with many bad lines shows many
                    // boxes in a row.
                    MessageBox.Show("Linha não importada: " + ex.Message, "Erro", MessageBoxButtons.OK, MessageBoxIcon.Error);
                    
                }
            }
        }
        #endregion

        private void monta_grava_sispag()
        {
            // Only rows with a title number take part. Unlocated 240-column rows have a null
            // titulo and are skipped here.
            List<int> lis = new List<int>();
            for (int i = 0; i < ds.Tables[0].Rows.Count; i++)
            {
                if (!string.IsNullOrEmpty(ds.Tables[0].Rows[i]["titulo"].ToString()))
                    lis.Add(Convert.ToInt32(ds.Tables[0].Rows[i]["titulo"]));
            }
            // With no title number, nothing is written. btnRegistrar_Click still shows its success
            // message.
            if (lis.Count > 0)
            {

                DataTable dtSispag = new DataTable();
                // Loads the existing return (RT) rows for these titles, to decide for each file
                // row whether it matches a stored row.
                dtSispag.Merge(Consulta.RetornaDataSet("SELECT * FROM sispag WHERE " +
                    "empresa_id = " + Empresa.ToString() +
                    " AND tipo = 'RT' AND titulo in(" + string.Join(",", lis) + ")").Tables[0], true, MissingSchemaAction.Add);

                // dts4.sispag is rebuilt from the file, with one row per grid row.
                dts4.sispag.Rows.Clear();

                for (int i = 0; i < ds.Tables["arquivo_retorno"].Rows.Count; i++)
                {
                    // Writes "0" back into arquivo_retorno when titulo is null, so the Select
                    // below never receives "titulo = " with nothing after it.
                    ds.Tables["arquivo_retorno"].Rows[i]["titulo"] = string.IsNullOrEmpty(ds.Tables["arquivo_retorno"].Rows[i]["titulo"].ToString().Trim()) ? "0" : ds.Tables["arquivo_retorno"].Rows[i]["titulo"].ToString().Trim();
                    // Finds stored RT rows of the same title. The first match supplies the
                    // record_id used in the else branch.
                    DataRow[] dr = dtSispag.Select("titulo = " + ds.Tables["arquivo_retorno"].Rows[i]["titulo"].ToString());

                    // Both branches copy the same fields. The only difference is whether the new
                    // row carries an existing record_id.
                    if (dr.Length == 0)
                    {
                         rowAdd = dts4.sispag.NewRow();
                        rowAdd["empresa_id"] = this.Empresa;                        
                        // The name is cut to 50 characters; a shorter name is copied as is.
                        rowAdd["nome"] = ds.Tables["arquivo_retorno"].Rows[i]["nome"].ToString().Length > 50 ? ds.Tables["arquivo_retorno"].Rows[i]["nome"].ToString().Substring(0, 50) : ds.Tables["arquivo_retorno"].Rows[i]["nome"].ToString();
                        rowAdd["vencimento"] = Convert.ToDateTime(ds.Tables["arquivo_retorno"].Rows[i]["vencimento"]);
                        rowAdd["valor"] = Convert.ToDouble(ds.Tables["arquivo_retorno"].Rows[i]["valor"]);
                        // Every row gets the file number shown in label_nro_remessa, today's date,
                        // type RT, model C, and the carteira from lblCarteira.
                        rowAdd["remessa"] = label_nro_remessa.Text;
                        rowAdd["data"] = DateTime.Now.Date;
                        rowAdd["tipo"] = "RT";
                        rowAdd["modelo"] = "C";
                        rowAdd["banco"] = ds.Tables["arquivo_retorno"].Rows[i]["banco"].ToString();
                        rowAdd["agencia"] = ds.Tables["arquivo_retorno"].Rows[i]["agencia"].ToString();
                        rowAdd["conta"] = ds.Tables["arquivo_retorno"].Rows[i]["conta"].ToString();
                        rowAdd["acrescimo"] = Convert.ToDouble(ds.Tables["arquivo_retorno"].Rows[i]["acrescimo"]);
                        rowAdd["desconto"] = Convert.ToDouble(ds.Tables["arquivo_retorno"].Rows[i]["desconto"]);
                        rowAdd["valor_pago"] = Convert.ToDouble(ds.Tables["arquivo_retorno"].Rows[i]["valor_pago"]);
                        // The (bool) casts need non-null values. Both parsers write pendente,
                        // retorno_erro and baixado on every row they add.
                        rowAdd["pendente"] = (bool)ds.Tables["arquivo_retorno"].Rows[i]["pendente"];
                        rowAdd["retorno_erro"] = (bool)ds.Tables["arquivo_retorno"].Rows[i]["retorno_erro"];
                        rowAdd["baixado"] = (bool)ds.Tables["arquivo_retorno"].Rows[i]["baixado"];
                        rowAdd["ocorrencia"] = ds.Tables["arquivo_retorno"].Rows[i]["ocorrencia"].ToString();
                        rowAdd["titulo"] = string.IsNullOrEmpty(ds.Tables["arquivo_retorno"].Rows[i]["titulo"].ToString()) ? 0 : Convert.ToInt64(ds.Tables["arquivo_retorno"].Rows[i]["titulo"]);
                        rowAdd["nosso_numero"] = ds.Tables["arquivo_retorno"].Rows[i]["nosso_numero"];
                        rowAdd["carteira"] = lblCarteira.Text;
                        dts4.sispag.Rows.Add(rowAdd);

                        
                    }
                    else
                    {
                        rowAdd = dts4.sispag.NewRow();
                        // Carries the record_id of the stored RT row for the same title into the
                        // row passed to UpdateSispag.
                        rowAdd["record_id"] = dr[0]["record_id"];
                        rowAdd["empresa_id"] = this.Empresa;
                        rowAdd["nome"] = (ds.Tables["arquivo_retorno"].Rows[i]["nome"].ToString().Length > 50 ? ds.Tables["arquivo_retorno"].Rows[i]["nome"].ToString().Substring(0, 50) : ds.Tables["arquivo_retorno"].Rows[i]["nome"].ToString());
                        rowAdd["vencimento"] = Convert.ToDateTime(ds.Tables["arquivo_retorno"].Rows[i]["vencimento"]);
                        rowAdd["valor"] = Convert.ToDouble(ds.Tables["arquivo_retorno"].Rows[i]["valor"]);
                        rowAdd["remessa"] = label_nro_remessa.Text;
                        rowAdd["data"] = DateTime.Now.Date;
                        rowAdd["tipo"] = "RT";
                        rowAdd["modelo"] = "C";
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
                        rowAdd["titulo"] = string.IsNullOrEmpty(ds.Tables["arquivo_retorno"].Rows[i]["titulo"].ToString()) ? 0 : Convert.ToInt64(ds.Tables["arquivo_retorno"].Rows[i]["titulo"]);
                        rowAdd["nosso_numero"] = ds.Tables["arquivo_retorno"].Rows[i]["nosso_numero"];
                        rowAdd["carteira"] = lblCarteira.Text;
                        this.dts4.sispag.Rows.Add(rowAdd);
                    }
                }

                List<string> scriptsql_ = new List<string>();
                long ret_ = 0;

                if (((DataTable)dts4.sispag).Rows.Count > 0)
                {
                    // Commits pending edits through the binding source before the statements are
                    // generated from dts4.sispag.
                    sispagBindingSource.EndEdit();
                    scriptsql_.AddRange(this.sql_padrao_.UpdateSispag(this.dts4.sispag));
                    ret_ = this.Consulta.RetornaUpdate(scriptsql_);

                    if (ret_ > 0)
                    {
                        this.dts4.sispag.Rows.Clear();
                        // Reloads the RT/C rows stored under this file number. Convert.ToInt32
                        // needs label_nro_remessa to hold an integer; otherwise it throws to
                        // btnRegistrar_Click's catch after the updates above have already run.
                        this.dts4.sispag.Merge(this.Consulta.RetornaDataSet("SELECT * FROM sispag WHERE empresa_id = " + Empresa.ToString() + " AND tipo = 'RT' AND modelo = 'C' AND remessa = " + Convert.ToInt32(this.label_nro_remessa.Text).ToString()).Tables[0], true, MissingSchemaAction.Add);
                    }
                }

                DataTable dti = new DataTable();
                // Finds shipment (RM) rows for the same titles whose nosso_numero is still '' or
                // '0'.
                dti.Merge(Consulta.RetornaDataSet("SELECT record_id, titulo " +
                        " FROM sispag " +
                        " WHERE empresa_id = " + Empresa.ToString() +
                        " AND tipo = 'RM' " +
                        " AND titulo in(" + string.Join(",", lis) + ") " +
                        " AND nosso_numero in('','0')").Tables[0], true, MissingSchemaAction.Add);

                scriptsql_ = new List<string>();
                for (int i = 0; i < dti.Rows.Count; i++)
                {
                    // Copies the nosso número from the sispag row of the same title, with
                    // apostrophes doubled, into each such RM row.
                    DataRow[] dr_ = dts4.sispag.Select("titulo = " + dti.Rows[i]["titulo"]?.ToString());
                    if (dr_.Length > 0)
                    {
                        scriptsql_.Add("UPDATE sispag SET nosso_numero = '" + dr_[0]["nosso_numero"]?.ToString().Replace("'", "''") + "' WHERE record_id = " + dti.Rows[i]["record_id"]?.ToString());
                    }
                }
                ret_ = Consulta.RetornaUpdate(scriptsql_);
            }
        }
        private void soma_titulos()
        {
            double tot = 0, tot_pago = 0;
            int qtd = 0;

            // Validate and EndEdit push the grid's pending checkbox edit into arquivo_retorno, so
            // the loop below sees the click just made.
            this.Validate();
            arquivo_retornobindingSource.EndEdit();
            for (int i = 0; i < ds.Tables["arquivo_retorno"].Rows.Count; i++)
            {
                // The (bool) cast works because both parsers set baixar to false on every row they
                // add.
                if ((bool)ds.Tables["arquivo_retorno"].Rows[i]["baixar"])
                {
                    tot += Convert.ToDouble(ds.Tables["arquivo_retorno"].Rows[i]["valor"]);
                    tot_pago += Convert.ToDouble(ds.Tables["arquivo_retorno"].Rows[i]["valor_pago"]);
                    qtd++;
                }
            }
            // The button is enabled only when the selected face values add up to more than zero.
            // Example: 100.00 and 50.50 selected give "150.50" in the current culture's n2 format,
            // with 2 titles.
            btn_baixar.Enabled = tot > 0;
            txt_total_valor.Text = tot.ToString("n2");
            txt_total_pago.Text = tot_pago.ToString("n2");
            txt_titulos_selecionados.Text = qtd.ToString();
        }
        private void checkBox_selecionarTodos_Click(object sender, EventArgs e)
        {
            // Runs only on a user's click. btn_filtrar_Click unchecks the box from code without
            // reaching this handler.
            for (int i = 0; i < ds.Tables["arquivo_retorno"].Rows.Count; i++)
            {
                if (checkBox_selecionarTodos.Checked)
                {
                    // A row is selected only if it is settleable, located and not already settled.
                    // Every other row is cleared.
                    if (Convert.ToBoolean(ds.Tables["arquivo_retorno"].Rows[i]["pode_baixar"]) &&
                        Convert.ToBoolean(ds.Tables["arquivo_retorno"].Rows[i]["titulo_localizado"]) &&
                        !Convert.ToBoolean(ds.Tables["arquivo_retorno"].Rows[i]["baixado"]))
                        ds.Tables["arquivo_retorno"].Rows[i]["baixar"] = true;
                    else
                        ds.Tables["arquivo_retorno"].Rows[i]["baixar"] = false;
                }
                else
                    ds.Tables["arquivo_retorno"].Rows[i]["baixar"] = false;
            }
            // Refreshes the totals and the state of btn_baixar after the bulk change.
            soma_titulos();
        }
        private void grid31_CellContentClick(object sender, DataGridViewCellEventArgs e)
        {

            // Column 0 is the baixar checkbox, the first column in the grid.
            if (e.ColumnIndex == 0)
            {
                // Commits the toggle so the row's cells hold the new value.
                grid31.EndEdit();
                //valida se existe titulo!
                if(!Convert.ToBoolean(grid31.CurrentRow.Cells["pode_baixar"].Value) ||
                !Convert.ToBoolean(grid31.CurrentRow.Cells["titulo_localizado"].Value) ||
                Convert.ToBoolean(grid31.CurrentRow.Cells["baixado"].Value) ||
                Convert.ToBoolean(grid31.CurrentRow.Cells["estornado"].Value)
                )
                {
                    // A row that fails any check is reset to unselected with a message, even when
                    // the user was only clearing it.
                    MessageBox.Show("Título selecionado não pode ser baixado !!!!", "ATENÇÃO !!!", MessageBoxButtons.OK, MessageBoxIcon.Information);
                    this.grid31.CurrentRow.Cells["baixarDataGridViewCheckBoxColumn"].Value = false;
                    this.grid31.EndEdit();
                    arquivo_retornobindingSource.EndEdit();
                }
                // Runs after every checkbox click, so the totals always match the current
                // selection.
                soma_titulos();
            }
        }
        private void ColorirGrid()
        {
            #region Colore Grid
            // Wraps the whole loop. A failed cast, such as a null in a bool cell, ends coloring
            // for the remaining rows without any message.
            try
            {
                for (int i = 0; i < grid31.Rows.Count; i++)
                {

                    // The first matching status wins: settled in IndianRed, not located in Yellow,
                    // settleable in GreenYellow, reversed in Orange, error in NavajoWhite. The
                    // legend squares in panel12 use the same colors.
                    if ((bool)grid31.Rows[i].Cells["baixado"].Value)
                        grid31.Rows[i].DefaultCellStyle.BackColor = Color.IndianRed;
                    else if (!(bool)grid31.Rows[i].Cells["titulo_localizado"].Value)
                        grid31.Rows[i].DefaultCellStyle.BackColor = Color.Yellow;
                    else if ((bool)grid31.Rows[i].Cells["pode_baixar"].Value)
                        grid31.Rows[i].DefaultCellStyle.BackColor = Color.GreenYellow;
                    else if (Convert.ToBoolean(grid31.Rows[i].Cells["estornado"].Value))
                        grid31.Rows[i].DefaultCellStyle.BackColor = Color.Orange;
                    else if (Convert.ToBoolean(grid31.Rows[i].Cells["retorno_erro"].Value))
                        grid31.Rows[i].DefaultCellStyle.BackColor = Color.NavajoWhite;
                    // Painted Maroon when value + interest - discount - fee differs from the paid
                    // amount and the row is not reversed. Example: 100 + 2 - 1 - 0 = 101 against
                    // 101 paid keeps the status color, while 100 paid turns it Maroon.
                    if ((Convert.ToDecimal(grid31.Rows[i].Cells["valorDataGridViewTextBoxColumn"].Value) + Convert.ToDecimal(grid31.Rows[i].Cells["acrescimo"].Value) - Convert.ToDecimal(grid31.Rows[i].Cells["desconto"].Value) - Convert.ToDecimal(grid31.Rows[i].Cells["tarifa_cobranca"].Value)) != Convert.ToDecimal(grid31.Rows[i].Cells["valorpagoDataGridViewTextBoxColumn"].Value) && !Convert.ToBoolean(grid31.Rows[i].Cells["estornado"].Value))
                        grid31.Rows[i].DefaultCellStyle.BackColor = Color.Maroon;
                    // A zero paid amount turns the row White, over any color set above.
                    if (Convert.ToDecimal(grid31.Rows[i].Cells["valorpagoDataGridViewTextBoxColumn"].Value) == 0)
                    {
                        grid31.Rows[i].DefaultCellStyle.BackColor = Color.White;
                    }
                    // Rejection code 03 is checked last, so DarkMagenta with white text wins over
                    // every other color.
                    if (grid31.Rows[i].Cells["codigo_ocorrencia"].Value.ToString() == "03")
                    {
                        grid31.Rows[i].DefaultCellStyle.BackColor = Color.DarkMagenta;
                        grid31.Rows[i].DefaultCellStyle.ForeColor = Color.White;
                    }
                }
            }
            catch { }
            #endregion
        }
        private void btn_baixar_Click(object sender, EventArgs e)
        {
            List<int> ids = new List<int>();
            List<int> titulos_baixados = new List<int>();
            // pegando os titulos selecionados
            for (int i = 0; i < arquivo_retorno.Rows.Count; i++)
            {
                // Selected rows passed the located check, so each has a title record_id.
                if (Convert.ToBoolean(arquivo_retorno.Rows[i]["baixar"]))
                    ids.Add(Convert.ToInt32(arquivo_retorno.Rows[i]["record_id"]));
            }

            // Reloads saldo and baixas from the database, so that settlements made since the file
            // was read are seen.
            DataTable dt = Consulta.RetornaDataSet("SELECT titulo, saldo,record_id, baixas " +
                " FROM titulos where record_id in(" + string.Join(",", ids) + ") ").Tables[0];
            if (dt.Rows.Count > 0)
            {
                for (int i = 0; i < arquivo_retorno.Rows.Count; i++)
                {
                    if (Convert.ToBoolean(arquivo_retorno.Rows[i]["baixar"]))
                    {
                        DataRow[] d = dt.Select("record_id = " + arquivo_retorno.Rows[i]["record_id"]?.ToString());
                        // A title counts as already settled when it has at least one settlement
                        // and its balance no longer equals the file value. Example: saldo 0, value
                        // 150 and baixas 1 put it in the list.
                        if (Convert.ToDecimal(d[0]["saldo"]) != Convert.ToDecimal(arquivo_retorno.Rows[i]["valor"]) &&
                            Convert.ToInt32(d[0]["baixas"]) > 0)
                        {
                            if(!string.IsNullOrEmpty(arquivo_retorno.Rows[i]["titulo"].ToString().Trim()))
                                titulos_baixados.Add(Convert.ToInt32(arquivo_retorno.Rows[i]["titulo"]));
                        }
                    }
                }
            }

            // A single already-settled title stops the whole operation, and the user has to reload
            // the file.
            if (titulos_baixados.Count > 0)
            {
                MessageBox.Show("O(s) seguinte(s) titulo(s) já foi(foram) baixado(s) " + string.Join(",", titulos_baixados.ToArray()) + ". Favor tente carregar o arquivo novamente e verifique a baixa!", "ATENÇÃO!", MessageBoxButtons.OK, MessageBoxIcon.Information);
                return;
            }

            bool flag = false;

            for (int i = 0; i < ds.Tables["arquivo_retorno"].Rows.Count; i++)
                if ((bool)ds.Tables["arquivo_retorno"].Rows[i]["baixar"]) flag = true;

            if (flag)
            {
                // Opens the destination panel and disables both buttons until Concluir runs or the
                // panel's close icon is clicked.
                panel_baixa.Visible = true;
                comboconta.Focus();
                btn_baixar.Enabled = false;
                btn_filtrar.Enabled = false;
            }
            else
                MessageBox.Show("Não há nenhum título selecionado !! Favor verificar !!!", "ATENÇÃO !!!", MessageBoxButtons.OK, MessageBoxIcon.Information);
        }
        private void button1_Click(object sender, EventArgs e)
        {
            // The close icon hides the panel and gives back the buttons that btn_baixar_Click
            // disabled.
            panel_baixa.Visible = false;
            btn_baixar.Focus();
            btn_baixar.Enabled = true;
            btn_filtrar.Enabled = true;
        }
        private void btn_concluir_Click(object sender, EventArgs e)
        {
           // Nothing below runs unless the user confirms.
           if (MessageBox.Show("Baixa o(s) título(s) ?", "Atenção..!", MessageBoxButtons.YesNo, MessageBoxIcon.Question) == System.Windows.Forms.DialogResult.Yes)
           {
               double desconto = 0, juros = 0, tarifa_cobranca = 0;

               // Title numbers of the selected rows. Rows with an empty titulo are left out.
               List<string> titulos = new List<string>();

               for (int i = 0; i < ds.Tables["arquivo_retorno"].Rows.Count; i++)
               {
                   if ((bool)ds.Tables["arquivo_retorno"].Rows[i]["baixar"])
                       if (!string.IsNullOrEmpty(ds.Tables["arquivo_retorno"].Rows[i]["titulo"].ToString().Trim()))
                           titulos.Add(ds.Tables["arquivo_retorno"].Rows[i]["titulo"].ToString());
               }

               string s_titulos = string.Join(",", titulos.ToArray());

               this.dts4.sispag.Rows.Clear();
               // Loads the pending, unsettled RT/C sispag rows of these titles. The loop marks
               // them settled, and grava_dados saves them.
               this.dts4.sispag.Merge(Consulta.RetornaDataSet("SELECT * FROM sispag WHERE empresa_id = " + Empresa.ToString() + " AND Tipo = 'RT' AND Modelo = 'C' AND pendente = true AND baixado = false AND titulo in (" + s_titulos + ")").Tables[0], true, MissingSchemaAction.Add);

               this.dts1.caixa_movimento.Rows.Clear();
               // caixa_movimento is bound to caixa_movimentoBindingSource, so the Find below
               // searches these rows by title.
               this.dts1.caixa_movimento.Merge(this.Consulta.RetornaDataSet("SELECT * FROM caixa_movimento " +
                   " WHERE   (empresa_id = " + Empresa.ToString() +") "+
                   "AND titulo in (" + s_titulos + ")").Tables[0], true, MissingSchemaAction.Add);

               // The query returns NULL when the company has no corrente row, which gives 1.
               // monta_corrente increments before each line, so with MAX(numero) 500 the first
               // line gets 502.
               DataTable dt = this.Consulta.RetornaDataSet("SELECT MAX(numero)+1 as numero FROM corrente WHERE empresa_id = " + Empresa.ToString()).Tables[0];
               if (dt.Rows.Count > 0)
                   this.MAX_CORRENTE = string.IsNullOrEmpty(dt.Rows[0]["numero"].ToString()) ? 1 : Convert.ToInt32(dt.Rows[0]["numero"]);
               else
                   this.MAX_CORRENTE = 1;
               for (int i = 0; i < ds.Tables["arquivo_retorno"].Rows.Count; i++)
               {
                   if ((bool)ds.Tables["arquivo_retorno"].Rows[i]["baixar"])
                   {
                       if (!string.IsNullOrEmpty(ds.Tables["arquivo_retorno"].Rows[i]["titulo"].ToString().Trim()))
                       {
                           
                           // The title's row in dts4.titulos. Its saldo and baixas changes are
                           // saved by UpdateTitulos in grava_dados.
                           DataRow[] d = ((DataTable)dts4.titulos)
                               .Select("titulo = " + ds.Tables["arquivo_retorno"].Rows[i]["titulo"].ToString().Trim());


                           // Find returns the row position, or -1 when no movement row has this
                           // title.
                           int pos_movimento = caixa_movimentoBindingSource.Find("titulo", ds.Tables["arquivo_retorno"].Rows[i]["titulo"].ToString().Trim());
                           if (d.Length > 0 && pos_movimento < 0)
                               this.erro_ += "Título " + ds.Tables["arquivo_retorno"].Rows[i]["titulo"].ToString().Trim() + " sem movimento de caixa.\n";
                           if (d.Length > 0 && pos_movimento >= 0)
                           {
                               // The balance never goes below zero. Example: saldo 80 against
                               // value 100 gives 0, and saldo 150 gives 50.
                               if (Convert.ToDouble(d[0]["saldo"]) < Convert.ToDouble(ds.Tables["arquivo_retorno"].Rows[i]["valor"]))
                                   d[0]["saldo"] = 0;
                               else
                                   d[0]["saldo"] = Convert.ToDouble(d[0]["saldo"]) - Convert.ToDouble(ds.Tables["arquivo_retorno"].Rows[i]["valor"]);

                               // Counts this settlement, so a later btn_baixar_Click sees baixas
                               // above zero.
                               d[0]["baixas"] = Convert.ToInt32(d[0]["baixas"]) + 1;
                               // The cash movement row located by title supplies diversos_id and
                               // pedido. Titles without a loaded movement row are excluded above.
                               caixa_movimentoBindingSource.Position = pos_movimento;
                               desconto = Convert.ToDouble(ds.Tables["arquivo_retorno"].Rows[i]["desconto"]);
                               juros = Convert.ToDouble(ds.Tables["arquivo_retorno"].Rows[i]["acrescimo"]);
                               tarifa_cobranca = Convert.ToDouble(ds.Tables["arquivo_retorno"].Rows[i]["tarifa_cobranca"]);
                               // Interest, discount and fee come from the grid row. diversos_id
                               // and pedido come from the movement row now current.
                               monta_corrente(i, Convert.ToInt32(d[0]["record_id"]), Convert.ToInt32(d[0]["baixas"]),
                                   Convert.ToInt32(((DataRowView)caixa_movimentoBindingSource.Current)["diversos_id"]),
                                   Convert.ToInt32(((DataRowView)caixa_movimentoBindingSource.Current)["pedido"]),
                                   juros, desconto, tarifa_cobranca);

                               // Marks every loaded sispag row of this title as settled, for
                               // UpdateSispag in grava_dados.
                               for (int i_sispag = 0; i_sispag < ((DataTable)dts4.sispag).Rows.Count; i_sispag++)
                               {
                                   if (Convert.ToInt32(((DataTable)dts4.sispag).Rows[i_sispag]["titulo"]) ==
                                       Convert.ToInt32(ds.Tables["arquivo_retorno"].Rows[i]["titulo"]))
                                       ((DataTable)dts4.sispag).Rows[i_sispag]["baixado"] = true;
                               }
                           }
                       }
                   }
               }
               // erro_ is set only when a selected title has no cash movement row. Otherwise
               // grava_dados runs here, and the form closes afterwards.
               if (this.erro_ == string.Empty)
                   this.grava_dados();
               else
                   MessageBox.Show(this.erro_, "ATENÇÃO !!!", MessageBoxButtons.OK, MessageBoxIcon.Asterisk);
               // Closing also happens after the erro_ message, so in that case nothing from this
               // run is saved.
               this.Close();
           }
        }
        // monta o movimento no caixa
        private void monta_corrente(int pos, int record_id_titulo, int baixas, int diverso_id, int pedido, double juros, double desconto, double tarifa)
        {
            MAX_CORRENTE +=1 ;
            NumeroComum = MAX_CORRENTE;

            // débito da conta
            DataRow rw1 = dts1.corrente.NewRow();
            rw1["empresa_id"] = this.Empresa;
            rw1["historico_id"] = 2;
            // The bank line takes the value received. Example: value 100, interest 2, discount 1
            // and fee 1.50 give 99.50.
            rw1["valor"] = Convert.ToDouble(ds.Tables["arquivo_retorno"].Rows[pos]["valor"]) + juros - desconto - tarifa;
            rw1["data"] = dateTimePicker1.Value;
            rw1["status"] = true;
            rw1["caixa_id"] = -1;
            // SelectedValue is the chosen account's auxiliar. With no selection
            // Convert.ToInt64(null) gives 0.
            rw1["auxiliar_conta"] = Convert.ToInt64(comboconta.SelectedValue);
            rw1["nome_conta"] = comboconta.Text;
            rw1["diversos_id"] = 0;
            rw1["auxiliar_centrocusto"] = 0;//centro de custo
            rw1["historico"] = "RECEBIMENTO SISPAG";//histórico do lançamento
            // Hours and minutes in two digits each. Example: 9:05 gives "09:05".
            rw1["hora"] = DateTime.Now.Hour.ToString("00") + ":" + DateTime.Now.Minute.ToString("00");
            rw1["lancamento"] = DateTime.Now;
            rw1["numero"] = MAX_CORRENTE;
            rw1["complemento"] = txt_complemento.Text;
            rw1["tipo"] = 1;
            rw1["numero_banco"] = 0;
            rw1["cartao"] = 0;
            rw1["operacao"] = 0;
            rw1["convenio_id"] = 0;
            rw1["pedido"] = pedido;
            rw1["contra"] = true;
            rw1["situacao"] = true;
            rw1["titulo"] = 0;
            rw1["baixa"] = 1;
            rw1["nrocomum"] = NumeroComum;
            this.dts1.corrente.Rows.Add(rw1);

            MAX_CORRENTE+=1;
            DataRow rw2 = this.dts1.corrente.NewRow();
            rw2["empresa_id"] = this.Empresa;
            rw2["historico_id"] = 2;
            // The settlement line takes the full value as a negative on the parameter 27 account
            // and links to the title's record_id.
            rw2["valor"] = -Convert.ToDouble(this.ds.Tables["arquivo_retorno"].Rows[pos]["valor"]);
            rw2["data"] = this.dateTimePicker1.Value;
            rw2["status"] = true;
            rw2["caixa_id"] = -1;
            // Fi_20_00_Shown checked that this slice is not empty, but only when it ran without
            // error.
            rw2["auxiliar_conta"] = Convert.ToInt64(this.drBaixa[0]["campo_valor"]);
            rw2["diversos_id"] = diverso_id;
            rw2["auxiliar_centrocusto"] = 0;
            rw2["historico"] = "RECEBIMENTO SISPAG";
            rw2["hora"] = DateTime.Now.Hour.ToString("00") + ":" + DateTime.Now.Minute.ToString("00");
            rw2["nome_conta"] = this.ds.Tables["arquivo_retorno"].Rows[pos]["nome"];
            rw2["lancamento"] = DateTime.Now;
            rw2["numero"] = this.MAX_CORRENTE;
            rw2["tipo"] = 8;
            rw2["numero_banco"] = 0;
            rw2["cartao"] = 0;
            rw2["operacao"] = 0;
            rw2["convenio_id"] = 0;
            rw2["pedido"] = pedido;
            rw2["contra"] = false;
            rw2["situacao"] = true;
            rw2["titulo"] = record_id_titulo;
            rw2["baixa"] = 1;
            rw2["nrocomum"] = NumeroComum;
            rw1["complemento"] = txt_complemento.Text;
            this.dts1.corrente.Rows.Add(rw2);
            // lançamentos de juros e desconto
            DataRow rw3;
            // The interest line exists only when interest is positive. It is negative on the
            // parameter 23 account.
            if (juros > 0.0)
            {
                MAX_CORRENTE+=1;
                rw3 = this.dts1.corrente.NewRow();
                rw3["empresa_id"] = this.Empresa;
                rw3["historico_id"] = 10;
                rw3["valor"] = -juros;
                rw3["data"] = this.dateTimePicker1.Value;
                rw3["status"] = true;
                rw3["caixa_id"] = -1;
                rw3["auxiliar_conta"] = Convert.ToInt64(this.drJuros[0]["campo_valor"]);
                rw3["diversos_id"] = 0;
                rw3["auxiliar_centrocusto"] = 0;
                rw3["historico"] = "RECEBIMENTO SISPAG";
                rw3["hora"] = DateTime.Now.Hour.ToString("00") + ":" + DateTime.Now.Minute.ToString("00");
                rw3["nome_conta"] = this.drJuros[0]["descricao"];
                rw3["lancamento"] = DateTime.Now;
                rw3["numero"] = MAX_CORRENTE;
                rw3["tipo"] = 8;
                rw3["numero_banco"] = 0;
                rw3["cartao"] = 0;
                rw3["operacao"] = 0;
                rw3["convenio_id"] = 0;
                rw3["pedido"] = pedido;
                rw3["contra"] = false;
                rw3["situacao"] = true;
                rw3["titulo"] = record_id_titulo;
                rw3["baixa"] = 1;
                rw3["nrocomum"] = NumeroComum;
                this.dts1.corrente.Rows.Add(rw3);
            }
            // The discount line exists only when discount is positive. It is positive on the
            // parameter 24 account.
            if (desconto > 0.0)
            {
                MAX_CORRENTE+=1;
                rw3 = this.dts1.corrente.NewRow();
                rw3["empresa_id"] = this.Empresa;
                rw3["historico_id"] = 11;
                rw3["valor"] = desconto;
                rw3["data"] = this.dateTimePicker1.Value;
                rw3["status"] = true;
                rw3["caixa_id"] = -1;
                rw3["auxiliar_conta"] = Convert.ToInt64(this.drDesc[0]["campo_valor"]);
                rw3["diversos_id"] = diverso_id;
                rw3["auxiliar_centrocusto"] = 0;
                rw3["historico"] = "RECEBIMENTO SISPAG";
                rw3["hora"] = DateTime.Now.Hour.ToString("00") + ":" + DateTime.Now.Minute.ToString("00");
                rw3["nome_conta"] = this.drDesc[0]["descricao"];
                rw3["lancamento"] = DateTime.Now;
                rw3["numero"] = MAX_CORRENTE;
                rw3["tipo"] = 8;
                rw3["numero_banco"] = 0;
                rw3["cartao"] = 0;
                rw3["operacao"] = 0;
                rw3["convenio_id"] = 0;
                rw3["pedido"] = pedido;
                rw3["contra"] = false;
                rw3["situacao"] = true;
                rw3["titulo"] = record_id_titulo;
                rw3["baixa"] = 1;
                rw3["nrocomum"] = NumeroComum;
                this.dts1.corrente.Rows.Add(rw3);
            }
            // Links the group's first and last numbers both ways. Example: numbers 502 to 505 give
            // the rows (502, 505) and (505, 502). With no fee, the lines sum to zero: 101 - 100 -
            // 2 + 1 = 0.
            dataset.dts1.contrapartidaRow rw4 = this.dts1.contrapartida.NewcontrapartidaRow();
            rw4.empresa_id = this.Empresa;
            rw4.conta = NumeroComum;
            rw4.contra = MAX_CORRENTE;
            rw4.nrocomum = NumeroComum;
            this.dts1.contrapartida.Rows.Add(rw4);
            dataset.dts1.contrapartidaRow rw5 = this.dts1.contrapartida.NewcontrapartidaRow();
            rw5.empresa_id = this.Empresa;
            rw5.conta = MAX_CORRENTE;
            rw5.contra = NumeroComum;
            rw5.nrocomum = NumeroComum;
            this.dts1.contrapartida.Rows.Add(rw5);
        }
        private void grava_dados()
        {
            // Commits pending sispag edits before the statements are built.
            this.sispagBindingSource.EndEdit();
            try
            {
                List<string> scriptsql_ = new List<string>();
                // The log statements go first, so they are in the same batch as, and ahead of, the
                // updates they record.
                if (gera_log)
                {
                    scriptsql_.AddRange(this.log_.iserir_dadosGetSQL(this.dts4.titulos, true, this.Name, this.lblNomeArquivo.Text + ";" + this.label_nro_remessa.Text, "titulos"));
                    scriptsql_.AddRange(this.log_.iserir_dadosGetSQL(this.dts1.corrente, true, this.Name, this.lblNomeArquivo.Text + ";" + this.label_nro_remessa.Text, "corrente"));
                    scriptsql_.AddRange(this.log_.iserir_dadosGetSQL(dts1.contrapartida, true, this.Name, this.lblNomeArquivo.Text + ";" + this.label_nro_remessa.Text, "contrapartida"));
                    scriptsql_.AddRange(this.log_.iserir_dadosGetSQL(dts4.sispag, true, this.Name, this.lblNomeArquivo.Text + ";" + this.label_nro_remessa.Text, "sispag"));
                }
                // Throws when no ledger line was built, for example when no selected title had a
                // movement row.
                if (((DataTable)dts1.corrente).Rows.Count == 0) throw new Exception("Problemas ao atualizar dados, se o problema persistir, entre em contato com a Welnozo");

                // The update order is titles, ledger lines, contrapartida links, then sispag.
                scriptsql_.AddRange(this.sql_padrao_.UpdateTitulos(this.dts4.titulos));
                scriptsql_.AddRange(this.sql_padrao_.UpdateCorrente(dts1.corrente));
                scriptsql_.AddRange(this.sql_padrao_.UpdateContrapartida(dts1.contrapartida));
                scriptsql_.AddRange(this.sql_padrao_.UpdateSispag(this.dts4.sispag));

                // Parameter item 19 gets MAX_CORRENTE, the last number monta_corrente used.
                scriptsql_.Add("UPDATE empresa_parametro set campo_valor = " + MAX_CORRENTE.ToString() + " WHERE empresa_id = " + Empresa.ToString() + " AND item = 19");
                // Sends the whole list in a single RetornaUpdate call.
                Consulta.RetornaUpdate(scriptsql_);
                MessageBox.Show("Baixa(s) realizada(s) com sucesso !!!", "SUCESSO !!!", MessageBoxButtons.OK, MessageBoxIcon.Asterisk);
            }
            catch (Exception ex)
            {
                // Records the error with the form name and stack trace, shows it to the user, then
                // closes the form.
                sql_padrao_.relata_erros(Name, ex.Message, "grava_dados()", ex.StackTrace);
                MessageBox.Show("Problemas ao atualizar dados no banco de dados !!!\n\n" + ex.Message, "ERRO !!!", MessageBoxButtons.OK, MessageBoxIcon.Error);
                this.Close();
            }
        }
        private void pictureBox_helpControles_Click(object sender, EventArgs e)
        {
            // Opens the help form for this screen's code. The designer hides this icon.
            padrao.Ge_61_00 form_centralajuda = new padrao.Ge_61_00("Fi_20_00");
            form_centralajuda.ShowDialog();
            form_centralajuda.Close();
        }
        private void grid31_ColumnHeaderMouseClick(object sender, DataGridViewCellMouseEventArgs e)
        {
            // Sorting by a header reorders the rows, so the colors are applied again from each
            // row's own values.
            ColorirGrid();
        }
        private void grid31_CellClick(object sender, DataGridViewCellEventArgs e)
        {
           // Shows the full occurrence text of the clicked row below the grid.
           lblOcorrencia.Text = grid31.CurrentRow.Cells["ocorrencia"].Value.ToString();

            // Columns 7 and 8 are the title and nosso número buttons. The titles screen opens only
            // for a located row with a title number, and only when the menu includes that screen.
            if(e.ColumnIndex == 7 || e.ColumnIndex == 8)
            if (Convert.ToBoolean(this.grid31.CurrentRow.Cells["titulo_localizado"].Value.ToString()))
                if(!string.IsNullOrEmpty(grid31.CurrentRow.Cells["ColTitulo"].Value.ToString().Trim()))
                    if (tem_menu_titulos)
                    {
                        // Opens the titles screen already searched by this title number and
                        // colored, as a modal dialog.
                        Fi_01_00 form_titulos = new Fi_01_00();
                        form_titulos.rb_titulo.Checked = true;
                        form_titulos.txt_titulo.Text = grid31.CurrentRow.Cells["ColTitulo"].Value.ToString();
                        form_titulos.btn_pesquisar_Click(new object(), new System.EventArgs());
                        form_titulos.ColorirGrid();
                        form_titulos.ShowDialog();
                    }
        }

        private void Fi_20_00_Activated(object sender, EventArgs e)
        {

        }

        private void btnRejeitados_Click(object sender, EventArgs e)
        {
            List<int> l = new List<int>();

            for (int i = 0; i < arquivo_retorno.Rows.Count; i++)
            {
                // Picks rows with rejection codes 03, 26 or 30. cnab_400 never writes
                // codigo_ocorrencia, so only 240-column rows can match.
                if (arquivo_retorno.Rows[i]["codigo_ocorrencia"].ToString() == "03" || 
                    arquivo_retorno.Rows[i]["codigo_ocorrencia"].ToString() == "26" || 
                    arquivo_retorno.Rows[i]["codigo_ocorrencia"].ToString() == "30")
                {
                    if (!string.IsNullOrEmpty(arquivo_retorno.Rows[i]["titulo"].ToString()))
                    {
                        l.Add(Convert.ToInt32(arquivo_retorno.Rows[i]["titulo"].ToString()));
                    }
                }
            }

            if (l.Count > 0)
            {
                if (DialogResult.Yes == MessageBox.Show("Os boletos dos títulos(" + string.Join(",", l) +")" + " serão permanentemente excluídos, deseja continuar?", "Atenção!", MessageBoxButtons.YesNo, MessageBoxIcon.Question))
                {
                    List<string> wh = new List<string>();
                    // Reads each RM row as one concatenated text before the delete, so the log
                    // keeps its contents.
                    DataTable dt_del = Consulta.RetornaDataSet("SELECT record_id, titulo, CONCAT(titulo, '|', nome, '|', vencimento, '|', valor, '|', data, '|', banco, '|', cliente_id, '|', nosso_numero, '|', linha_digitavel, '|', codigo_barra_num) as dados FROM SISPAG " +
                        " WHERE tipo = 'RM' AND empresa_id = "+ Empresa.ToString() + " AND titulo in(" + string.Join(",", l) + ")").Tables[0];
                    for (int i = 0; i < dt_del.Rows.Count; i++)
                    {
                        // One log insert per deleted row, recording user, time, machine, company
                        // and the row's data, with apostrophes doubled.
                        wh.Add("INSERT INTO logs(usuario, data_hora, comando, tabela, id_tabela, maquina, empresa_id, dados_linha, formulario, campo_principal, campos_alterados) " +
                            " VALUES('"+ (Mestre.Properties.Settings.Default.SettingUsuario + "").Replace("'", "''") + "', '"+ DateTime.Now.ToString() + "', 'DELETE','SISPAG'," + dt_del.Rows[i]["record_id"]?.ToString() +", " +
                            "  '"+System.Environment.MachineName.ToString() + "', "+ Empresa +",'"+
                            dt_del.Rows[i]["dados"]?.ToString().Replace("'", "''") + "','"+this.Name+"','titulo','"+dt_del.Rows[i]["titulo"]?.ToString()+"')");
                    }
                    // Deletes the titles' shipment (RM) rows, after the log inserts in the same
                    // list.
                    wh.Add("DELETE FROM sispag WHERE tipo = 'RM' AND " +
                        "empresa_id = " + Empresa.ToString() + " AND titulo in(" + string.Join(",", l) + ")");
                    // Clears the titles' sispag flag, so a new boleto and shipment can be
                    // generated for them.
                    wh.Add("UPDATE titulos SET sispag = false WHERE empresa_id = " + Empresa.ToString() + " AND titulo in("+ string.Join(",", l) + ")");
                    long ret = Consulta.RetornaUpdate(wh);
                    // The button hides only when RetornaUpdate reports a positive result.
                    if (ret > 0)
                    {
                        MessageBox.Show("Os boletos dos títulos(" + string.Join(",", l) + ")" + " já podem ser gerados novamente o boleto e a remessa.", "Atenção!", MessageBoxButtons.OK, MessageBoxIcon.Information);
                        btnRejeitados.Visible = false;
                    }
                    else
                    {
                        MessageBox.Show("Erro ao atualizar dados!", "Atenção!", MessageBoxButtons.OK, MessageBoxIcon.Error);
                    }
                }
            }
            else
            {
                // With no rejected row that has a title, the button is hidden with a message.
                MessageBox.Show("Nenhum título localizado!", "Atenção!", MessageBoxButtons.OK, MessageBoxIcon.Information);
                btnRejeitados.Visible = false;
            }
        }
        private void grid31_Scroll(object sender, ScrollEventArgs e)
        {
            // Turns on double buffering for the grid on every scroll event.
            padrao.utilitarios.DoubleBufferedGrid((DataGridView)sender, true);
        }
        private void btnRegistrar_Click(object sender, EventArgs e)
        {
            try
            {
                // Any exception from the sispag write, including a non-numeric file number, shows
                // its message here.
                monta_grava_sispag();
                MessageBox.Show("Arquivo registrado com sucesso!", "Atenção!", MessageBoxButtons.OK, MessageBoxIcon.Information);
            }
            catch (Exception ex)
            {
                MessageBox.Show(ex.Message, "Atenção!", MessageBoxButtons.OK, MessageBoxIcon.Error);
            }
        }

        private void rectangleShape1_Click(object sender, EventArgs e)
        {

        }

        private void checkBox_selecionarTodos_CheckedChanged(object sender, EventArgs e)
        {
            CheckBox selecionarTodos = (CheckBox)sender;

            // Maroon while checked, RoyalBlue otherwise.
            selecionarTodos.ForeColor = selecionarTodos.Checked ? Color.Maroon : Color.RoyalBlue;
        }

        private void rbTitulo_CheckedChanged(object sender, EventArgs e)
        {
            // The designer wires both radio buttons to this handler. Switching raises it on each
            // of them, so the checked one turns Maroon and the other RoyalBlue.
            RadioButton opcao = (RadioButton)sender;
            opcao.ForeColor = opcao.Checked ? Color.Maroon : Color.RoyalBlue;
        }
    }
}
