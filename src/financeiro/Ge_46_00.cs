/*
 * Shows an account statement for one company, built from the corrente entries in a chosen date
 * range. The statement covers either one account, optionally narrowed to one client sub-account,
 * or a list of several accounts or clients. The Shown handler must run first: it reads the company
 * id, the interest and discount parameter rows and the account list into dts1.contas, and preloads
 * the saved default list, and every later handler uses that id or indexes dts1.contas. The list
 * lives twice, as ListaContas rows and ListContas items, and the add, delete and clear handlers
 * keep both in step with the SubConta and numeroContas fields. CarregaDados fills dts1.corrente,
 * through MontaString and Query in the several-accounts mode, relabels each row's counterpart from
 * ContraPartida, adds TOTAL rows with calcula_totais and re-sorts. The result is either painted in
 * grid32 by pintaGrid or, when relatorio is set, opened in a modal Ge_46_10 after the static
 * ge_46_00 is pointed at this form.
 */
using dataset;
using Mestre;
using Mestre.classes;
using Meus_Controles;
using padrao;
using System;
using System.Collections.Generic;
using System.Data;
using System.Drawing;
using System.Linq;
using System.Windows.Forms;

namespace financeiro
{
    public partial class Ge_46_00 : Form_pai2
    {
        /// <summary>
        /// Company id from the application settings. It is read in the Shown handler and
        /// concatenated into every query of the form, and it stays 0 until then.
        /// </summary>
        public int Empresa;
        /// <summary>
        /// Static handle to the open instance. It is assigned just before each modal Ge_63_00 or
        /// Ge_46_10 dialog is shown.
        /// </summary>
        public static Ge_46_00 ge_46_00;
        /// <summary>
        /// Both start at -123 and are replaced by campo_valor of parameter items 24 and 23 in the
        /// Shown handler. When a parameter row is missing the form closes, so the starting value
        /// only remains on a closing form. CarregaDados compares the chosen account against both to
        /// pick its query.
        /// </summary>
        public int contaDesconto = -123; public int contaJuro = -123;
        /// <summary>
        /// Count of entries added to the several-accounts list. Together with SubConta it drives
        /// the no-mixing rule in comboContasAdd_SelectedIndexChanged, and calcula_totais builds
        /// per-entry totals only while it is above zero.
        /// </summary>
        public int numeroContas = 0;
        /// <summary>
        /// Comma-joined client ids built by MontaString, taken from each entry's filho or from
        /// every record_id in dts2.diversos. Query uses it for its diversos_id IN list, and
        /// calcula_totais splits it for per-client totals.
        /// </summary>
        public string subContas;
        /// <summary>
        /// Comma-joined auxiliar ids. It starts as campo_string of parameter item 23, which
        /// CarregaPadrao turns into list entries. MontaString rebuilds it from the list before
        /// Query and btnPadrao_Click use it, and btnAdd_Click and btnLimparLista_Click empty it.
        /// </summary>
        public string auxiliares = string.Empty;
        public double debitos;
        public double creditos;
        /// <summary>
        /// Opening balance. It is reset at each load and summed from the valor column of Saldo or
        /// SaldoVarias.
        /// </summary>
        public double somaSaldo;
        /// <summary>
        /// Set by the Shown handler when parameter 23 or 24 is missing; the form then closes
        /// instead of building the list.
        /// </summary>
        public bool encerra = false;
        /// <summary>
        /// True when the several-accounts list holds client entries, or when a sub_conta account
        /// was chosen for adding. It selects the query and the sort in that mode, the TOTAL key in
        /// calcula_totais, and the no-mixing rule.
        /// </summary>
        public bool SubConta = false;
        /// <summary>
        /// Result of the duplicate check in btnAdd_Click; reset to true on each click.
        /// </summary>
        public bool prossegue = true;
        /// <summary>
        /// Recomputed for each counterpart candidate during relabelling. It is true when any line
        /// of the same nrocomum has "IMP." in complemento, and it adds the "(IMP.)" prefix to the
        /// label.
        /// </summary>
        public bool possuiImposto = false;
        /// <summary>
        /// True on the report path from button_26_Click. Loads then open Ge_46_10 instead of
        /// painting grid32, and calcula_totais adds no TOTAL rows; btnRelatorio_Click sets it back
        /// to false.
        /// </summary>
        public bool relatorio = false;

        /// <summary>
        /// sqlPadrao_ builds the update statements for the parameter table in btnPadrao_Click; sql_
        /// runs every query of the form.
        /// </summary>
        sql_padrao1 sqlPadrao_ = new sql_padrao1();
        comandos_sql sql_ = new comandos_sql();

        /// <summary>
        /// Last account search result from btnFiltro_Click; grid31 shows dsPesquisa, which receives
        /// a copy of it.
        /// </summary>
        DataTable Pesquisa = new DataTable();
        /// <summary>
        /// Raw rows of parameter items 23 and 24 before they are merged into
        /// dts3.empresa_parametro.
        /// </summary>
        DataTable Parametro = new DataTable();
        /// <summary>
        /// Rows behind the ListContas box. Each row has descricao and auxiliar, plus filho (the
        /// client id) for a sub-account entry.
        /// </summary>
        DataTable ListaContas = new DataTable();
        /// <summary>
        /// Scratch table for the client query; its rows are cleared once dts2.diversos holds the
        /// sorted copy.
        /// </summary>
        DataTable SubContas = new DataTable();
        /// <summary>
        /// Opening-balance rows of the single-account mode: one SUM row, or one per account and
        /// client pair.
        /// </summary>
        DataTable Saldo = new DataTable();
        /// <summary>
        /// Every active entry of the company in the date range. It is scanned to find each
        /// statement row's counterpart line.
        /// </summary>
        DataTable ContraPartida = new DataTable();
        /// <summary>
        /// Scratch table that receives the statement rows so they can be re-sorted through dv.
        /// </summary>
        DataTable Conta = new DataTable();
        /// <summary>
        /// Assigned only by Query; the other methods declare local tables named Extrato that hide
        /// this field.
        /// </summary>
        DataTable Extrato = new DataTable();
        /// <summary>
        /// Opening-balance rows of the several-accounts mode, grouped per account or per account
        /// and client, filled by Query.
        /// </summary>
        DataTable SaldoVarias = new DataTable();

        /// <summary>
        /// Shared view over Conta that the loads sort with; the combo handlers declare their own
        /// local dv.
        /// </summary>
        DataView dv = new DataView();

        public Ge_46_00()
        {
            InitializeComponent();
        }

        /// <summary>
        /// Runs when the form first appears. It narrows the window and loads the two parameters and
        /// the accounts. It then either closes the form, when a parameter is missing, or preloads
        /// the saved default list.
        /// </summary>
        private void Ge_46_00_Shown(object sender, EventArgs e)
        {
            // button_22_Click shrinks ClientSize to 417 wide and hides panelRelat, so the form
            // opens with only the selection side; each load widens it to 1213 again.
            button_22_Click(sender, e);
            Empresa = Mestre.Properties.Settings.Default.SettingEmpresa;
            dts3.empresa_parametro.Clear();
            // Only items 23 and 24 are fetched. The merged rows in dts3.empresa_parametro are the
            // ones btnPadrao_Click edits and sends back, so this merge must come before any save.
            Parametro.Clear(); Parametro = sql_.RetornaDataSet(" SELECT *  FROM empresa_parametro  WHERE empresa_id =" + Empresa + " AND item in (23,24) ").Tables[0]; dts3.empresa_parametro.Merge(Parametro);

            // Accounts arrive sorted by descricao. Both account combos are bound to dts1 contas,
            // and the handlers read dts1.contas.Rows[combo.SelectedIndex], which relies on the
            // bound list keeping this table order.
            DataTable ds = sql_.RetornaDataSet("Select * From contas WHERE empresa_id =" + Empresa + " Order By descricao").Tables[0];
            dts1.contas.Clear(); dts1.contas.Merge(ds);
            // Merging and then clearing the rows leaves ListaContas with the contas columns and no
            // rows. NewRow in the add methods then has descricao, auxiliar and the other columns
            // ready.
            ListaContas.Merge(ds); ListaContas.Rows.Clear();
       
          

            // Appends the auxiliar to each description so both combos show it, e.g. "CAIXA" with
            // auxiliar 10 becomes "CAIXA  - 10". List entries copied later take this longer text,
            // and btnFiltro_Click can then find an account by its number.
            for (int i = 0; i < dts1.contas.Rows.Count; i++)
            {
                dts1.contas.Rows[i]["descricao"] = dts1.contas.Rows[i]["descricao"]?.ToString() + "  - " + dts1.contas.Rows[i]["auxiliar"].ToString();
            }

            // Item 23 supplies two values. campo_valor is the interest account's auxiliar, and
            // campo_string is the saved default list of auxiliar ids that CarregaPadrao reads and
            // btnPadrao_Click rewrites.
            DataRow[] linhas1 = dts3.empresa_parametro.Select("item = 23");
            if (linhas1.Length == 0)
            {
                // Both parameters are checked before closing, so a company missing both sees two
                // messages.
                MessageBox.Show("Falta Parâmetro de conta de Juros padrão na empresa !", "Atenção...", MessageBoxButtons.OK, MessageBoxIcon.Error);
                encerra = true;
            }
            else
            {
                contaJuro = (int)linhas1[0]["campo_valor"]; auxiliares = linhas1[0]["campo_string"].ToString();
            }

            // Item 24 supplies only the discount account's auxiliar, through campo_valor.
            DataRow[] linhas2 = dts3.empresa_parametro.Select("item = 24");
            if (linhas2.Length == 0)
            {
                MessageBox.Show("Falta Parâmetro de conta de Descontos padrão na empresa !", "Atenção...", MessageBoxButtons.OK, MessageBoxIcon.Error);
                encerra = true;

            }
            else
            {
                contaDesconto = contaDesconto = (int)linhas2[0]["campo_valor"];          
            }


            // Closing from Shown ends the form before any list is built.
            if (encerra)
                Close();
            else
            {
                string[] s = new string[10];
                s = auxiliares.Split(',');
                // An empty parameter string leaves the list empty, so the buttons that act on list
                // entries start disabled.
                if(auxiliares.Length == 0)
                {
                    btnDelete.Enabled = false;
                    btnLimparLista.Enabled = false;
                    btnPadrao.Enabled = false;
                }
                else
                {
                    CarregaPadrao();                
                }
              
            }
        }

        /// <summary>
        /// Adds each account whose auxiliar appears in the comma-separated auxiliares to
        /// ListaContas and ListContas, as a plain entry with filho 0. Both sides are trimmed, so
        /// "10, 25" matches auxiliar 10 and 25. Entries follow the row order of dts1.contas, not
        /// the order in the string, and an id listed twice adds its account twice. SubConta is left
        /// as it is, and numeroContas grows by one per entry.
        /// </summary>
        private void CarregaPadrao()
        {

            string[] s = new string[10];
            s = auxiliares.Split(',');
            if(auxiliares.Length == 0)
            {
                btnDelete.Enabled = false;
                btnLimparLista.Enabled = false;
                btnPadrao.Enabled = false;
            }
            // dts1.contas already carries the "  - auxiliar" suffix here, so the descricao copied
            // into the list shows the number too.
            for (int i = 0; i < dts1.contas.Rows.Count; i++)
            {               
                for (int j = 0; j < s.Count(); j++)
                {
                    if (dts1.contas.Rows[i]["auxiliar"].ToString().Trim() == s[j].ToString().Trim())
                    {
                        DataRow dr = ListaContas.NewRow();
                        dr["descricao"] = dts1.contas.Rows[i]["descricao"].ToString().Trim();
                        dr["auxiliar"] = dts1.contas.Rows[i]["auxiliar"].ToString();
                        dr["filho"] = 0;
                        ListaContas.Rows.Add(dr);
                        // The list box shows the trimmed text, which btnDelete_Click later matches
                        // against the trimmed descricao of the rows.
                        ListContas.Items.Add(dts1.contas.Rows[i]["descricao"].ToString().Trim());
                        numeroContas++;
                    }
                }
            }
        }

        /// <summary>
        /// Refreshes the single-account sub-account picker. An account flagged sub_conta loads the
        /// company's clients (diversos rows linked through empresa_clientes) into dts2.diversos,
        /// which feeds both sub-account combos. Any other account disables the picker and clears
        /// its choice.
        /// </summary>
        private void combo_conta_SelectedIndexChanged(object sender, EventArgs e)
        {
            DataView dv = new DataView();
            // SelectedIndex is -1 when the combo has no selection; returning here avoids indexing
            // row -1.
            if (combo_conta.SelectedIndex == -1)
                return;
            if ((bool)dts1.contas.Rows[combo_conta.SelectedIndex]["sub_conta"] == true)
            {
                SubContas.Clear();
                SubContas = sql_.RetornaDataSet("SELECT DISTINCT d.* FROM diversos d, empresa_clientes ec WHERE ec.empresa_id = " + Empresa + " AND d.record_id = ec.cliente_id ORDER BY d.nome").Tables[0];
                // The view sorts the clients by nome, and ToTable copies them in that order, so
                // the combos list clients alphabetically. SubContas is then cleared, since dts2
                // holds the copy.
                dv = SubContas.DefaultView;
                dv.Sort = "nome Asc";
                dts2.diversos.Merge(dv.ToTable());
                SubContas.Clear(); 
                button_21.Enabled = true;
                combo_sub_conta.Enabled = true;
                combo_sub_conta.Focus();
            }
            else
            {
                combo_sub_conta.Enabled = false;
                combo_sub_conta.SelectedIndex = -1;
                button_21.Enabled = false;
            }

        }

        /// <summary>
        /// Keeps the several-accounts list of one kind. While the list has entries, choosing an
        /// account of the other kind disables btnAdd with a message. For example, with two plain
        /// entries (SubConta false, numeroContas 2), choosing a sub_conta account shows the
        /// message, and adding stays blocked until the list is emptied or a plain account is chosen
        /// again. An allowed choice sets SubConta to the account's kind before anything is added.
        /// </summary>
        private void comboContasAdd_SelectedIndexChanged(object sender, EventArgs e)
        {

            DataView dv = new DataView();
            if ((bool)dts1.contas.Rows[comboContasAdd.SelectedIndex]["sub_conta"] == true)
            {
                if(SubConta == false && numeroContas > 0)                
                {
                    btnAdd.Enabled = false;
                    MessageBox.Show("Não é possível mesclar contas com sub-contas e contas sem sub-contas !", "Atenção...", MessageBoxButtons.OK, MessageBoxIcon.Information);
                }
                else
                {
                    // This query orders by record_id, but the view below re-sorts by nome, so dts2
                    // gets the same order as in combo_conta_SelectedIndexChanged.
                    SubContas = sql_.RetornaDataSet("SELECT DISTINCT d.* FROM diversos d, empresa_clientes ec WHERE ec.empresa_id = " + Empresa + " AND d.record_id = ec.cliente_id ORDER BY d.record_id").Tables[0];
                    dv = SubContas.DefaultView;
                    dv.Sort = "nome Asc";
                    dts2.diversos.Merge(dv.ToTable());
                    SubContas.Clear();
                    button_23.Enabled = true;
                    comboSubContasAdd.Enabled = true;
                    combo_sub_conta.Enabled = true;
                    button_21.Enabled = true;
                    ckTodas.Enabled = true;
                    // SubConta becomes true here, before the first entry exists. ckTodas_Click
                    // then sets the add controls to match the checkbox's current state.
                    SubConta = true;
                    btnAdd.Enabled = true;
                    ckTodas_Click(sender, e);
                
                }
            }
            else
            {
                if (SubConta == true && numeroContas > 0)
                {
                    btnAdd.Enabled = false;
                    MessageBox.Show("Não é possível mesclar contas com sub-contas com contas sem sub-contas !", "Atenção...", MessageBoxButtons.OK, MessageBoxIcon.Information);
                }
                else
                {
                    // Unchecking ckTodas and running its handler re-enables btnAdd and the clear
                    // button; the sub-account combo is then disabled again for a plain account.
                    ckTodas.Enabled = false;
                    ckTodas.Checked = false;
                    ckTodas_Click(sender, e);
                    SubConta = false;
                    comboSubContasAdd.Enabled = false;
                    comboSubContasAdd.SelectedIndex = -1;
                    btnAdd.Enabled = true;
                }

            }
        }

        /// <summary>
        /// The checkbox means every client of the chosen account. While it is checked, picking a
        /// client, adding and clearing are disabled, because MontaString then ignores the list and
        /// takes every record_id in dts2.diversos.
        /// </summary>
        private void ckTodas_Click(object sender, EventArgs e)
        {
            if(ckTodas.Checked == true)
            {
                comboSubContasAdd.Enabled = false;
                button_23.Enabled = false;
                btnAdd.Enabled = false;
                btnLimparLista.Enabled = false;
            }
            else
            {
                comboSubContasAdd.Enabled = true;
                button_23.Enabled = true;
                btnAdd.Enabled = true;
                btnLimparLista.Enabled = true;
            }
        }

        /// <summary>
        /// Removes the selected entry. ListaContas rows are matched by their trimmed descricao
        /// against the trimmed list-box text, and the list box drops only the selected item. With
        /// nothing selected, SelectedItem is null, ToString throws, and the catch shows the prompt
        /// to select an account.
        /// </summary>
        private void btnDelete_Click(object sender, EventArgs e)
        {
            try
            {
                string c = ListContas.SelectedItem.ToString().Trim();
             
                for (int i = 0; i < ListaContas.Rows.Count; i++)
                {
                    if (ListaContas.Rows[i].RowState == System.Data.DataRowState.Deleted)
                        continue;
                    if (ListaContas.Rows[i]["descricao"].ToString().Trim() == c)
                    {
                        ListaContas.Rows[i].Delete();                       
                    }
                }

                ListContas.Items.Remove(ListContas.SelectedItem);

                // When the list empties, the form returns to its starting state. No kind is fixed,
                // the account combo that a client entry locked is usable again, and saving a
                // default is off for an empty list.
                if (ListContas.Items.Count == 0)
                {
                    btnDelete.Enabled = false; SubConta = false;
                    numeroContas = 0; comboContasAdd.Enabled = true;
                    btnPadrao.Enabled = false;
                    btnLimparLista.Enabled = false;
                }
            }
            catch
            {
                MessageBox.Show("Selecione a conta para deletar na lista abaixo !", "Atenção...", MessageBoxButtons.OK, MessageBoxIcon.Information); return;
            }
        }

        /// <summary>
        /// Adds the account in comboContasAdd to the list, with the account's sub_conta flag
        /// choosing the kind. A plain account is refused when a live row has the same auxiliar. A
        /// client entry is refused when a live row has the same filho, so one client appears once
        /// even under different accounts. auxiliares is emptied first and is rebuilt later by
        /// MontaString.
        /// </summary>
        private void btnAdd_Click(object sender, EventArgs e)
        {
            auxiliares = "";
            prossegue = true;

            if ((bool)dts1.contas.Rows[comboContasAdd.SelectedIndex]["sub_conta"] == false)
            {
                for (int i = 0; i < ListaContas.Rows.Count; i++)
                {
                    if (ListaContas.Rows[i].RowState == System.Data.DataRowState.Deleted)
                        continue;
                    if (ListaContas.Rows[i]["auxiliar"].ToString().Trim() == comboContasAdd.SelectedValue.ToString().Trim())
                    {
                        prossegue = false;
                    }
                }
                if (prossegue)
                {
                    // A plain entry leaves filho unset, and its descricao keeps the combo text
                    // with the "  - auxiliar" suffix, e.g. "CAIXA  - 10".
                    DataRow dr = ListaContas.NewRow();
                    dr["descricao"] = comboContasAdd.Text;
                    dr["auxiliar"] = comboContasAdd.SelectedValue;
                    ListaContas.Rows.Add(dr);
                    ListContas.Items.Add(comboContasAdd.Text.Trim());

                    numeroContas++; SubConta = false;
                    btnDelete.Enabled = true; btnPadrao.Enabled = true; btnLimparLista.Enabled = true;
                }
                else
                {
                    MessageBox.Show("Conta já inserida !", "Atenção...", MessageBoxButtons.OK, MessageBoxIcon.Information);
                    return;
                }
            }
            else
            {
                for (int i = 0; i < ListaContas.Rows.Count; i++)
                {
                    if (ListaContas.Rows[i].RowState == System.Data.DataRowState.Deleted)
                        continue;
                    if (ListaContas.Rows[i]["filho"].ToString().Trim() == comboSubContasAdd.SelectedValue.ToString().Trim())
                    {
                        prossegue = false;
                    }
                }

                if (prossegue)
                {
                    DataRow dr = ListaContas.NewRow();
                    // A client entry joins both texts, e.g. "CAIXA  - 10  - CLIENTE A". It stores
                    // the client id in filho, which calcula_totais and MontaString read for this
                    // kind of list.
                    dr["descricao"] = comboContasAdd.Text.Trim() + "  - " + comboSubContasAdd.Text.Trim();
                    dr["auxiliar"] = comboContasAdd.SelectedValue;
                    dr["filho"] = comboSubContasAdd.SelectedValue;
                    ListaContas.Rows.Add(dr);
                    ListContas.Items.Add(comboContasAdd.Text.Trim() + "  - " + comboSubContasAdd.Text);

                    // After a client entry, the account combo and its search button are locked, so
                    // every client entry shares one account. Saving a default is disabled, since
                    // the string kept in parameter 23 holds auxiliar ids only.
                    comboContasAdd.Enabled = false;
                    btnPContas.Enabled = false;
                    numeroContas++; SubConta = true;
                    btnDelete.Enabled = true; btnPadrao.Enabled = false; btnLimparLista.Enabled = true;
                }
                else
                {
                    MessageBox.Show("Conta já inserida !", "Atenção...", MessageBoxButtons.OK, MessageBoxIcon.Information);
                    return;
                }
            }

        }

        /// <summary>
        /// After the user confirms, empties both list forms and resets auxiliares, SubConta and
        /// numeroContas, leaving the form as before any entry. The saved default in parameter 23
        /// stays as it was until btnPadrao_Click writes again.
        /// </summary>
        private void btnLimparLista_Click(object sender, EventArgs e)
        {
            if (DialogResult.Yes == MessageBox.Show("Deseja limpar a lista ?", "Atenção...", MessageBoxButtons.YesNo, MessageBoxIcon.Information))
            {
                // Clear empties ListaContas completely, including rows pending deletion.
                ListaContas.Clear();
                auxiliares = "";
                ListContas.Items.Clear(); btnLimparLista.Enabled = false;
                btnPadrao.Enabled = false;
                SubConta = false;
                btnDelete.Enabled = false;
                numeroContas = 0; comboContasAdd.Enabled = true;
            }
        }

        /// <summary>
        /// Rebuilds auxiliares and subContas from the list, for Query and btnPadrao_Click. A plain
        /// list joins each row's auxiliar, e.g. rows 10 and 25 give "10,25" with subContas empty. A
        /// client list without ckTodas joins both columns in step, e.g. clients 7 and 9 under
        /// account 10 give "10,10" and "7,9". With ckTodas, auxiliares is only the combo's account
        /// and subContas lists every record_id in dts2.diversos.
        /// </summary>
        private void MontaString()
        {
            auxiliares = ""; subContas = "";

            // SubConta, not the account now in the combo, picks the form of the strings, because
            // the list's kind is fixed once it has entries.
            if (SubConta == false)
            {
                for (int i = 0; i < ListaContas.Rows.Count; i++)
                {
                    if (auxiliares.Length == 0)
                    {
                        auxiliares = ListaContas.Rows[i]["auxiliar"].ToString();
                    }
                    else
                    {
                        auxiliares = auxiliares + "," + ListaContas.Rows[i]["auxiliar"].ToString();
                    }
                }
            }
            else
            {
                for (int i = 0; i < ListaContas.Rows.Count; i++)
                {
                    if (ckTodas.Checked == false)
                    {
                        if (auxiliares.Length == 0)
                        {
                            auxiliares = ListaContas.Rows[i]["auxiliar"].ToString();
                        }
                        else
                        {
                            auxiliares = auxiliares + "," + ListaContas.Rows[i]["auxiliar"].ToString();
                        }
                        if (subContas.Length == 0)
                        {
                            subContas = ListaContas.Rows[i]["filho"].ToString();
                        }
                        else
                        {
                            subContas = subContas + "," + ListaContas.Rows[i]["filho"].ToString();
                        }
                    }
                }

                // This replaces whatever the loop built, but with ckTodas checked the loop adds
                // nothing.
                if (ckTodas.Checked == true)
                {
                    auxiliares = comboContasAdd.SelectedValue.ToString();
                    for (int i = 0; i < dts2.diversos.Rows.Count; i++)
                    {
                        if (subContas.Length == 0)
                        {
                            subContas = dts2.diversos.Rows[i]["record_id"].ToString();
                        }
                        else
                        {
                            subContas = subContas + "," + dts2.diversos.Rows[i]["record_id"].ToString();
                        }
                    }
                }
            }

        }


        /// <summary>
        /// Saves the plain list as the company default. MontaString fills auxiliares, the item-23
        /// row in dts3.empresa_parametro takes it as campo_string, UpdateEmpresaParametro turns the
        /// table into SQL statements, and RetornaUpdate runs them. A positive return is reported as
        /// success and anything else as an error. auxiliares is rebuilt before the question is
        /// asked, so it changes even when the user answers No.
        /// </summary>
        private void btnPadrao_Click(object sender, EventArgs e)
        {
            if (ListContas.Items.Count > 0)
            {
                MontaString();
                if (DialogResult.Yes == MessageBox.Show("Deseja salvar estas contas como padrões ?", "Atenção...", MessageBoxButtons.YesNo, MessageBoxIcon.Information))
                {

                    // Only the item-23 row is edited; the item-24 row is passed along unchanged.
                    for (int i = 0; i < dts3.empresa_parametro.Rows.Count; i++)
                    {
                        if ((int)dts3.empresa_parametro.Rows[i]["item"] == 23)
                        {
                            dts3.empresa_parametro.Rows[i]["campo_string"] = auxiliares;
                        }
                    }

                    List<string> SQL = new List<string>();
                    SQL.AddRange(sqlPadrao_.UpdateEmpresaParametro(dts3.empresa_parametro));

                    long ret = sql_.RetornaUpdate(SQL);

                    if (ret > 0)
                    {
                        MessageBox.Show("Banco de dados atualizado com sucesso !", "Atenção...", MessageBoxButtons.OK, MessageBoxIcon.Information);
                    }
                    else
                    {
                        MessageBox.Show("Erro ao salvar dados", "Atenção!", MessageBoxButtons.OK, MessageBoxIcon.Information);
                    }
                }
            }
        }

        /// <summary>
        /// Switches to single-account mode. The two panels share one location, so only one is
        /// visible, and the active button is raised to y 45 while the other sits at 61.
        /// </summary>
        private void btnUmaConta_Click(object sender, EventArgs e)
        {
            painelConta.Visible = true;
            painelVarias.Visible = false;
            btnUmaConta.Location = new Point(12, 45);
            btnVariasContas.Location = new Point(123, 61);
        }

        /// <summary>
        /// Switches to several-accounts mode. Calling comboContasAdd_SelectedIndexChanged syncs the
        /// sub-account controls and the no-mixing rule with the account already shown in the add
        /// combo.
        /// </summary>
        private void btnVariasContas_Click(object sender, EventArgs e)
        {
            
            painelConta.Visible = false;
            painelVarias.Visible = true;
            btnUmaConta.Location = new Point(12, 61);
            btnVariasContas.Location = new Point(123, 45);
            comboContasAdd_SelectedIndexChanged(sender,e);

        }

        /// <summary>
        /// Shows the search panel over the selection side. dsPesquisa starts without columns, so
        /// its first Merge brings the contas schema, and grid31's fixed columns bind descricao and
        /// auxiliar.
        /// </summary>
        private void btnPesquisaConta_Click(object sender, EventArgs e)
        {
            panelPesquisa.Visible = true;
            dsPesquisa.Merge(dts1.contas);
            Pesquisa.Merge(dts1.contas);
            txtConta.Focus();
        }

        /// <summary>
        /// Opens Ge_63_00 modally with the form's name as argument. When the dialog leaves a
        /// drRetorno row, its record_id is set on both sub-account combos, which match it against
        /// diversos.record_id.
        /// </summary>
        private void button_21_Click(object sender, EventArgs e)
        {
            ge_46_00 = this;
            Ge_63_00 b = new Ge_63_00("Ge_46_00");
            b.ShowDialog();

            if (b.drRetorno != null)
            {
                combo_sub_conta.SelectedValue = b.drRetorno["record_id"];
                comboSubContasAdd.SelectedValue = b.drRetorno["record_id"];
            }
        }

        /// <summary>
        /// Search button of the several-accounts panel, with the same steps as
        /// btnPesquisaConta_Click. grid31_DoubleClick sets both account combos either way.
        /// </summary>
        private void btnPContas_Click(object sender, EventArgs e)
        {
            panelPesquisa.Visible = true;
            dsPesquisa.Merge(dts1.contas);
            Pesquisa.Merge(dts1.contas);
            txtConta.Focus();
        }

        /// <summary>
        /// Client search of the several-accounts panel, with the same steps as button_21_Click;
        /// both client combos receive the choice.
        /// </summary>
        private void button_23_Click(object sender, EventArgs e)
        {
            ge_46_00 = this;
            Ge_63_00 b = new Ge_63_00("Ge_46_00");
            b.ShowDialog();

            if (b.drRetorno != null)
            {
                combo_sub_conta.SelectedValue = b.drRetorno["record_id"];
                comboSubContasAdd.SelectedValue = b.drRetorno["record_id"];
            }
        }

        /// <summary>
        /// Narrows dsPesquisa to accounts whose descricao contains the typed text. String.Contains
        /// is case-sensitive, and txtConta upper-cases what is typed. Because descricao ends in "
        /// - auxiliar", typing 10 also finds account 10. When nothing matches, CopyToDataTable
        /// throws on the empty sequence, and the catch restores the full list with a message.
        /// </summary>
        private void btnFiltro_Click(object sender, EventArgs e)
        {

            try
            {
                dsPesquisa.Merge(dts1.contas);

                var query1 = from p in dsPesquisa.AsEnumerable()
                             where p.Field<string>("descricao").Contains(txtConta.Text.Trim())
                             select p;

                // Pesquisa is replaced by the filtered copy. dsPesquisa is then emptied and
                // refilled from it, so the grid shows only the matches.
                Pesquisa = query1.CopyToDataTable<DataRow>();

                dsPesquisa.Clear();
                dsPesquisa.Merge(Pesquisa);

            }
            catch
            {
                dsPesquisa.Clear();
                MessageBox.Show("Nenhum registro encontrado !", "Atenção...", MessageBoxButtons.OK, MessageBoxIcon.Information);
                dsPesquisa.Merge(dts1.contas);
            }
        }

        /// <summary>
        /// Leaving a non-blank search box runs the filter.
        /// </summary>
        private void txtConta_Validating(object sender, System.ComponentModel.CancelEventArgs e)
        {
            if (txtConta.Text.Trim().Length > 0)
            {
                btnFiltro_Click(sender, e);
            }
        }

        /// <summary>
        /// Pressing Enter runs the filter without leaving the box.
        /// </summary>
        private void txtConta_PreviewKeyDown(object sender, PreviewKeyDownEventArgs e)
        {
            if (e.KeyCode == System.Windows.Forms.Keys.Return || e.KeyCode == System.Windows.Forms.Keys.Return)
            {
                btnFiltro_Click(sender, e);
            }
        }

        /// <summary>
        /// Puts the double-clicked account into both account combos and closes the search. The
        /// explicit handler call refreshes the sub-account controls even when the selected index
        /// did not change and SelectedIndexChanged did not fire.
        /// </summary>
        private void grid31_DoubleClick(object sender, EventArgs e)
        {
            if (grid31.RowCount > 0)
            {
                combo_conta.SelectedValue = grid31.Rows[grid31.CurrentRow.Index].Cells["auxiliar"].Value;
                comboContasAdd.SelectedValue = grid31.Rows[grid31.CurrentRow.Index].Cells["auxiliar"].Value;
                panelPesquisa.Visible = false;
                combo_conta_SelectedIndexChanged(sender, e);
            }
        }

        /// <summary>
        /// Shows the statement in grid32. With relatorio false, CarregaDados paints the grid and
        /// adds TOTAL rows instead of opening the report dialog.
        /// </summary>
        private void btnRelatorio_Click(object sender, EventArgs e)
        {
            relatorio = false;
            panelRelat.Visible = true;
            CarregaDados();
        }

        /// <summary>
        /// Builds the statement in the same sequence as CarregaDados: opening balance, statement
        /// query, counterpart relabelling, TOTAL rows, date sort, then grid32 or the Ge_46_10
        /// dialog.
        /// </summary>
        private void CarregaDadosGeral()
        {
            somaSaldo = 0;
            // Dates go into the SQL text as quoted day/month/year literals without zero padding,
            // so the range relies on the database reading them day first.
            string dataInicial = "'" + dateInicial.Value.Day.ToString() + "/" + dateInicial.Value.Month.ToString() + "/" + dateInicial.Value.Year.ToString() + "'";
            string dataFinal = "'" + dateFinal.Value.Day.ToString() + "/" + dateFinal.Value.Month.ToString() + "/" + dateFinal.Value.Year.ToString() + "'";

            // The panel toggles keep one of painelConta and painelVarias visible, and the visible
            // one chooses single-account or several-accounts mode.
            if (painelConta.Visible == true)
            {
                Saldo.Clear();

                // With "Saldo Anterior" checked, the opening balance is the SUM of valor of active
                // entries dated before the start. For a sub_conta account it is narrowed to the
                // client chosen in combo_sub_conta.
                if (ckSaldo.Checked == true)
                {
                    if ((bool)dts1.contas.Rows[combo_conta.SelectedIndex]["sub_conta"] == false)
                    {
                        // With no earlier entries, the SUM row still comes back, holding null. The
                        // double cast below then throws inside the try, and somaSaldo stays 0.
                        Saldo = sql_.RetornaDataSet("SELECT SUM (c.valor) AS valor  From corrente c WHERE  empresa_id = " + Empresa + " AND auxiliar_conta = " + Convert.ToInt64(combo_conta.SelectedValue).ToString() + " AND data < " + dataInicial + " AND situacao = true").Tables[0];
                    }
                    else
                    {
                        Saldo = sql_.RetornaDataSet("SELECT SUM (c.valor) AS valor, auxiliar_conta, diversos_id  FROM corrente c  WHERE  empresa_id = " + Empresa + " AND auxiliar_conta = " + Convert.ToInt64(combo_conta.SelectedValue).ToString() + " AND diversos_id =" + Convert.ToInt64(combo_sub_conta.SelectedValue).ToString() + " AND data <" + dataInicial + " AND situacao = true  GROUP BY auxiliar_conta, diversos_id ").Tables[0];
                    }
                }
                // Interest and discount accounts are checked first, so such an account takes this
                // branch even when it is flagged sub_conta.
                if (Convert.ToInt64(combo_conta.SelectedValue) == contaDesconto || Convert.ToInt64(combo_conta.SelectedValue) == contaJuro)
                {
                    // dts1.corrente is emptied before the merge so rows of an earlier load don't
                    // remain.
                    dts1.corrente.Clear();
                    DataTable Extrato = sql_.RetornaDataSet(" SELECT DISTINCT  c.record_id,c.nrocomum,tb.descricao,c.nome_conta AS conta,c1.data,c1.complemento,c1.historico_id,  c1.nome_conta,c1.auxiliar_conta,c.valor,c.baixa  From corrente c,corrente c1,tabelasitens tb  Where  c.empresa_id = " + Empresa + " AND  c.auxiliar_conta =" + Convert.ToInt64(combo_conta.SelectedValue).ToString() + " AND  c.situacao = true AND c.data BETWEEN " + dataInicial + " AND " + dataFinal + " AND  c1.empresa_id = c.empresa_id AND  c1.nrocomum = c.nrocomum AND  c1.situacao = true AND  c1.titulo = c.titulo AND  c1.historico_id = c.historico_id AND  tb.tabela_id = 31 AND  tb.item = c1.historico_id  ORDER BY c1.data ").Tables[0];
                    dts1.corrente.Merge(Extrato);

                }
                else if ((bool)dts1.contas.Rows[combo_conta.SelectedIndex]["sub_conta"] == false)
                {
                    // A plain account lists its active entries in the range, with the historico
                    // text taken from tabelasitens. record_id is renamed id, which the relabelling
                    // and grid32_CellContentClick read.
                    DataTable Extrato = sql_.RetornaDataSet("SELECT DISTINCT tb.descricao,c.nome_conta ,c.valor,c.complemento,c.data,c.baixa,c.nrocomum,c.record_id AS id,c.contra  From corrente c,tabelasitens tb  Where c.empresa_id = " + Empresa + " AND c.auxiliar_conta =  " + Convert.ToInt64(combo_conta.SelectedValue).ToString() + " AND c.situacao = true  AND c.data BETWEEN " + dataInicial + " AND " + dataFinal + " AND tb.tabela_id = 31 AND tb.item = c.historico_id").Tables[0];
                    dts1.corrente.Clear();
                    dts1.corrente.Merge(Extrato);

                    ContraPartida.Clear();
                    // ContraPartida holds every active entry of the company in the range, in
                    // nrocomum order. It is scanned below for each statement row's counterpart
                    // line.
                    ContraPartida = sql_.RetornaDataSet("SELECT tb.descricao,c.nome_conta ,c.valor,c.complemento,c.data,c.nrocomum, c.record_id AS id,c.contra,c.historico_id From corrente c,tabelasitens tb  Where c.empresa_id =  " + Empresa + " AND c.situacao = true  AND c.data BETWEEN " + dataInicial + " AND " + dataFinal + " AND tb.tabela_id = 31  AND tb.item = c.historico_id  order by c.nrocomum ").Tables[0];
                }
                else if ((bool)dts1.contas.Rows[combo_conta.SelectedIndex]["sub_conta"] == true)
                {
                    // Client rows pair each of the account's lines c with every line c1 of the
                    // same nrocomum and opposite contra. valor is signed by historico_id, as in
                    // Query, while valorsem_imposto keeps the raw c.valor for the replacement
                    // below.
                    DataTable Extrato = sql_.RetornaDataSet(" SELECT c.record_id AS id,c.nrocomum,tb.descricao,c.nome_conta AS conta,c.data,c1.complemento,c1.historico_id,c1.nome_conta,  c1.auxiliar_conta,c1.valor AS valor_contra,c.valor AS valorsem_imposto,c.nrocomum,c.valor AS saldoInicial,  CASE WHEN  c.historico_id in (3,8,10,11,12,5,17) AND c.contra = false THEN  c.valor   WHEN c.historico_id in (3,8,10,11,12,5,17) AND c.contra = true THEN -c1.valor   WHEN  c.historico_id in (2) AND c.contra = false THEN  c.valor   WHEN c.historico_id in (2) AND c.contra = true THEN c1.valor   WHEN c.historico_id in (6,1,23,24) AND c.contra = false THEN - c1.valor  WHEN c.historico_id in (6,1,23,24) AND c.contra = true THEN c.valor END AS valor  FROM corrente c, corrente c1, tabelasitens tb  WHERE c.empresa_id =" + Empresa + " AND c1.empresa_id =c.empresa_id  AND c.auxiliar_conta =  " + Convert.ToInt64(combo_conta.SelectedValue).ToString() + " AND c.diversos_id =" + Convert.ToInt64(combo_sub_conta.SelectedValue).ToString() + " AND c.data Between " + dataInicial + " AND  " + dataFinal + " AND c1.nrocomum = c.nrocomum  AND c1.contra != c.contra  AND tb.tabela_id = 31    AND tb.item = c1.historico_id AND c.situacao = true  AND c1.situacao = true  ORDER BY c.data ").Tables[0]; dts1.corrente.Clear();
                    dts1.corrente.Merge(Extrato);

                    ContraPartida.Clear();
                    ContraPartida = sql_.RetornaDataSet("SELECT tb.descricao,c.nome_conta ,c.valor,c.complemento,c.data,c.nrocomum, c.record_id,c.contra,c.historico_id From corrente c,tabelasitens tb  Where c.empresa_id =  " + Empresa + " AND c.situacao = true  AND c.data BETWEEN " + dataInicial + " AND " + dataFinal + " AND tb.tabela_id = 31  AND tb.item = c.historico_id  order by c.nrocomum ").Tables[0];
                }


                // Every balance row is summed, since the client balance query groups by account
                // and client.
                if (Saldo.Rows.Count > 0)
                {
                    try
                    {
                        for (int i = 0; i < Saldo.Rows.Count; i++)
                        {
                            somaSaldo += (double)Saldo.Rows[i]["valor"];
                        }
                    }
                    catch { }
                }

                // Plain-account relabelling: nome_conta, shown as Contrapartida, is replaced by
                // the name of the line on the other side of the same entry.
                if ((bool)dts1.contas.Rows[combo_conta.SelectedIndex]["sub_conta"] == false)
                {
                    for (int a = 0; a < dts1.corrente.Rows.Count; a++)
                    {
                        // Rows whose historico text is COMPRA look up a counterpart for baixa 0 or
                        // 1 and also copy its complemento. Other rows look one up only for baixa
                        // 1.
                        if (dts1.corrente.Rows[a]["descricao"].ToString().Trim() != "COMPRA")
                        {
                            if ((Int16)dts1.corrente.Rows[a]["baixa"] == 1)
                            {
                                for (int i = 0; i < ContraPartida.Rows.Count; i++)
                                {
                                    possuiImposto = false;
                                    if (dts1.corrente.Rows[a]["nrocomum"].ToString().Trim() == ContraPartida.Rows[i]["nrocomum"].ToString().Trim())
                                    {
                                        for (int k = 0; k < ContraPartida.Rows.Count; k++)
                                        {
                                            if (dts1.corrente.Rows[a]["nrocomum"].ToString().Trim() == ContraPartida.Rows[k]["nrocomum"].ToString().Trim())
                                            {
                                                if (dts1.corrente.Rows[a]["nrocomum"].ToString().Trim() == ContraPartida.Rows[k]["nrocomum"].ToString().Trim())
                                                {
                                                    if (ContraPartida.Rows[k]["complemento"].ToString().Contains("IMP."))
                                                    {
                                                        possuiImposto = true;
                                                    }
                                                }
                                            }
                                        }
                                        if (dts1.corrente.Rows[a]["id"].ToString().Trim() != ContraPartida.Rows[i]["id"].ToString().Trim())
                                        {
                                            if (dts1.corrente.Rows[a]["contra"].ToString().Trim() != ContraPartida.Rows[i]["contra"].ToString().Trim())
                                            {
                                                if ((int)ContraPartida.Rows[i]["historico_id"] != 10 && (int)ContraPartida.Rows[i]["historico_id"] != 11)
                                                {
                                                    if (!ContraPartida.Rows[i]["complemento"].ToString().Contains("IMP."))
                                                        if (!possuiImposto)
                                                            dts1.corrente.Rows[a]["nome_conta"] = ContraPartida.Rows[i]["nome_conta"];
                                                        else dts1.corrente.Rows[a]["nome_conta"] = "(IMP.)" + ContraPartida.Rows[i]["nome_conta"]?.ToString();
                                                }
                                            }
                                        }
                                    }

                                }
                            }
                            else
                            {
                                // A statement row with any other baixa value gets no counterpart
                                // lookup and is labelled DIVERSOS.
                                dts1.corrente.Rows[a]["nome_conta"] = "DIVERSOS";
                            }
                        }
                        else
                        {
                            if (((Int16)dts1.corrente.Rows[a]["baixa"] == 1) || ((Int16)dts1.corrente.Rows[a]["baixa"] == 0))
                            {
                                for (int i = 0; i < ContraPartida.Rows.Count; i++)
                                {
                                    possuiImposto = false;
                                    if (dts1.corrente.Rows[a]["nrocomum"].ToString().Trim() == ContraPartida.Rows[i]["nrocomum"].ToString().Trim())
                                    {
                                        for (int k = 0; k < ContraPartida.Rows.Count; k++)
                                        {
                                            if (dts1.corrente.Rows[a]["nrocomum"].ToString().Trim() == ContraPartida.Rows[k]["nrocomum"].ToString().Trim())
                                            {
                                                if (dts1.corrente.Rows[a]["nrocomum"].ToString().Trim() == ContraPartida.Rows[k]["nrocomum"].ToString().Trim())
                                                {
                                                    if (ContraPartida.Rows[k]["complemento"].ToString().Contains("IMP."))
                                                    {
                                                        possuiImposto = true;
                                                    }
                                                }
                                            }
                                        }
                                        if (dts1.corrente.Rows[a]["id"].ToString().Trim() != ContraPartida.Rows[i]["id"].ToString().Trim())
                                        {
                                            if (dts1.corrente.Rows[a]["contra"].ToString().Trim() != ContraPartida.Rows[i]["contra"].ToString().Trim())
                                            {
                                                if ((int)ContraPartida.Rows[i]["historico_id"] != 10 && (int)ContraPartida.Rows[i]["historico_id"] != 11)
                                                {
                                                    if (!ContraPartida.Rows[i]["complemento"].ToString().Contains("IMP."))
                                                        if (!possuiImposto)
                                                        {
                                                            dts1.corrente.Rows[a]["nome_conta"] = ContraPartida.Rows[i]["nome_conta"];
                                                            dts1.corrente.Rows[a]["complemento"] = ContraPartida.Rows[i]["complemento"];
                                                        }
                                                        else dts1.corrente.Rows[a]["nome_conta"] = "(IMP.)" + ContraPartida.Rows[i]["nome_conta"]?.ToString();
                                                }
                                            }
                                        }
                                    }
                                }
                            }
                            else
                            {
                                dts1.corrente.Rows[a]["nome_conta"] = "DIVERSOS";
                            }
                        }
                    }
                }
                else
                {
                    // Client rows keep the signed CASE value unless the entry holds a line with
                    // "IMP" in complemento or the row's own complemento has "IMP.". In either case
                    // valor goes back to valorsem_imposto, the raw c.valor; e.g. a CASE value of
                    // -95 with c.valor 100 becomes 100.
                    for (int i = 0; i < dts1.corrente.Rows.Count; i++)
                    {
                        for (int c = 0; c < ContraPartida.Rows.Count; c++)
                        {
                            if (dts1.corrente.Rows[i]["nrocomum"].ToString().Trim() == ContraPartida.Rows[c]["nrocomum"].ToString().Trim())
                            {
                                if (ContraPartida.Rows[c]["complemento"].ToString().Contains("IMP"))
                                {
                                    dts1.corrente.Rows[i]["valor"] = dts1.corrente.Rows[i]["valorsem_imposto"];
                                }
                            }
                        }

                        if (dts1.corrente.Rows[i]["complemento"].ToString().Contains("IMP."))
                        {
                            dts1.corrente.Rows[i]["valor"] = dts1.corrente.Rows[i]["valorsem_imposto"];
                        }
                    }
                }

                // Sorting works by copy. The rows go to Conta, dts1.corrente is emptied but keeps
                // its columns, and the date-sorted view is turned into a table and merged back, so
                // the bound grid shows date order.
                Conta.Clear();
                Conta.Merge(dts1.corrente);
                dts1.corrente.Rows.Clear();
                dv = Conta.DefaultView;
                dv.Sort = "data ASC";
                dts1.corrente.Merge(dv.ToTable());

                if (dts1.corrente.Rows.Count > 0)
                {
                    if (relatorio)
                    {
                        ge_46_00 = this;
                        Ge_46_10 b = new Ge_46_10();
                        b.ShowDialog();
                    }
                    else
                    {
                        // Column 0, Data, is hidden for one account and shown in the
                        // several-accounts mode.
                        grid32.Columns[0].Visible = false;
                        lblConta.Text = combo_conta.Text;
                        // calcula_totais runs after the sort here, so its TOTAL rows come after
                        // the dated rows. The 1213 width reveals panelRelat.
                        calcula_totais();
                        pintaGrid();
                        ClientSize = new Size(1213, 547);
                    }

                }
                else
                {
                    // An empty range only shows the message; the window width is not changed.
                    MessageBox.Show("Período sem movimento !", "Atenção...", MessageBoxButtons.OK, MessageBoxIcon.Information);
                }
            }

            if (painelVarias.Visible == true && painelConta.Visible == false)
            {
                bool Prossegue = true;
                // With ckTodas checked an empty list is allowed, because MontaString then takes
                // the clients from dts2.diversos.
                if (ckTodas.Checked == false && ListContas.Items.Count == 0)
                {
                    Prossegue = false;
                }

                if (Prossegue)
                {
                    somaSaldo = 0;                    
                    dts1.corrente.Clear();
                    SaldoVarias.Clear();
                   
                    // MontaString must run before Query, which reads auxiliares and subContas.
                    MontaString();
                    Query();
                    if (SaldoVarias.Rows.Count > 0)
                    {
                        try
                        {
                            for (int i = 0; i < SaldoVarias.Rows.Count; i++)
                            {
                                somaSaldo += (double)SaldoVarias.Rows[i]["valor"];
                            }
                        }
                        catch { }
                    }
                    
                    if ((bool)dts1.contas.Rows[combo_conta.SelectedIndex]["sub_conta"] == false)
                    {
                        for (int a = 0; a < dts1.corrente.Rows.Count; a++)
                        {
                            // Same matching as the single-account loop, without the COMPRA branch
                            // and without excluding historico_id 10 and 11.
                            if ((Int16)dts1.corrente.Rows[a]["baixa"] == 1)
                            {
                                for (int i = 0; i < ContraPartida.Rows.Count; i++)
                                {
                                    possuiImposto = false;
                                    if (dts1.corrente.Rows[a]["nrocomum"].ToString().Trim() == ContraPartida.Rows[i]["nrocomum"].ToString().Trim())
                                    {
                                        for (int k = 0; k < ContraPartida.Rows.Count; k++)
                                        {
                                            if (dts1.corrente.Rows[a]["nrocomum"].ToString().Trim() == ContraPartida.Rows[k]["nrocomum"].ToString().Trim())
                                            {
                                                if (dts1.corrente.Rows[a]["nrocomum"].ToString().Trim() == ContraPartida.Rows[k]["nrocomum"].ToString().Trim())
                                                {
                                                    if (ContraPartida.Rows[k]["complemento"].ToString().Contains("IMP."))
                                                    {
                                                        possuiImposto = true;
                                                    }
                                                }
                                            }
                                        }
                                        if (dts1.corrente.Rows[a]["id"].ToString().Trim() != ContraPartida.Rows[i]["id"].ToString().Trim())
                                        {
                                            if (dts1.corrente.Rows[a]["contra"].ToString().Trim() != ContraPartida.Rows[i]["contra"].ToString().Trim())
                                            {
                                                if (!ContraPartida.Rows[i]["complemento"].ToString().Contains("IMP."))
                                                    if (!possuiImposto)
                                                        dts1.corrente.Rows[a]["nome_conta"] = ContraPartida.Rows[i]["nome_conta"];
                                                    else dts1.corrente.Rows[a]["nome_conta"] = "(IMP.)" + ContraPartida.Rows[i]["nome_conta"]?.ToString();
                                            }
                                        }
                                    }
                                }
                            }
                            else
                            {
                                dts1.corrente.Rows[a]["nome_conta"] = "DIVERSOS";
                            }
                        }
                    }
                    else
                    {
                        for (int i = 0; i < dts1.corrente.Rows.Count; i++)
                        {
                            for (int c = 0; c < ContraPartida.Rows.Count; c++)
                            {
                                if (dts1.corrente.Rows[i]["nrocomum"].ToString().Trim() == ContraPartida.Rows[c]["nrocomum"].ToString().Trim())
                                {
                                    if (ContraPartida.Rows[c]["complemento"].ToString().Contains("IMP"))
                                    {
                                        dts1.corrente.Rows[i]["valor"] = dts1.corrente.Rows[i]["valorsem_imposto"];
                                    }
                                }
                            }

                            if (dts1.corrente.Rows[i]["complemento"].ToString().Contains("IMP."))
                            {
                                dts1.corrente.Rows[i]["valor"] = dts1.corrente.Rows[i]["valorsem_imposto"];
                            }
                        }
                    }

                    // Totals are added before the sort, so the conta_ key places each TOTAL row
                    // right after its group.
                    calcula_totais();
                    Conta.Constraints.Clear();
                    Conta.Clear();
                    Conta.Merge(dts1.corrente);
                    dts1.corrente.Rows.Clear();
                    dv = Conta.DefaultView;

                    if (SubConta)
                    {
                        // Client lists sort by client id, then client name in conta_, then date;
                        // plain lists sort by account description, then date. Column 1 shows
                        // conta_ (Subconta) only for clients.
                        dv.Sort = "diversos_id,conta_,data ASC";
                        grid32.Columns[1].Visible = true;
                    }
                    else
                    {
                        dv.Sort = "conta_,data ASC";
                        grid32.Columns[1].Visible = false;
                    }


                    dts1.corrente.Merge(dv.ToTable());

                    if (dts1.corrente.Rows.Count > 0)
                    {
                        if (relatorio)
                        {
                            ge_46_00 = this;
                            Ge_46_10 b = new Ge_46_10();
                            b.ShowDialog();
                        }
                        else
                        {
                            grid32.Columns[0].Visible = true;
                            lblConta.Text = combo_conta.Text;
                            pintaGrid();
                            ClientSize = new Size(1213, 547);
                        }

                    }
                    else
                    {
                        MessageBox.Show("Período sem movimento !", "Atenção...", MessageBoxButtons.OK, MessageBoxIcon.Information);
                    }
                }
                else
                {
                    // Reached in several-accounts mode when the list is empty and ckTodas is
                    // unchecked.
                    MessageBox.Show("Insira as conta !", "Atenção...", MessageBoxButtons.OK, MessageBoxIcon.Error);
                }
            }

        }

        /// <summary>
        /// Appends every company account to both list forms as plain entries and fixes the list as
        /// plain. descricao carries the "  - auxiliar" suffix, and filho stays unset.
        /// </summary>
        private void btnAddAllContas_Click(object sender, EventArgs e)
        {
            for (int i = 0; i < dts1.contas.Rows.Count; i++)
            {
                DataRow dr = ListaContas.NewRow();
                dr["descricao"] = dts1.contas.Rows[i]["descricao"];
                dr["auxiliar"] = dts1.contas.Rows[i]["auxiliar"];
                ListaContas.Rows.Add(dr);
                ListContas.Items.Add(dts1.contas.Rows[i]["descricao"]);

                numeroContas++;               
            }
            SubConta = false;
            btnDelete.Enabled = true; btnPadrao.Enabled = true; btnLimparLista.Enabled = true;

        }

        /// <summary>
        /// Loads and shows the statement. btnRelatorio_Click calls it with relatorio false for
        /// grid32, and button_26_Click calls it with relatorio true for the Ge_46_10 dialog. Each
        /// mode runs the steps traced in CarregaDadosGeral: opening balance, statement rows,
        /// counterpart relabelling, TOTAL rows and date sort.
        /// </summary>
        private void CarregaDados()
        {
            somaSaldo = 0;
            string dataInicial = "'" + dateInicial.Value.Day.ToString() + "/" + dateInicial.Value.Month.ToString() + "/" + dateInicial.Value.Year.ToString() + "'";
            string dataFinal = "'" + dateFinal.Value.Day.ToString() + "/" + dateFinal.Value.Month.ToString() + "/" + dateFinal.Value.Year.ToString() + "'";

            // Single-account mode. combo_conta must hold an account, since its SelectedIndex
            // indexes dts1.contas.
            if (painelConta.Visible == true)
            {
                // Saldo is cleared so an unchecked "Saldo Anterior" leaves no rows and somaSaldo
                // stays 0.
                Saldo.Clear();

                if (ckSaldo.Checked == true)
                {
                    if ((bool)dts1.contas.Rows[combo_conta.SelectedIndex]["sub_conta"] == false)
                    {
                        Saldo = sql_.RetornaDataSet("SELECT SUM (c.valor) AS valor  From corrente c WHERE  empresa_id = " + Empresa + " AND auxiliar_conta = " + Convert.ToInt64(combo_conta.SelectedValue).ToString() + " AND data < " + dataInicial + " AND situacao = true").Tables[0];
                    }
                    else
                    {
                        Saldo = sql_.RetornaDataSet("SELECT SUM (c.valor) AS valor, auxiliar_conta, diversos_id  FROM corrente c  WHERE  empresa_id = " + Empresa + " AND auxiliar_conta = " + Convert.ToInt64(combo_conta.SelectedValue).ToString() + " AND diversos_id =" + Convert.ToInt64(combo_sub_conta.SelectedValue).ToString() + " AND data <" + dataInicial + " AND situacao = true  GROUP BY auxiliar_conta, diversos_id ").Tables[0];
                    }
                }
                // The interest and discount accounts from parameters 23 and 24 take this branch.
                // It lists each entry with lines of the same nrocomum, titulo and historico_id,
                // and ContraPartida is reloaded for the relabelling loop below, as for a plain
                // account.
                if (Convert.ToInt64(combo_conta.SelectedValue) == contaDesconto || Convert.ToInt64(combo_conta.SelectedValue) == contaJuro)
                {
                    dts1.corrente.Clear();
                    DataTable Extrato = sql_.RetornaDataSet(" SELECT DISTINCT  c.record_id,c.nrocomum,tb.descricao,c.nome_conta AS conta,c1.data,c1.complemento,c1.historico_id,  c1.nome_conta,c1.auxiliar_conta,c.valor,c.baixa  From corrente c,corrente c1,tabelasitens tb  Where  c.empresa_id = " + Empresa + " AND  c.auxiliar_conta =" + Convert.ToInt64(combo_conta.SelectedValue).ToString() + " AND  c.situacao = true AND c.data BETWEEN " + dataInicial + " AND " + dataFinal + " AND  c1.empresa_id = c.empresa_id AND  c1.nrocomum = c.nrocomum AND  c1.situacao = true AND  c1.titulo = c.titulo AND  c1.historico_id = c.historico_id AND  tb.tabela_id = 31 AND  tb.item = c1.historico_id  ORDER BY c1.data ").Tables[0];
                    dts1.corrente.Merge(Extrato);
                    ContraPartida.Clear(); ContraPartida = sql_.RetornaDataSet("SELECT tb.descricao,c.nome_conta ,c.valor,c.complemento,c.data,c.nrocomum, c.record_id AS id,c.contra,c.historico_id From corrente c,tabelasitens tb  Where c.empresa_id =  " + Empresa + " AND c.situacao = true  AND c.data BETWEEN " + dataInicial + " AND " + dataFinal + " AND tb.tabela_id = 31  AND tb.item = c.historico_id  order by c.nrocomum ").Tables[0];

                }
                else if ((bool)dts1.contas.Rows[combo_conta.SelectedIndex]["sub_conta"] == false)
                {
                    DataTable Extrato = sql_.RetornaDataSet("SELECT DISTINCT tb.descricao,c.nome_conta ,c.valor,c.complemento,c.data,c.baixa,c.nrocomum,c.record_id AS id,c.contra From corrente c,tabelasitens tb  WHERE c.empresa_id = " + Empresa + " AND c.auxiliar_conta =  " + Convert.ToInt64(combo_conta.SelectedValue).ToString() + " AND c.situacao = true  AND c.data BETWEEN " + dataInicial + " AND " + dataFinal + " AND tb.tabela_id = 31 AND tb.item = c.historico_id").Tables[0];
                    dts1.corrente.Clear(); dts1.corrente.Merge(Extrato);

                    ContraPartida.Clear(); ContraPartida = sql_.RetornaDataSet("SELECT tb.descricao,c.nome_conta ,c.valor,c.complemento,c.data,c.nrocomum, c.record_id AS id,c.contra,c.historico_id From corrente c,tabelasitens tb  Where c.empresa_id =  " + Empresa + " AND c.situacao = true  AND c.data BETWEEN " + dataInicial + " AND " + dataFinal + " AND tb.tabela_id = 31  AND tb.item = c.historico_id  order by c.nrocomum ").Tables[0];
                }
                else if ((bool)dts1.contas.Rows[combo_conta.SelectedIndex]["sub_conta"] == true)
                {
                    // The client filter reads combo_sub_conta's SelectedValue, a diversos
                    // record_id; with no client chosen, Convert.ToInt64 turns null into 0.
                    DataTable Extrato = sql_.RetornaDataSet(" SELECT c.record_id AS id,c.nrocomum,tb.descricao,c.nome_conta AS conta,c.data,c1.complemento,c1.historico_id,c1.nome_conta,  c1.auxiliar_conta,c1.valor AS valor_contra,c.valor AS valorsem_imposto,c.nrocomum,c.valor AS saldoInicial,  CASE WHEN  c.historico_id in (3,8,10,11,12,5,17) AND c.contra = false THEN  c.valor   WHEN c.historico_id in (3,8,10,11,12,5,17) AND c.contra = true THEN -c1.valor   WHEN  c.historico_id in (2) AND c.contra = false THEN  c.valor   WHEN c.historico_id in (2) AND c.contra = true THEN c1.valor   WHEN c.historico_id in (6,1,23,24) AND c.contra = false THEN - c1.valor  WHEN c.historico_id in (6,1,23,24) AND c.contra = true THEN c.valor END AS valor  FROM corrente c, corrente c1, tabelasitens tb  WHERE c.empresa_id =" + Empresa + " AND c1.empresa_id =c.empresa_id  AND c.auxiliar_conta =  " + Convert.ToInt64(combo_conta.SelectedValue).ToString() + " AND c.diversos_id =" + Convert.ToInt64(combo_sub_conta.SelectedValue).ToString() + " AND c.data Between " + dataInicial + " AND  " + dataFinal + " AND c1.nrocomum = c.nrocomum  AND c1.contra != c.contra  AND tb.tabela_id = 31    AND tb.item = c1.historico_id AND c.situacao = true  AND c1.situacao = true  ORDER BY c.data ").Tables[0];
                    dts1.corrente.Clear(); dts1.corrente.Merge(Extrato);

                    ContraPartida.Clear();
                    ContraPartida = sql_.RetornaDataSet("SELECT tb.descricao,c.nome_conta ,c.valor,c.complemento,c.data,c.nrocomum, c.record_id,c.contra,c.historico_id From corrente c,tabelasitens tb  Where c.empresa_id =  " + Empresa + " AND c.situacao = true  AND c.data BETWEEN " + dataInicial + " AND " + dataFinal + " AND tb.tabela_id = 31  AND tb.item = c.historico_id  order by c.nrocomum ").Tables[0];
                }


                if (Saldo.Rows.Count > 0)
                {
                    try
                    {
                        for (int i = 0; i < Saldo.Rows.Count; i++)
                        {
                            somaSaldo = (double)Saldo.Rows[i]["valor"] + somaSaldo;
                        }
                    }
                    catch { }
                }

                // Plain-account relabelling with the COMPRA, baixa and "(IMP.)" rules traced in
                // CarregaDadosGeral; client accounts take the valor replacement in the else
                // branch.
                if ((bool)dts1.contas.Rows[combo_conta.SelectedIndex]["sub_conta"] == false)
                {
                    for (int a = 0; a < dts1.corrente.Rows.Count; a++)
                    {
                        if (dts1.corrente.Rows[a]["descricao"].ToString().Trim() != "COMPRA")
                        {
                            if ((Int16)dts1.corrente.Rows[a]["baixa"] == 1)
                            {
                                for (int i = 0; i < ContraPartida.Rows.Count; i++)
                                {
                                    possuiImposto = false;
                                    if (dts1.corrente.Rows[a]["nrocomum"].ToString().Trim() == ContraPartida.Rows[i]["nrocomum"].ToString().Trim())
                                    {
                                        for (int k = 0; k < ContraPartida.Rows.Count; k++)
                                        {
                                            if (dts1.corrente.Rows[a]["nrocomum"].ToString().Trim() == ContraPartida.Rows[k]["nrocomum"].ToString().Trim())
                                            {
                                                if (dts1.corrente.Rows[a]["nrocomum"].ToString().Trim() == ContraPartida.Rows[k]["nrocomum"].ToString().Trim())
                                                {
                                                    if (ContraPartida.Rows[k]["complemento"].ToString().Contains("IMP."))
                                                    {
                                                        possuiImposto = true;
                                                    }
                                                }
                                            }
                                        }
                                        if (dts1.corrente.Rows[a]["id"].ToString().Trim() != ContraPartida.Rows[i]["id"].ToString().Trim())
                                        {
                                            if (dts1.corrente.Rows[a]["contra"].ToString().Trim() != ContraPartida.Rows[i]["contra"].ToString().Trim())
                                            {
                                                if ((int)ContraPartida.Rows[i]["historico_id"] != 10 && (int)ContraPartida.Rows[i]["historico_id"] != 11)
                                                {
                                                    if (!ContraPartida.Rows[i]["complemento"].ToString().Contains("IMP."))
                                                        if (!possuiImposto)
                                                            dts1.corrente.Rows[a]["nome_conta"] = ContraPartida.Rows[i]["nome_conta"];
                                                        else dts1.corrente.Rows[a]["nome_conta"] = "(IMP.)" + ContraPartida.Rows[i]["nome_conta"]?.ToString();
                                                }
                                            }
                                        }
                                    }

                                }
                            }
                            else
                            {
                                dts1.corrente.Rows[a]["nome_conta"] = "DIVERSOS";
                            }
                        }
                        else
                        {
                            if (((Int16)dts1.corrente.Rows[a]["baixa"] == 1) || ((Int16)dts1.corrente.Rows[a]["baixa"] == 0))
                            {
                                for (int i = 0; i < ContraPartida.Rows.Count; i++)
                                {
                                    possuiImposto = false;
                                    if (dts1.corrente.Rows[a]["nrocomum"].ToString().Trim() == ContraPartida.Rows[i]["nrocomum"].ToString().Trim())
                                    {
                                        for (int k = 0; k < ContraPartida.Rows.Count; k++)
                                        {
                                            if (dts1.corrente.Rows[a]["nrocomum"].ToString().Trim() == ContraPartida.Rows[k]["nrocomum"].ToString().Trim())
                                            {
                                                if (dts1.corrente.Rows[a]["nrocomum"].ToString().Trim() == ContraPartida.Rows[k]["nrocomum"].ToString().Trim())
                                                {
                                                    if (ContraPartida.Rows[k]["complemento"].ToString().Contains("IMP."))
                                                    {
                                                        possuiImposto = true;
                                                    }
                                                }
                                            }
                                        }
                                        if (dts1.corrente.Rows[a]["id"].ToString().Trim() != ContraPartida.Rows[i]["id"].ToString().Trim())
                                        {
                                            if (dts1.corrente.Rows[a]["contra"].ToString().Trim() != ContraPartida.Rows[i]["contra"].ToString().Trim())
                                            {
                                                if ((int)ContraPartida.Rows[i]["historico_id"] != 10 && (int)ContraPartida.Rows[i]["historico_id"] != 11)
                                                {
                                                    if (!ContraPartida.Rows[i]["complemento"].ToString().Contains("IMP."))
                                                        if (!possuiImposto)
                                                        {
                                                            dts1.corrente.Rows[a]["nome_conta"] = ContraPartida.Rows[i]["nome_conta"];
                                                            dts1.corrente.Rows[a]["complemento"] = ContraPartida.Rows[i]["complemento"];
                                                        }
                                                        else dts1.corrente.Rows[a]["nome_conta"] = "(IMP.)" + ContraPartida.Rows[i]["nome_conta"]?.ToString();
                                                }
                                            }
                                        }
                                    }
                                }
                            }
                            else
                            {
                                dts1.corrente.Rows[a]["nome_conta"] = "DIVERSOS";
                            }
                        }
                    }
                }
                else
                {
                    for (int i = 0; i < dts1.corrente.Rows.Count; i++)
                    {
                        for (int c = 0; c < ContraPartida.Rows.Count; c++)
                        {
                            if (dts1.corrente.Rows[i]["nrocomum"].ToString().Trim() == ContraPartida.Rows[c]["nrocomum"].ToString().Trim())
                            {
                                if (ContraPartida.Rows[c]["complemento"].ToString().Contains("IMP"))
                                {
                                    dts1.corrente.Rows[i]["valor"] = dts1.corrente.Rows[i]["valorsem_imposto"];
                                }
                            }
                        }

                        if (dts1.corrente.Rows[i]["complemento"].ToString().Contains("IMP."))
                        {
                            dts1.corrente.Rows[i]["valor"] = dts1.corrente.Rows[i]["valorsem_imposto"];
                        }
                    }
                }

                Conta.Clear();
                Conta.Merge(dts1.corrente);
                dts1.corrente.Rows.Clear();
                dv = Conta.DefaultView;
                dv.Sort = "data ASC";
                dts1.corrente.Merge(dv.ToTable());

                if (dts1.corrente.Rows.Count > 0)
                {
                    // On the report path calcula_totais is not called, so the sorted rows reach
                    // the dialog without TOTAL rows.
                    if (relatorio)
                    {
                        ge_46_00 = this;
                        Ge_46_10 b = new Ge_46_10();
                        b.ShowDialog();
                    }
                    else
                    {
                        grid32.Columns[0].Visible = false;
                        lblConta.Text = combo_conta.Text;
                        calcula_totais();
                        pintaGrid();
                        ClientSize = new Size(1213, 547);
                    }

                }
                else
                {
                    MessageBox.Show("Período sem movimento !", "Atenção...", MessageBoxButtons.OK, MessageBoxIcon.Information);
                }
            }

            if (painelVarias.Visible == true && painelConta.Visible == false)
            {
                bool Prossegue = true;
                if (ckTodas.Checked == false && ListContas.Items.Count == 0)
                {
                    Prossegue = false;
                }

                if (Prossegue)
                {
                    somaSaldo = 0;
                    dts1.corrente.Clear();
                    SaldoVarias.Clear();

                    MontaString();
                    Query();
                    if (SaldoVarias.Rows.Count > 0)
                    {
                        try
                        {
                            for (int i = 0; i < SaldoVarias.Rows.Count; i++)
                            {
                                somaSaldo += (double)SaldoVarias.Rows[i]["valor"];
                            }
                        }
                        catch { }
                    }
                 

                    // The list's SubConta flag chooses the relabelling mode, as it chose the query.
                    if (SubConta == false)
                    {
                        for (int a = 0; a < dts1.corrente.Rows.Count; a++)
                        {
                            if ((Int16)dts1.corrente.Rows[a]["baixa"] == 1)
                            {
                                for (int i = 0; i < ContraPartida.Rows.Count; i++)
                                {
                                    possuiImposto = false;
                                    if (dts1.corrente.Rows[a]["nrocomum"].ToString().Trim() == ContraPartida.Rows[i]["nrocomum"].ToString().Trim())
                                    {
                                        for (int k = 0; k < ContraPartida.Rows.Count; k++)
                                        {
                                            if (dts1.corrente.Rows[a]["nrocomum"].ToString().Trim() == ContraPartida.Rows[k]["nrocomum"].ToString().Trim())
                                            {
                                                if (dts1.corrente.Rows[a]["nrocomum"].ToString().Trim() == ContraPartida.Rows[k]["nrocomum"].ToString().Trim())
                                                {
                                                    if (ContraPartida.Rows[k]["complemento"].ToString().Contains("IMP."))
                                                    {
                                                        possuiImposto = true;
                                                    }
                                                }
                                            }
                                        }
                                        if (dts1.corrente.Rows[a]["id"].ToString().Trim() != ContraPartida.Rows[i]["id"].ToString().Trim())
                                        {
                                            if (dts1.corrente.Rows[a]["contra"].ToString().Trim() != ContraPartida.Rows[i]["contra"].ToString().Trim())
                                            {
                                                if (!ContraPartida.Rows[i]["complemento"].ToString().Contains("IMP."))
                                                    if (!possuiImposto)
                                                        dts1.corrente.Rows[a]["nome_conta"] = ContraPartida.Rows[i]["nome_conta"];
                                                    else dts1.corrente.Rows[a]["nome_conta"] = "(IMP.)" + ContraPartida.Rows[i]["nome_conta"]?.ToString();
                                            }
                                        }
                                    }
                                }
                            }
                            else
                            {
                                dts1.corrente.Rows[a]["nome_conta"] = "DIVERSOS";
                            }
                        }
                    }
                    else
                    {
                        for (int i = 0; i < dts1.corrente.Rows.Count; i++)
                        {
                            for (int c = 0; c < ContraPartida.Rows.Count; c++)
                            {
                                if (dts1.corrente.Rows[i]["nrocomum"].ToString().Trim() == ContraPartida.Rows[c]["nrocomum"].ToString().Trim())
                                {
                                    if (ContraPartida.Rows[c]["complemento"].ToString().Contains("IMP"))
                                    {
                                        dts1.corrente.Rows[i]["valor"] = dts1.corrente.Rows[i]["valorsem_imposto"];
                                    }
                                }
                            }

                            if (dts1.corrente.Rows[i]["complemento"].ToString().Contains("IMP."))
                            {
                                dts1.corrente.Rows[i]["valor"] = dts1.corrente.Rows[i]["valorsem_imposto"];
                            }
                        }
                    }

                    // Totals are built before the sort here; with relatorio set, calcula_totais
                    // still sums but adds no rows.
                    calcula_totais();
                  
                
                    Conta.Constraints.Clear();
                    Conta.Clear();
                    Conta.Merge(dts1.corrente);
                    dts1.corrente.Rows.Clear();
                    dv = Conta.DefaultView;
                    if (SubConta)
                    {
                        dv.Sort = "diversos_id,conta_,data ASC";
                        grid32.Columns[1].Visible = true;
                    }
                    else
                    {
                        dv.Sort = "conta_,data ASC";
                        grid32.Columns[1].Visible = false;
                    }
                 

                    dts1.corrente.Merge(dv.ToTable());

                    if (dts1.corrente.Rows.Count > 0)
                    {
                        if (relatorio)
                        {
                            ge_46_00 = this;
                            Ge_46_10 b = new Ge_46_10();
                            b.ShowDialog();
                        }
                        else
                        {
                            grid32.Columns[0].Visible = true;
                            lblConta.Text = combo_conta.Text;
                            pintaGrid();
                            ClientSize = new Size(1213, 547);
                        }

                    }
                    else
                    {
                        MessageBox.Show("Período sem movimento !", "Atenção...", MessageBoxButtons.OK, MessageBoxIcon.Information);
                    }


                }
                else
                {
                    MessageBox.Show("Insira as conta !", "Atenção...", MessageBoxButtons.OK, MessageBoxIcon.Error);
                }
            }
         
        }

        /// <summary>
        /// Appends TOTAL rows to dts1.corrente. It adds one per ListaContas row, summing valor over
        /// its matching statement rows, and then, for a client list with ckTodas, one per distinct
        /// client id in subContas. Each TOTAL row has nrocomum 1, which pintaGrid paints light
        /// green, and none is added while relatorio is set. Example: an account whose rows hold
        /// 100, -30 and 5 gets a TOTAL of 75.
        /// </summary>
        private void calcula_totais()
        {
            double Valor = 0;

            // numeroContas is raised by btnAdd_Click, btnAddAllContas_Click and CarregaPadrao. It
            // is reset to zero when the list empties through btnDelete_Click or btnLimparLista_Click.
            if (numeroContas > 0)
            {
                for (int i = 0; i < ListaContas.Rows.Count; i++)
                {
                    Valor = 0;
                    // Builds a DataTable.Select filter from the list row's "auxiliar", or from its
                    // client ("filho") in a sub-account list, whose rows carry the counterpart's
                    // auxiliar_conta. Rows already marked Deleted by btnDelete_Click are not
                    // skipped here, so reading the field of such a row throws. When "auxiliar" is
                    // empty, the filter becomes "auxiliar_conta =" and Select fails to parse it.
                    DataRow[] rows = dts1.corrente.Select(SubConta ? "diversos_id =" + ListaContas.Rows[i]["filho"]?.ToString() : "auxiliar_conta =" + ListaContas.Rows[i]["auxiliar"]?.ToString());
                    // A list entry with no rows in the range gets no TOTAL row.
                    if (rows.Count() > 0)
                    {
                        for (int j = 0; j < rows.Count(); j++)
                        {
                            Valor += Convert.ToDouble(rows[j]["valor"]);
                        }

                        if (!relatorio)
                        {
                            DataRow row = dts1.corrente.NewRow();

                            row["complemento"] = "TOTAL";
                            row["valor"] = Valor;
                            row["auxiliar_conta"] = ListaContas.Rows[i]["auxiliar"];
                            // nrocomum 1 gives the row the light green that pintaGrid uses for
                            // rows of 1 or less.
                            row["nrocomum"] = 1;
                            // The trailing "_" is added to conta_. Sorting on "conta_,data" then
                            // puts each account's TOTAL row right after that account's own
                            // entries. For example, "CAIXA  - 10_" sorts after every "CAIXA  - 10"
                            // row. A client's total takes the client's name instead, so it sorts after the
                            // client's rows, as those of "Selecionar todas". A single-account statement has
                            // no conta_ column.
                            if (dts1.corrente.Columns.Contains("conta_")) row["conta_"] = (SubConta ? rows[0]["conta_"]?.ToString() : ListaContas.Rows[i]["descricao"]?.ToString()) + "_";
                            // nome_conta also gets the entry text with "_", shown under
                            // Contrapartida.
                            row["nome_conta"] = ListaContas.Rows[i]["descricao"]?.ToString() + "_";
                            if (SubConta) row["diversos_id"] = ListaContas.Rows[i]["filho"];
                            dts1.corrente.Rows.Add(row);
                        }
                    }
                }
            }

            // Per-client totals of every client are only built when "Selecionar todas" is checked.
            // Sub-accounts added one by one get the totals of their list entries above.
            if (SubConta)
            {

                if (ckTodas.Checked == true)
                {
                    // VerificaFilho records the client ids already handled, so an id repeated in
                    // subContas gets one TOTAL; e.g. "7,9,7" gives totals for 7 and 9, and the
                    // third pass is skipped. auxCont is the next free slot.
                    int intFilho = 0; int auxCont = 0;
                    string[] filhos = subContas.Split(',');
                    string[] VerificaFilho = new string[filhos.Length];

                    for (int i = 0; i < filhos.Length; i++)
                    {
                        Valor = 0;
                        string Conta = string.Empty;
                        intFilho = Convert.ToInt32(filhos[i]);
                        // The client's rows across every account in the statement are summed
                        // together.
                        DataRow[] rows = dts1.corrente.Select("diversos_id =" + intFilho.ToString());

                        if (rows.Count() > 0)
                        {
                            try
                            {
                                if (!VerificaFilho.Contains(intFilho.ToString()))
                                {
                                    VerificaFilho[auxCont] = intFilho.ToString();
                                    auxCont++;

                                    if (!relatorio)
                                    {
                                        for (int j = 0; j < rows.Count(); j++)
                                        {
                                            Valor += Convert.ToDouble(rows[j]["valor"]);
                                            // Conta keeps the last non-blank conta_, the client
                                            // name from Query. A name of one character or less
                                            // after trimming adds no row.
                                            if (rows[j]["conta_"].ToString().Trim().Length > 0)
                                                Conta = rows[j]["conta_"].ToString();
                                        }
                                        if (Conta.Trim().Length > 1)
                                        {
                                            DataRow row = dts1.corrente.NewRow();

                                            row["complemento"] = "TOTAL";
                                            row["valor"] = Valor;
                                            row["diversos_id"] = filhos[i];
                                            row["nrocomum"] = 1;
                                            row["conta_"] = Conta + "_";

                                            dts1.corrente.Rows.Add(row);
                                        }
                                    }
                                }
                            }
                            catch
                            {
                                // When the try throws, the catch records the client again and
                                // builds its TOTAL row without checking relatorio.
                                VerificaFilho[auxCont] = intFilho.ToString();
                                auxCont++;

                                for (int j = 0; j < rows.Count(); j++)
                                {
                                    Valor += Convert.ToDouble(rows[j]["valor"]);
                                    if (rows[j]["conta_"].ToString().Trim().Length > 0)
                                        Conta = rows[j]["conta_"].ToString();
                                }
                                if (Conta.Trim().Length > 1)
                                {
                                    DataRow row = dts1.corrente.NewRow();

                                    row["complemento"] = "TOTAL";
                                    row["valor"] = Valor;
                                    row["diversos_id"] = filhos[i];
                                    row["nrocomum"] = 1;
                                    row["conta_"] = Conta + "_";

                                    dts1.corrente.Rows.Add(row);
                                }
                            }

                        }
                    }
                }
            }
        }


        /// <summary>
        /// Colors grid32 rows. Rows with nrocomum above 1 are Salmon on Navy when valor is negative
        /// and LightBlue on Black when positive, and keep their earlier style at zero. Rows with
        /// nrocomum 1 or less, the TOTAL rows among them, are LightGreen. E.g. nrocomum 300 with
        /// valor -50 is salmon.
        /// </summary>
        private void pintaGrid()
        {
            for (int i = 0; i < grid32.Rows.Count; i++)
            {
                if (Convert.ToInt32(grid32.Rows[i].Cells["nrocomum"].Value) > 1)
                {
                    if ((double)grid32.Rows[i].Cells["valor"].Value < 0)
                    {
                        grid32.Rows[i].DefaultCellStyle.BackColor = Color.Salmon;
                        grid32.Rows[i].DefaultCellStyle.ForeColor = Color.Navy;
                    }
                    if ((double)grid32.Rows[i].Cells["valor"].Value > 0)
                    {
                        grid32.Rows[i].DefaultCellStyle.BackColor = Color.LightBlue;
                        grid32.Rows[i].DefaultCellStyle.ForeColor = Color.Black;

                    }
                }
                else
                {
                    grid32.Rows[i].DefaultCellStyle.BackColor = Color.LightGreen;
                    grid32.Rows[i].DefaultCellStyle.ForeColor = Color.Black;
                }
            }

        }

        /// <summary>
        /// Fills SaldoVarias, ContraPartida and dts1.corrente for the several-accounts mode from
        /// the id lists of MontaString, which must run first. dts1.corrente is not cleared here;
        /// CarregaDados clears it before calling.
        /// </summary>
        private void Query()
        {
            string dataInicial = "'" + dateInicial.Value.Day.ToString() + "/" + dateInicial.Value.Month.ToString() + "/" + dateInicial.Value.Year.ToString() + "'";
            string dataFinal = "'" + dateFinal.Value.Day.ToString() + "/" + dateFinal.Value.Month.ToString() + "/" + dateFinal.Value.Year.ToString() + "'";
            // ListaNumerica rebuilds each list from parsed integers before it goes into IN (...).
            string listaAuxiliares = ListaNumerica(auxiliares);
            string listaSubContas = ListaNumerica(subContas);

            if (ckSaldo.Checked == true)
            {
                if (!SubConta)
                {
                    // One balance row per account here, or one per account and client pair in the
                    // client branch.
                    SaldoVarias = sql_.RetornaDataSet("SELECT SUM (c.valor) AS valor, auxiliar_conta  FROM corrente c  WHERE  empresa_id = " + Empresa + " AND auxiliar_conta in(" + listaAuxiliares + ") AND data <" + dataInicial + " AND situacao = true  GROUP BY auxiliar_conta ").Tables[0];
                }
                else
                {
                    SaldoVarias = sql_.RetornaDataSet("SELECT SUM (c.valor) AS valor, auxiliar_conta, diversos_id  FROM corrente c  WHERE  empresa_id = " + Empresa + " AND auxiliar_conta in(" + listaAuxiliares + ") AND diversos_id in(" + listaSubContas + ") AND data <" + dataInicial + " AND situacao = true  GROUP BY auxiliar_conta, diversos_id ").Tables[0];
                }
            }
          
            if (!SubConta)
            {
                // The extra tabelasitens join on table 25 adds forma_pagto. Being an inner join,
                // it keeps only entries whose tipo has an item there.
                ContraPartida = sql_.RetornaDataSet("SELECT DISTINCT tb.descricao,c.nome_conta ,c.valor,c.complemento,c.data,c.nrocomum, c.record_id AS id,c.contra, tb2.descricao as forma_pagto  From corrente c,tabelasitens tb,tabelasitens tb2  Where tb2.item = c.tipo AND tb2.tabela_id = 25 AND c.empresa_id =" + Empresa + " AND c.situacao = true  AND c.data BETWEEN " + dataInicial + " AND" + dataFinal + " AND tb.tabela_id = 31  AND tb.item = c.historico_id  order by c.nrocomum").Tables[0];
                // Each row also gets auxiliar_conta, the account description as conta_ (the sort
                // and TOTAL key), and saldoInicial as a column that is set below.
                Extrato = sql_.RetornaDataSet("SELECT DISTINCT tb.descricao,c.nome_conta ,c.valor,c.complemento,c.data,c.baixa,c.nrocomum,c.record_id AS id,c.contra,c.auxiliar_conta,co.descricao AS conta_,c.valor AS saldoInicial, tb2.descricao as forma_pagto  From corrente c, tabelasitens tb, contas co,tabelasitens tb2  Where tb2.item = c.tipo AND tb2.tabela_id = 25 AND c.empresa_id =" + Empresa + " AND c.auxiliar_conta in(" + listaAuxiliares + ") AND c.situacao = true  AND c.data BETWEEN" + dataInicial + " AND " + dataFinal + " AND tb.tabela_id = 31  AND tb.item = c.historico_id  AND co.empresa_id = c.empresa_id  AND co.auxiliar = c.auxiliar_conta").Tables[0];
                // MissingSchemaAction.Add creates conta_, forma_pagto and saldoInicial in
                // dts1.corrente when its schema lacks them.
                dts1.corrente.Merge(Extrato, true, MissingSchemaAction.Add);

                // saldoInicial gets 0 and then the SaldoVarias valor of the same auxiliar_conta.
                // E.g. a balance row for auxiliar 10 holding 250.00 sets 250.00 on every
                // account-10 row. Accounts without earlier entries keep 0, and so does every row
                // when an unchecked "Saldo Anterior" leaves SaldoVarias empty.
                for (int i = 0; i < dts1.corrente.Rows.Count; i++)
                {
                    dts1.corrente.Rows[i]["saldoInicial"] = 0;
                    for (int j = 0; j < SaldoVarias.Rows.Count; j++)
                    {
                        if (dts1.corrente.Rows[i]["auxiliar_conta"].ToString().Trim() == SaldoVarias.Rows[j]["auxiliar_conta"].ToString().Trim())
                        {
                            dts1.corrente.Rows[i]["saldoInicial"] = SaldoVarias.Rows[j]["valor"];
                        }
                    }
                }
            }
            else
            {
                // record_id is not renamed in this query; the client relabelling reads only
                // nrocomum and complemento.
                ContraPartida = sql_.RetornaDataSet("SELECT DISTINCT tb.descricao,c.nome_conta ,c.valor,c.complemento,c.data,c.nrocomum, c.record_id,c.contra, tb2.descricao as forma_pagto From corrente c,tabelasitens tb,tabelasitens tb2  WHERE tb2.item = c.tipo AND tb2.tabela_id = 25 AND c.empresa_id =" + Empresa + " AND c.situacao = true  AND c.data BETWEEN " + dataInicial + " AND" + dataFinal + " AND tb.tabela_id = 31  AND tb.item = c.historico_id  order by c.nrocomum").Tables[0];
                // "valor" is the signed amount as seen from the client sub-account. Its sign and
                // source (own value or counterpart value) depend on historico_id and on the contra
                // flag; the counterpart row c1 comes from the same nrocomum with the opposite
                // contra. As in the single-account query, historico_id 23 and 24 are in the last
                // group.
                Extrato = sql_.RetornaDataSet(" SELECT  c.diversos_id, c.record_id AS id,c.nrocomum,tb.descricao,c.nome_conta AS conta,c.data,c1.complemento,c1.historico_id,c1.nome_conta,  c1.auxiliar_conta,c1.valor AS valor_contra,c.valor AS valorsem_imposto,c.nrocomum,c.valor AS saldoInicial,d.nome AS conta_,  CASE WHEN  c.historico_id in (3,8,10,11,12,5,17) AND c.contra = false THEN  c.valor   WHEN c.historico_id in (3,8,10,11,12,5,17) AND c.contra = true THEN -c1.valor   WHEN  c.historico_id in (2) AND c.contra = false THEN  c.valor   WHEN c.historico_id in (2) AND c.contra = true THEN c1.valor   WHEN c.historico_id in (6,1,23,24) AND c.contra = false THEN - c1.valor  WHEN c.historico_id in (6,1,23,24) AND c.contra = true THEN c.valor END AS valor, tb2.descricao as forma_pagto  FROM corrente c, corrente c1, tabelasitens tb,diversos d,tabelasitens tb2  WHERE tb2.item = c.tipo AND tb2.tabela_id = 25 AND c.empresa_id =" + Empresa + " AND c1.empresa_id =c.empresa_id  AND c.auxiliar_conta in(" + listaAuxiliares + ") AND c.diversos_id in (" + listaSubContas + ") AND c.data Between " + dataInicial + " AND  " + dataFinal + " AND c1.nrocomum = c.nrocomum  AND c1.contra != c.contra  AND tb.tabela_id = 31    AND tb.item = c1.historico_id AND c.situacao = true  AND c1.situacao = true  AND d.record_id = c.diversos_id  ORDER BY c.data ").Tables[0];
                dts1.corrente.Merge(Extrato, true, MissingSchemaAction.Add);

                for (int i = 0; i < dts1.corrente.Rows.Count; i++)
                {
                    dts1.corrente.Rows[i]["saldoInicial"] = 0;
                    for (int j = 0; j < SaldoVarias.Rows.Count; j++)
                    {
                        // Balance rows are matched by diversos_id alone, so when a client has
                        // balance rows under several accounts, the last one in SaldoVarias wins.
                        if (dts1.corrente.Rows[i]["diversos_id"].ToString().Trim() == SaldoVarias.Rows[j]["diversos_id"].ToString().Trim())
                        {
                            dts1.corrente.Rows[i]["saldoInicial"] = SaldoVarias.Rows[j]["valor"];
                        }
                    }
                }
            }
        }
        /// <summary>
        /// Normalizes a comma-separated id string for SQL IN (...): blank items are dropped, and
        /// each item is parsed with Convert.ToInt64 and written back, so " 10, ,025" becomes
        /// "10,25". A non-numeric item throws FormatException out of the load. Null or empty input
        /// comes back unchanged.
        /// </summary>
        private static string ListaNumerica(string valores)
        {
            if (string.IsNullOrEmpty(valores))
                return valores;
            return string.Join(",", valores.Split(',').Where(v => v.Trim().Length > 0).Select(v => Convert.ToInt64(v.Trim()).ToString()));
        }

        /// <summary>
        /// Clicking a Valor button lists the other lines of that entry in grid33 (through
        /// dsContraPartida) and shows their total.
        /// </summary>
        private void grid32_CellContentClick(object sender, DataGridViewCellEventArgs e)
        {
            // Column 5 is the Valor button column.
            if (e.ColumnIndex == 5)
            {
                // TOTAL rows have no id, so their empty text skips the lookup.
                if (!string.IsNullOrEmpty(grid32.CurrentRow.Cells["id"].Value.ToString()))
                {
                    dsContraPartida.Clear();
                    // The query takes every other line of the same nrocomum, whatever its
                    // situacao.
                    DataTable Extrato = sql_.RetornaDataSet("SELECT nome_conta,valor FROM corrente  WHERE empresa_id = " + Empresa + " AND nrocomum = " + Convert.ToInt64(grid32.CurrentRow.Cells["nrocomum"].Value).ToString() + " AND record_id not in (" + Convert.ToInt64(grid32.CurrentRow.Cells["id"].Value).ToString() + ")").Tables[0];
                    dsContraPartida.Merge(Extrato);

                    double Total = 0;
                    for (int i = 0; i < dsContraPartida.Rows.Count; i++)
                    {
                        // The total is rounded to two decimals after each addition.
                        Total = Math.Round(Convert.ToDouble(dsContraPartida.Rows[i]["valor"]) + Total,2);
                    }
                    lblTotalContra.Text = Total.ToString("n2");
                    panelContrapartida.Visible = true;
                }
            }

        }

        private void button_24_Click(object sender, EventArgs e)
        {
            panelContrapartida.Visible = false;
        }

        /// <summary>
        /// Narrows the window to the selection side and hides the statement; the Shown handler also
        /// calls it.
        /// </summary>
        private void button_22_Click(object sender, EventArgs e)
        {
            ClientSize = new Size(417, 547);
            panelRelat.Visible = false;
        }

        private void grid32_ColumnHeaderMouseClick(object sender, DataGridViewCellMouseEventArgs e)
        {
            pintaGrid();
        }

        /// <summary>
        /// Moves the current row to the row whose nome_conta equals the typed text. Find needs an
        /// exact match, so "BANCO" does not find "(IMP.)BANCO".
        /// </summary>
        private void txtPesquisa_TextChanged(object sender, EventArgs e)
        {
            correnteBindingSource.Position = correnteBindingSource.Find("nome_conta", txtPesquisa.Text);
        }


        /// <summary>
        /// Report path. relatorio stays true until btnRelatorio_Click resets it, and while it is
        /// set calcula_totais adds no TOTAL rows.
        /// </summary>
        private void button_26_Click(object sender, EventArgs e)
        {
            relatorio = true;
            CarregaDados();
        }
    }
}
