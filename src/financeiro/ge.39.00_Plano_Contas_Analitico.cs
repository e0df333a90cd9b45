/*
 * Manages a company's analytic chart of accounts in a grid. On first show it loads the accounts,
 * the synthetic plan and the status and group lookup rows, then colours each row by status and
 * group. The radio buttons and the name box filter the grid through contasBindingSource; side
 * panels change an account's code or add a new one, optionally copying settings from a mirror
 * account. Edits stay in the dts1.contas table until UpdateContas turns them into INSERT, UPDATE
 * and DELETE statements and runs them in one batch. After any such write, CarregaContas reloads
 * the table from the database, so the grid always ends up showing stored data.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Data;
using System.Diagnostics;
using System.Drawing;
using System.Linq;
using System.Windows.Forms;

namespace financeiro
{
    public partial class Ge_39_00 : Meus_Controles.Form_pai2
    {
        /// <summary>
        /// Company id placed in every query. It starts from the settings value and is replaced when
        /// a CPF/CNPJ lookup in txtCgc finds a client.
        /// </summary>
        int Empresa;
        /// <summary>
        /// Blink phase shared by both message labels. timer_Tick flips it on every tick.
        /// </summary>
        bool MudaCor = false;
        /// <summary>
        /// Set only when Empresa is 1 at show time. It reveals the "Zerar Mov." column and the
        /// client lookup panel.
        /// </summary>
        bool usuarioWelnozo = false;
        /// <summary>
        /// Width of the primary screen's working area, captured once in the constructor.
        /// </summary>
        int largura=0;
        /// <summary>
        /// Query helper used for every read and for the batched writes (RetornaDataSet,
        /// RetornaScalar, RetornaUpdate).
        /// </summary>
        Mestre.classes.comandos_sql sql_ = new Mestre.classes.comandos_sql();
        /// <summary>
        /// Builds the empresa_parametro update statements and logs errors from the code-change
        /// save.
        /// </summary>
        Mestre.classes.sql_padrao1 sqlPadrao_ = new Mestre.classes.sql_padrao1();
        /// <summary>
        /// Synthetic plan rows for the company. They are bound to comboSintetica and merged into
        /// dts4.plano, which feeds the grid's "filho" combo column.
        /// </summary>
        DataTable Sintetico = new DataTable();
        /// <summary>
        /// Separate copy of the accounts used by the mirror combo. Filtering its binding source
        /// therefore never changes the rows shown in the grid.
        /// </summary>
        DataTable ContasEspelho = new DataTable();
        /// <summary>
        /// Copies of the status and group lookup rows for the new-account combos. These replace the
        /// dts4 bindings set up at design time.
        /// </summary>
        DataTable dtSituacao = new DataTable();
        DataTable dtGrupo = new DataTable();


        /// <summary>
        /// Sizes the form to the screen and centres the floating panels horizontally. Example: a
        /// working width of 1920 gives a form 1880 wide, so panelCriaConta (619 wide) gets Left =
        /// 940 - 309 = 631.
        /// </summary>
        public Ge_39_00()
        {
            InitializeComponent();
            this.Top = 0;
            largura = Screen.PrimaryScreen.WorkingArea.Width;
            this.Size = new System.Drawing.Size(largura - 40, Screen.PrimaryScreen.WorkingArea.Height - 150);
            this.Left = 15;
            // The panels are positioned once here; Ge_39_00_Resize is empty, so they do not
            // re-centre when the form is resized later.
            panelCriaConta.Left = this.Width/2-panelCriaConta.Width/2;
            panelCodigo.Left = this.Width/2 - panelCodigo.Width / 2;
            pnPainelTopo.Left = this.Width/2- pnPainelTopo.Width/2;
            pnBotoesInf.Left = this.Width /2-pnBotoesInf.Width/2;


        }
        /// <summary>
        /// Runs the initial load only when the form first appears, after Empresa is known.
        /// </summary>
        private void Ge_39_00_Shown(object sender, EventArgs e)
        {
            lblNomeCliente.Text = "";
            Empresa = Mestre.Properties.Settings.Default.SettingEmpresa;
            
            // Company 1 gets the extra tools: clearing movements from the grid and viewing other
            // clients' plans.
            if (Empresa == 1 )
                usuarioWelnozo = true;
            if (usuarioWelnozo)
            {
                limpar.Visible = true;
                pnelCliente.Visible = true;
            }
           // Accounts are loaded before the plan and lookup tables. The grid's combo cells cannot
           // resolve their values until those tables arrive, so PintaGrid runs again at the end.
           CarregaContas();
            carregaSintetico();
            CarregaTabelas();
            PintaGrid();
        }
        /// <summary>
        /// Loads the company's synthetic accounts. They feed both the new-account combo and the
        /// grid's "Plano Contas Sintético" column.
        /// </summary>
        private void carregaSintetico()
        {
            Sintetico = sql_.RetornaDataSet("SELECT * FROM plano " +
                                            " WHERE empresa_id=" + Empresa + " ORDER BY descricao Asc ").Tables[0];

            // Merge adds rows to dts4.plano without clearing it first. A second call, as after a
            // client lookup, keeps the previous company's rows as well.
            dts4.plano.Merge(Sintetico);
            contaSinteticaBindingSource.DataSource = Sintetico;
            contaSinteticaBindingSource.Sort = "descricao Asc";
            // Sorting is set on the grid's source here as well, so the accounts appear ordered by
            // description once the plan is in place.
            contasBindingSource.Sort = "descricao Asc";

        }
        /// <summary>
        /// Replaces the in-memory accounts with the company's current rows. The Clear also discards
        /// any unsaved edits and deleted rows, which is why every save path calls this afterwards.
        /// </summary>
        private void CarregaContas()
        {
            dts1.contas.Clear();
            dts1.contas.Merge(sql_.RetornaDataSet("SELECT " +
                                                  " *  FROM contas WHERE " +
                                                  " empresa_id = " +  Empresa + 
                                                  " ORDER BY descricao").Tables[0]);
            // The grid sets row colours per row, and new rows have none, so the grid must be
            // repainted after every reload.
            PintaGrid();
        }
        /// <summary>
        /// Reads three lookup tables in one query and splits them by tabela_id. Rows with 33 go to
        /// SituacaoConta and rows with 35 go to GrupoContas; both feed the grid combo columns and
        /// copies for the new-account combos. Rows with 17 go to dts4.tabelasitens for the hidden
        /// "tipo" column.
        /// </summary>
        private void CarregaTabelas()
        {
            DataTable dtTabelas = sql_.RetornaDataSet("SELECT " +
                                                "    *  FROM   tabelasitens " +
                                                "    WHERE " +
                                                "    tabela_id in (17,33,35) " +
                                                "ORDER BY descricao ").Tables[0];          
            if (dtTabelas.Rows.Count > 0)
            {

                // DataTable.Select returns a DataRow array. ImportRow copies only the columns
                // whose names match the target table, here item and descricao.
                var tabela = dtTabelas.Select("tabela_id = 33");
                for (int i = 0; i < System.Linq.Enumerable.Count(tabela); i++)
                {
                    SituacaoConta.ImportRow(tabela[i]);
                }
                // dtSituacao is a separate table, so the new-account combo gets its own currency.
                // Picking a value there does not move anything tied to SituacaoConta.
                dtSituacao.Clear();
                dtSituacao.Merge(SituacaoConta);
                situacaoBindingSource.DataSource = dtSituacao;
                var tabelaGrupo = dtTabelas.Select("tabela_id = 35");
                for (int i = 0; i < System.Linq.Enumerable.Count(tabelaGrupo); i++)
                {
                    GrupoContas.ImportRow(tabelaGrupo[i]);
                }
                dtGrupo.Clear();
                dtGrupo.Merge(GrupoContas);
                grupoBindingSource.DataSource = dtGrupo;
                var tabelaPrincipal = dtTabelas.Select("tabela_id = 17");
                for (int i = 0; i < System.Linq.Enumerable.Count(tabelaPrincipal); i++)
                {
                    dts4.tabelasitens.ImportRow(tabelaPrincipal[i]);
                }
            }            
            
            
            
        }

        /// <summary>
        /// Colours each visible grid row by its situacao and grupo values. Later checks overwrite
        /// earlier ones, so a group colour beats a status colour. Example: situacao 1 with grupo 7
        /// is painted LightGreen, then LightYellow.
        /// </summary>
        private void PintaGrid()
        {

            for (int i = 0; i < grid1.Rows.Count; i++)
            {
                // The direct int casts require every row to hold an integer in situacao and grupo.
                // This holds for rows loaded from the database and for rows added by btnInserir.
                if ((int)grid1.Rows[i].Cells["situacao"].Value == 1)
                    grid1.Rows[i].DefaultCellStyle.BackColor = Color.LightGreen;
                if ((int)grid1.Rows[i].Cells["situacao"].Value == 2)
                    grid1.Rows[i].DefaultCellStyle.BackColor = Color.IndianRed;
                if ((int)grid1.Rows[i].Cells["situacao"].Value == 3)
                    grid1.Rows[i].DefaultCellStyle.BackColor = Color.LightSkyBlue;
                if ((int)grid1.Rows[i].Cells["grupo"].Value == 7) // banco
                    grid1.Rows[i].DefaultCellStyle.BackColor = Color.LightYellow;
                if ((int)grid1.Rows[i].Cells["grupo"].Value == 3)
                    grid1.Rows[i].DefaultCellStyle.BackColor = Color.DarkGray;
                if ((int)grid1.Rows[i].Cells["grupo"].Value == 4)
                    grid1.Rows[i].DefaultCellStyle.BackColor = Color.RoyalBlue;
            }
        }

        /// <summary>
        /// Leaving this handler empty stops the DataGridView from showing its default error dialog.
        /// That dialog can appear when a combo cell holds a value not yet present in its lookup
        /// list.
        /// </summary>
        private void grid1_DataError(object sender, DataGridViewDataErrorEventArgs e)
        {

        }

        /// <summary>
        /// Each of these radios sits in its own coloured panel, except radioTodos, so WinForms does
        /// not make them exclusive. Every handler clears the other six by hand. Those cleared
        /// radios fire their own CheckedChanged, but they do nothing because their Checked is now
        /// false.
        /// </summary>
        private void radioReceber_CheckedChanged(object sender, EventArgs e)
        {
            if (radioReceber.Checked)
            {
                radioPagar.Checked = false;
                radioOutras.Checked = false;
                radioBancos.Checked = false;
                radioTodos.Checked = false;
                radioDespesas.Checked = false;
                radioReceitas.Checked = false;
                FiltroContas();
                // Clearing the name box means a category switch always shows the whole category,
                // not the last name search.
                txtFiltrar.Clear();
            }
        }

        private void radioPagar_CheckedChanged(object sender, EventArgs e)
        {
            if (radioPagar.Checked)
            {
                radioReceber.Checked = false;
                radioOutras.Checked = false;
                radioBancos.Checked = false;
                radioTodos.Checked = false;
                radioDespesas.Checked = false;
                radioReceitas.Checked = false;
                FiltroContas();
                txtFiltrar.Clear();
            }
        }

        private void radioOutras_CheckedChanged(object sender, EventArgs e)
        {
            if (radioOutras.Checked)
            {
                radioPagar.Checked = false;
                radioReceber.Checked = false;
                radioBancos.Checked = false;
                radioTodos.Checked = false;
                radioDespesas.Checked = false;
                radioReceitas.Checked = false;
                FiltroContas();
                txtFiltrar.Clear();
            }
        }

        private void radioBancos_CheckedChanged(object sender, EventArgs e)
        {
            if (radioBancos.Checked)
            {
                radioPagar.Checked = false;
                radioOutras.Checked = false;
                radioReceber.Checked = false;
                radioTodos.Checked = false;
                radioDespesas.Checked = false;
                radioReceitas.Checked = false;
                FiltroContas();
                txtFiltrar.Clear();
            }
        }
        private void radioDespesas_CheckedChanged(object sender, EventArgs e)
        {
            if (radioDespesas.Checked)
            {
                radioPagar.Checked = false;
                radioOutras.Checked = false;
                radioReceber.Checked = false;
                radioTodos.Checked = false;
                radioReceitas.Checked = false;
                radioBancos.Checked = false;
                FiltroContas();
                txtFiltrar.Clear();
            }
        }
        private void radioReceitas_CheckedChanged(object sender, EventArgs e)
        {
            if (radioReceitas.Checked)
            {
                radioPagar.Checked = false;
                radioOutras.Checked = false;
                radioReceber.Checked = false;
                radioTodos.Checked = false;
                radioDespesas.Checked = false;
                radioBancos.Checked = false;
                
                FiltroContas();
                txtFiltrar.Clear();
            }
        }

        private void radioTodos_CheckedChanged(object sender, EventArgs e)
        {
            if (radioTodos.Checked)
            {
                radioPagar.Checked = false;
                radioOutras.Checked = false;
                radioBancos.Checked = false;
                radioReceber.Checked = false;
                radioDespesas.Checked = false;
                radioReceitas.Checked = false;

                FiltroContas();
                txtFiltrar.Clear();
            }
        }
        /// <summary>
        /// Turns the selected radio into a filter on the grid's binding source. Only one radio is
        /// checked at a time, so at most one branch applies. Receber and Pagar leave out groups 3
        /// and 4, and Outras also leaves out group 7, so bank, expense and revenue accounts appear
        /// only under their own radios.
        /// </summary>
        private void FiltroContas()
        {
            if (radioReceber.Checked)
            {
                contasBindingSource.Filter = "situacao = 1 and grupo not in(3,4)"; 
            }
            if (radioPagar.Checked)
            {
                contasBindingSource.Filter = "situacao = 2 and grupo not in(3,4)";
            }
            if (radioOutras.Checked)
            {
                contasBindingSource.Filter = "situacao = 3 and grupo not in(7,3,4)";
            }
            if (radioBancos.Checked)
            {
                contasBindingSource.Filter = "grupo = 7";
            }
            if (radioTodos.Checked)
            {
                contasBindingSource.RemoveFilter();
            }
            if (radioDespesas.Checked)
            {
                contasBindingSource.Filter = "grupo = 3";
            }
            if (radioReceitas.Checked)
            {
                contasBindingSource.Filter = "grupo = 4";
            }
            contasBindingSource.EndEdit();
            // Filtering rebuilds the visible rows, which lose their colours, so they are
            // repainted.
            PintaGrid();

        }

        /// <summary>
        /// Sorting by a header reorders the rows, and the colours do not follow, so the grid is
        /// repainted.
        /// </summary>
        private void grid1_ColumnHeaderMouseClick(object sender, DataGridViewCellMouseEventArgs e)
        {
            PintaGrid();
        }

        /// <summary>
        /// Combines a substring search on descricao with the selected category. Doubling single
        /// quotes keeps a name such as D'AVILA a valid filter literal: '%D''AVILA%'. Unlike
        /// FiltroContas, these expressions test only situacao or grupo and do not exclude groups 3,
        /// 4 or 7. Blank text does nothing, so the current filter stays in place.
        /// </summary>
        private void btnFiltra_Click(object sender, EventArgs e)
        {
            if (txtFiltrar.Text.Trim().Length > 0)
            {

                if (radioReceber.Checked)
                {
                    contasBindingSource.EndEdit();
                    contasBindingSource.Filter = "descricao like" +
                        " '%" + txtFiltrar.Text.Trim().Replace("'", "''") + "%' and situacao = 1";
                    contasBindingSource.EndEdit();
                    PintaGrid();
                }
                if (radioPagar.Checked)
                {
                    contasBindingSource.EndEdit();
                    contasBindingSource.Filter = "descricao like" +
                        " '%" + txtFiltrar.Text.Trim().Replace("'", "''") + "%' and situacao = 2";
                    contasBindingSource.EndEdit();
                    PintaGrid();
                }
                if (radioOutras.Checked)
                {
                    contasBindingSource.EndEdit();
                    contasBindingSource.Filter = "descricao like" +
                        " '%" + txtFiltrar.Text.Trim().Replace("'", "''") + "%' and situacao = 3";
                    contasBindingSource.EndEdit();
                    PintaGrid();
                }
                if (radioBancos.Checked)
                {
                    contasBindingSource.EndEdit();
                    contasBindingSource.Filter = "descricao like" +
                        " '%" + txtFiltrar.Text.Trim().Replace("'", "''") + "%' and grupo = 7";
                    contasBindingSource.EndEdit();
                    PintaGrid();
                }
                if (radioDespesas.Checked)
                {
                    contasBindingSource.EndEdit();
                    contasBindingSource.Filter = "descricao like" +
                        " '%" + txtFiltrar.Text.Trim().Replace("'", "''") + "%' and grupo = 3";
                    contasBindingSource.EndEdit();
                    PintaGrid();
                }
                if (radioReceitas.Checked)
                {
                    contasBindingSource.EndEdit();
                    contasBindingSource.Filter = "descricao like" +
                        " '%" + txtFiltrar.Text.Trim().Replace("'", "''") + "%' and grupo = 4";
                    contasBindingSource.EndEdit();
                    PintaGrid();
                }
                if (radioTodos.Checked)
                {
                    contasBindingSource.EndEdit();
                    contasBindingSource.Filter = "descricao like" +
                        " '%" + txtFiltrar.Text.Trim().Replace("'", "''") + "%'";
                    contasBindingSource.EndEdit();
                    PintaGrid();
                }
            }
           
           
        }

        /// <summary>
        /// Leaving a non-empty name box applies the search. The CancelEventArgs is passed on as
        /// plain EventArgs, and the handler does not use it.
        /// </summary>
        private void txtFiltrar_Validating(object sender, System.ComponentModel.CancelEventArgs e)
        {
            if (txtFiltrar.Text.Length > 0)
            {
                btnFiltra_Click(sender, e);
            }
        }

        /// <summary>
        /// Enter is turned into Tab. Focus then leaves the box, and its Validating handler runs the
        /// search.
        /// </summary>
        private void txtFiltrar_PreviewKeyDown(object sender, PreviewKeyDownEventArgs e)
        {
            if (txtFiltrar.Text.Length > 0)
            {
                if (e.KeyCode == Keys.Return || e.KeyCode == Keys.Enter)
                    SendKeys.Send("{TAB}");
            }
        }

        /// <summary>
        /// The label sets the radio and then calls its handler directly. If the radio was already
        /// checked, no CheckedChanged fires, so this call still reapplies the filter. If it was not
        /// checked, the handler runs twice, which gives the same result.
        /// </summary>
        private void lblReceber_Click(object sender, EventArgs e)
        {
            radioReceber.Checked = true;
            radioReceber_CheckedChanged(sender,e);
        }

        private void lblPagar_Click(object sender, EventArgs e)
        {
            radioPagar.Checked = true;
            radioPagar_CheckedChanged(sender, e);
        }

        private void lblOutras_Click(object sender, EventArgs e)
        {
            radioOutras.Checked = true;
            radioOutras_CheckedChanged(sender, e);
        }

        private void lblDespesas_Click(object sender, EventArgs e)
        {
            radioDespesas.Checked = true;
            radioDespesas_CheckedChanged(sender, e);
        }

        private void lblReceitas_Click(object sender, EventArgs e)
        {
            radioReceitas.Checked = true;
            radioReceitas_CheckedChanged(sender, e);
        }

        private void lblBancos_Click(object sender, EventArgs e)
        {
            radioBancos.Checked = true;
            radioBancos_CheckedChanged(sender, e);
        }

        /// <summary>
        /// Closes the change-code panel. It also enables the grid again, though nothing shown here
        /// disables it.
        /// </summary>
        private void btnFechar_Click(object sender, EventArgs e)
        {
            panelCodigo.Visible = false;
            grid1.Enabled = true;
        }

        /// <summary>
        /// Column indexes follow the grid's column order: 3 is the "Código" button (auxiliar), 9 is
        /// "Excluir" and 10 is "Zerar Mov.". Each branch acts on grid1.CurrentRow, the row the user
        /// just clicked.
        /// </summary>
        private void grid1_CellContentClick(object sender, DataGridViewCellEventArgs e)
        {
            // Opens the change-code panel for the current account. lblAuxiliar keeps the old code,
            // which later steps compare against and search by.
            if (e.ColumnIndex == 3)
            {
                panelCodigo.Visible = true;
                
                lblNomeConta.Text = grid1.CurrentRow.Cells["descricao"].Value.ToString().Trim();
                lblAuxiliar.Text = grid1.CurrentRow.Cells["auxiliar"].Value.ToString().Trim();
                // Saving stays disabled until maskedTextBox1_Validating accepts a new, unused
                // code.
                btnSalvar.Enabled        = false;

            }
            // Deletion passes two checks first. The account must have no corrente rows with
            // situacao true, and its code must not appear as campo_valor in the listed
            // empresa_parametro items.
            if (e.ColumnIndex == 9)
            {
                string consulta = "SELECT count(auxiliar_conta) " +
                                        " FROM corrente " +
                                        " WHERE empresa_id =" +
                                        Empresa + " AND auxiliar_conta =" +
                                        grid1.CurrentRow.Cells["auxiliar"].Value?.ToString() +
                                        " AND situacao = true ";

                // RetornaScalar returns the count as a long.
                long linhas = sql_.RetornaScalar(consulta);
                if (linhas > 0)
                {
                    MessageBox.Show("Não é possível excluir esta conta, " +
                        "pois a mesma possui movimentação !","Atenção...",
                        MessageBoxButtons.OK,
                        MessageBoxIcon.Information);
                }
                else
                {
                    //verifica se é uma conta padrão
                    consulta = $"SELECT * " +
                        $"FROM empresa_parametro " +
                        $"WHERE empresa_id = {Empresa} AND item in(7,13,21,23,24,25,26,27,40,57,61,66,71,72) " +
                        $"AND " +
                        $"campo_valor = {grid1.CurrentRow.Cells["auxiliar"].Value?.ToString()}";
                    DataTable dtDados = sql_.RetornaDataSet(consulta).Tables[0];
                    
                    // An empty result means no company parameter points at this code, so the
                    // account may be removed.
                    if (dtDados.Rows.Count == 0)
                    {
                        if (System.Windows.Forms.DialogResult.Yes ==
                            MessageBox.Show("Deseja excluir esta conta do plano de contas?" +
                            "\n\nEsta operação irá deletar a conta e já atualizará o Banco de dados",
                            "Atenção...",
                            MessageBoxButtons.YesNo,
                            MessageBoxIcon.Question))
                        {
                            // Current is the row the grid is positioned on. Delete marks it
                            // Deleted, and UpdateContas turns that into a DELETE using its
                            // original record_id. CarregaContas then reloads, which removes the
                            // Deleted row from memory.
                            contasBindingSource.EndEdit();
                            ((DataRowView)contasBindingSource.Current).Delete();
                            UpdateContas(dts1.contas);
                            CarregaContas();
                            MessageBox.Show("Banco de dados atualizado com sucesso!", 
                                "Atenção...",
                                MessageBoxButtons.OK,
                                MessageBoxIcon.Information);

                        }
                    }
                    else
                    {
                        MessageBox.Show("Não é possível excluir esta conta, pois a mesma é uma conta padrão do sistema!" +
                            "\n\nPara realizar a remoção da conta entre em contato com o suporte da Welnozo!",
                            "Atenção...",
                            MessageBoxButtons.OK,
                            MessageBoxIcon.Information);
                    }

                }
            }
            // This column is shown only for company 1 (see Ge_39_00_Shown).
            if (e.ColumnIndex == 10)
            {
                if (System.Windows.Forms.DialogResult.Yes ==
                   MessageBox.Show("Deseja excluir a movimentação desta conta?" +
                   "\n\nEsta operação irá deletar a movimentação e já atualizará o Banco de dados!",
                        "Atenção...",
                        MessageBoxButtons.YesNo,
                        MessageBoxIcon.Question))
                {
                    ZeraMovimentacao();
                }
            }
        }
        /// <summary>
        /// Collects every corrente row that shares a nrocomum with any row for this account, using
        /// the self-join. It also collects the account's caixa_movimento rows. Each row is
        /// rewritten with empresa_id 23343 and handed to the sql_padrao1 builders, and the
        /// resulting statements run as one batch.
        /// </summary>
        private void ZeraMovimentacao()
        {
            string consulta = "SELECT DISTINCT c.* " +
                                       " FROM corrente c,corrente c2 " +
                                       " WHERE c.empresa_id = " + Empresa + 
                                       " AND c2.empresa_id = c.empresa_id " +
                                       " AND c2.auxiliar_conta =" +
                                       grid1.CurrentRow.Cells["auxiliar"].Value?.ToString() +
                                       " AND c.nrocomum = c2.nrocomum " +
                                       " ORDER BY c.record_id ";
            DataTable dtCorrente = sql_.RetornaDataSet(consulta).Tables[0];
            consulta = "SELECT * FROM caixa_movimento " +
                       " WHERE empresa_id=" + Empresa + 
                       " AND auxiliar =" + grid1.CurrentRow.Cells["auxiliar"].Value?.ToString();
            DataTable dtCaixaMovimento = sql_.RetornaDataSet(consulta).Tables[0];
            if (dtCorrente.Rows.Count > 0)
            {
                for (int i = 0; i < dtCorrente.Rows.Count; i++)
                {
                    // A blank complemento is filled with "_" before the rows are passed on for
                    // update.
                    if (dtCorrente.Rows[i]["complemento"].ToString().Trim().Length == 0)
                        dtCorrente.Rows[i]["complemento"] = "_";

                    dtCorrente.Rows[i]["empresa_id"] = 23343;
                }

            }
            if (dtCaixaMovimento.Rows.Count > 0)
            {
                for (int i = 0; i < dtCaixaMovimento.Rows.Count; i++)
                {
                    dtCaixaMovimento.Rows[i]["empresa_id"] = 23343;
                }

            }
            // The dts1 tables are cleared first, so the builders see only this account's rows.
            dts1.corrente.Clear();
            dts1.caixa_movimento.Clear();
            dts1.corrente.Merge(dtCorrente);
            dts1.caixa_movimento.Merge(dtCaixaMovimento);

            // Insere no banco de dados
            Mestre.classes.sql_padrao1 sql2 = new Mestre.classes.sql_padrao1();
            try
            {
                List<string> SqlList = new List<string>();
                SqlList.AddRange(sql2.UpdateCorrente(dts1.corrente));
                SqlList.AddRange(sql2.UpdateCaixaMovimento(dts1.caixa_movimento));

                // A result above zero is treated as success. Any exception from building or
                // running the batch is shown to the user and nothing else happens.
                long record_id = sql_.RetornaUpdate(SqlList);
                if (record_id > 0)
                    MessageBox.Show("Banco de dados atualizado com sucesso!",
                                    "Atenção...",
                                    MessageBoxButtons.OK,
                                    MessageBoxIcon.Information);
            }
            catch (Exception f)
            {
                MessageBox.Show(f.Message);
            }
        }

        /// <summary>
        /// Checks a new code against the account being edited. The code must differ from the
        /// current code, and no other account may use it, ignoring the row whose description
        /// matches this account. The result is shown in lblMensagem and controls btnSalvar.
        /// Failures start the one-second blink.
        /// </summary>
        private void maskedTextBox1_Validating(object sender, System.ComponentModel.CancelEventArgs e)
        {
            if (txtAuxiliar.Text.Length > 0)
            {
                // Both sides are parsed as integers, so leading zeros do not matter. Example: 0105
                // and 105 count as the same code.
                if (int.Parse(txtAuxiliar.Text) != int.Parse(lblAuxiliar.Text))
                {
                    // An account with this code but a different description counts as a clash. The
                    // description is escaped the same way as in the name search.
                    DataRow[] result = dts1.contas.Select("auxiliar =" +
                        txtAuxiliar.Text.Trim() + 
                        " AND descricao not in('"+ 
                        lblNomeConta.Text.Trim().Replace("'", "''") + "')");
                    if (System.Linq.Enumerable.Count(result) > 0)
                    {
                        lblMensagem.Text = "Código digitado já está sendo utilizado!";
                        lblMensagem.ForeColor = Color.Red;
                        timer.Interval = 1000;
                        timer.Start();
                        btnSalvar.Enabled = false;
                    }
                    else
                    {
                        lblMensagem.Text = "Código disponível!";
                        lblMensagem.ForeColor = Color.Navy;
                        // Stopping the timer leaves the label in the Navy colour set just above.
                        timer.Stop();
                        btnSalvar.Enabled = true;
                    }
                }
                else
                {
                    lblMensagem.Text = "Insira um código diferente do atual!";
                    lblMensagem.ForeColor = Color.Red;
                    timer.Interval = 1000;
                    timer.Start();
                    btnSalvar.Enabled = false;
                }

            }
        }

        /// <summary>
        /// Alternates both message labels between Navy and Red on each tick. With the 1000 ms
        /// interval set by the validators, a failing message changes colour once a second until
        /// timer.Stop is called.
        /// </summary>
        private void timer_Tick(object sender, EventArgs e)
        {
            if (!MudaCor)
            {
                lblMensagem.ForeColor   = Color.Navy;
                lblAdicionar_mensagem.ForeColor = Color.Navy;
                MudaCor = true;
            }
            else
            {
                lblMensagem.ForeColor = Color.Red;
                lblAdicionar_mensagem.ForeColor = Color.Red;
                MudaCor = false;
            }
        }

        /// <summary>
        /// Emptying the box clears the message and stops the blink, so an old verdict does not stay
        /// on screen.
        /// </summary>
        private void txtAuxiliar_TextChanged(object sender, EventArgs e)
        {
            if (txtAuxiliar.Text.Trim().Length == 0)
            {
                timer.Stop();
                lblMensagem.Text = "";
                btnSalvar.Enabled = false;
            }
        }

        /// <summary>
        /// Renames an account code everywhere in one batch. Matching empresa_parametro entries come
        /// first, then corrente, caixa_movimento, centro_custo_m and finally contas, all matched on
        /// the old code in lblAuxiliar. Example: old 105 and new 230 turn every "= 105" reference
        /// of this company into 230.
        /// </summary>
        private void btnSalvar_Click(object sender, EventArgs e)
        {
            if (txtAuxiliar.Text.Trim().Length > 0)
            {
                if (System.Windows.Forms.DialogResult.Yes ==
                    MessageBox.Show("Esta alteração pode levar alguns minutos" +
                    " dependendo do número de movimentações da conta " +
                    "\n\nDeseja continuar assim mesmo ?", "Atenção...", 
                    MessageBoxButtons.YesNo, 
                    MessageBoxIcon.Question))

                {

                    // atualiza a conta na empresa_parametros
                    try
                    {
                        List<string> SqlList = new List<string>();
                        DataTable dtparametros = sql_.RetornaDataSet(
                            "SELECT * From empresa_parametro " +
                            " WHERE empresa_id =" +
                            Empresa +
                            " AND item in(7,13,21,23,24,25,26,27,40,57,61,66,71,72)")
                            .Tables[0];
                        if (dtparametros.Rows.Count > 0)
                        {
                            for (int i = 0; i < dtparametros.Rows.Count; i++)
                            {
                                // campo_valor is cast straight to int, and only parameter rows
                                // that hold exactly the old code are changed.
                                if ((int)dtparametros.Rows[i]["campo_valor"] ==
                                    int.Parse(lblAuxiliar.Text.Trim()))
                                {
                                    dtparametros.Rows[i]["campo_valor"] =
                                txtAuxiliar.Text.Trim();
                                }
                            }
                        }
                        dts3.empresa_parametro.Clear();
                        dts3.empresa_parametro.Merge(dtparametros);
                        SqlList.AddRange(sqlPadrao_.UpdateEmpresaParametro(dts3.empresa_parametro));
                        // The in-memory row is moved to the new code as well. The CarregaContas
                        // call after the batch replaces it with the stored row either way.
                        contasBindingSource.Position =
                            contasBindingSource.Find("auxiliar",
                            lblAuxiliar.Text);
                        ((DataRowView)contasBindingSource.Current)["auxiliar"] =
                            txtAuxiliar.Text.Trim();
                        contasBindingSource.EndEdit();
                        string sqlParam = "UPDATE corrente SET auxiliar_conta =" +
                            txtAuxiliar.Text.Trim() + " WHERE empresa_id =" +
                            Empresa + " AND auxiliar_conta = " + lblAuxiliar.Text;
                        SqlList.Add(sqlParam);

                        sqlParam = "UPDATE caixa_movimento SET auxiliar =" +
                          txtAuxiliar.Text.Trim() + " WHERE empresa_id =" +
                          Empresa + " AND auxiliar = " + lblAuxiliar.Text;
                        SqlList.Add(sqlParam);
                        sqlParam = "UPDATE centro_custo_m SET auxiliar_c =" +
                          txtAuxiliar.Text.Trim() + " WHERE empresa_id =" +
                          Empresa + " AND auxiliar_c = " + lblAuxiliar.Text;
                        SqlList.Add(sqlParam);
                        sqlParam = "UPDATE contas SET auxiliar =" +
                         txtAuxiliar.Text.Trim() + " WHERE empresa_id =" +
                         Empresa + " AND auxiliar = " + lblAuxiliar.Text;
                        SqlList.Add(sqlParam);
                        // All statements go through a single RetornaUpdate call. Its return value
                        // is not checked here, so the success message depends only on no exception
                        // being thrown.
                        sql_.RetornaUpdate(SqlList);
                        CarregaContas();
                        MessageBox.Show("Banco de dados atualizado com sucesso!",
                            "Atenção...", MessageBoxButtons.OK,
                            MessageBoxIcon.Information);
                        panelCodigo.Visible = false;
                    }
                    catch (Exception erro)
                    {
                        // Errors are recorded through relata_erros with the form name and stack
                        // trace, then shown to the user. The panel stays open.
                        sqlPadrao_.relata_erros(this.Name,
                           erro.Message, "btnSalvar_Click()",
                           erro.StackTrace);
                        MessageBox.Show(erro.Message);
                    }
                }
            }
            else
            {
                btnSalvar.Enabled = false;
            }
        }


        /// <summary>
        /// Mirroring turns the category radios and the mirror combo on or off. Turning it off also
        /// clears the combo selection, so comboEspelho_SelectedIndexChanged stops copying values.
        /// </summary>
        private void ckEspelho_Click(object sender, EventArgs e)
        {
            if(ckEspelho.Checked)
            {
                comboEspelho.Enabled = true;
                panelRadioFiltro.Enabled = true;
            }
            if (!ckEspelho.Checked)
            {
                comboEspelho.Enabled = false;
                comboEspelho.SelectedIndex = -1;
                panelRadioFiltro.Enabled = false;
            }

        }

        /// <summary>
        /// Prepares the new-account panel. It copies the accounts into the mirror table and
        /// suggests the highest existing code plus one. Example: codes 37, 101 and 250 give 251.
        /// </summary>
        private void btnAdd_Click(object sender, EventArgs e)
        {
            int novoCodigo = 0;
            ContasEspelho.Clear();
            ContasEspelho.Merge(dts1.contas);
            contasEspelhoBindingSource.DataSource = ContasEspelho;
            contasEspelhoBindingSource.Sort = "descricao Asc";
            for (int i = 0; i < dts1.contas.Rows.Count; i++)
            {
                if (novoCodigo < Convert.ToInt32(dts1.contas.Rows[i]["auxiliar"]))
                {
                    novoCodigo = Convert.ToInt32(dts1.contas.Rows[i]["auxiliar"]);
                }
            }
            novoCodigo += 1;
            // A suggestion of 10000 or more is not written, so the code box keeps its previous
            // text and the user must type one.
            if (novoCodigo < 10000)
            {
                txtNovoCodigo.Text = novoCodigo.ToString().Trim();
                VerificaCodigo();
            }
            // Default choices are group 1, synthetic account 1 and status 3. Setting status 3
            // fires comboSituacao_SelectedIndexChanged, which clears and disables the SC and TI
            // boxes.
            comboGrupo.SelectedValue = 1;
            comboSintetica.SelectedValue = 1;
            comboSituacao.SelectedValue = 3;
            checkSub.Checked = false;
            checkTi.Checked = false;
            radioNovaTodos.Checked = true;
            // The handlers are called directly so the mirror filter and the enabled state are
            // reset to match the values just set.
            radioNovaReceber_Click(sender, e);
            ckEspelho.Checked = false;
            ckEspelho_Click(sender, e);
            txtDescricao.Clear();
            panelCriaConta.Visible = true;
            txtDescricao.Focus();
        }

        private void btnFechaCriaConta_Click(object sender, EventArgs e)
        {
            panelCriaConta.Visible = false;
        }

        /// <summary>
        /// Adds the new account to dts1.contas and saves it at once. UpdateContas issues an INSERT
        /// for it only if its record_id is negative. Because every changed row is sent, other
        /// pending grid edits are saved in the same batch.
        /// </summary>
        private void btnInserir_Click(object sender, EventArgs e)
        {
            if (txtDescricao.Text.Trim().Length > 0)
            {
                if (txtNovoCodigo.Text.Trim().Length > 0)
                {
                    contasBindingSource.AddNew();
                    ((DataRowView)contasBindingSource.Current)["empresa_id"] = Empresa;
                    ((DataRowView)contasBindingSource.Current)["descricao"] = txtDescricao.Text.Trim();
                    ((DataRowView)contasBindingSource.Current)["auxiliar"] = txtNovoCodigo.Text.Trim();
                    ((DataRowView)contasBindingSource.Current)["filho"] = comboSintetica.SelectedValue;
                    ((DataRowView)contasBindingSource.Current)["sub_conta"] = checkSub.Checked;
                    ((DataRowView)contasBindingSource.Current)["tipo"] = 11;
                    ((DataRowView)contasBindingSource.Current)["titulos"] = checkTi.Checked;
                    ((DataRowView)contasBindingSource.Current)["situacao"] = comboSituacao.SelectedValue;
                    ((DataRowView)contasBindingSource.Current)["grupo"] = comboGrupo.SelectedValue;
                    ((DataRowView)contasBindingSource.Current)["contabil"] = false;
                    ((DataRowView)contasBindingSource.Current)["financeiro"] = false;
                    contasBindingSource.EndEdit();
                    UpdateContas(dts1.contas);
                    // The Find is done before the reload. CarregaContas then rebuilds the rows
                    // from the database.
                    contasBindingSource.Position = contasBindingSource.Find("auxiliar", txtNovoCodigo.Text.Trim());
                    panelCriaConta.Visible = false;
                    CarregaContas();

                }
                else
                {
                    MessageBox.Show("Digite o código da conta no campo 'Código:'!" +
                        "\nEste campo não pode ficar vazio!", "Atenção...", MessageBoxButtons.OK,
                        MessageBoxIcon.Hand);
                }
            }
            else
            {
                MessageBox.Show("Digite o nome da conta no campo 'Nome da Conta:'!" +
                     "\nEste campo não pode ficar vazio!", "Atenção...", MessageBoxButtons.OK,
                        MessageBoxIcon.Hand);
            }
        }
        /// <summary>
        /// Looks for the code among the loaded accounts only and shows the result in the add panel.
        /// A used code disables btnInserir and starts the blink; a free code enables it.
        /// </summary>
        private void VerificaCodigo()
        {
            DataRow[] result = dts1.contas.Select("auxiliar =" + txtNovoCodigo.Text.Trim());
            if (System.Linq.Enumerable.Count<DataRow>(result) > 0)
            {
                lblAdicionar_mensagem.Text = "Código digitado já está sendo utilizado!";
                lblAdicionar_mensagem.ForeColor = Color.Red;
                timer.Interval = 1000;
                timer.Start();
                btnInserir.Enabled = false;
            }
            else
            {
                lblAdicionar_mensagem.Text = "Código disponível!";
                lblAdicionar_mensagem.ForeColor = Color.Navy;
                timer.Stop();
                btnInserir.Enabled = true;
            }
        }
        /// <summary>
        /// Runs the check only when the masked box has text, so the filter expression never ends in
        /// an empty value.
        /// </summary>
        private void txtNovoCodigo_Validating(object sender, System.ComponentModel.CancelEventArgs e)
        {
            if (txtNovoCodigo.Text.Length > 0)
            {
                VerificaCodigo();
            }
        }

        /// <summary>
        /// Clearing the code stops the blink, but it leaves btnInserir in whatever state the last
        /// check set.
        /// </summary>
        private void txtNovoCodigo_TextChanged(object sender, EventArgs e)
        {
            if (txtNovoCodigo.Text.Trim().Length == 0)
            {
                timer.Stop();
                lblAdicionar_mensagem.Text = "";
            }
       
        }

        /// <summary>
        /// Enter moves focus on, which triggers the validation above.
        /// </summary>
        private void txtNovoCodigo_PreviewKeyDown(object sender, PreviewKeyDownEventArgs e)
        {
            if (e.KeyCode == Keys.Return || e.KeyCode == Keys.Enter)
                SendKeys.Send("{TAB}");
        }

        /// <summary>
        /// Shared Click handler for all seven mirror radios. They share one panel, so WinForms
        /// keeps them exclusive. The filter mirrors FiltroContas, except that Receber and Pagar do
        /// not exclude groups 3 and 4. The settings are then re-copied from whatever the combo now
        /// selects.
        /// </summary>
        private void radioNovaReceber_Click(object sender, EventArgs e)
        {
            if (radioNovaReceber.Checked)
                contasEspelhoBindingSource.Filter = "situacao = 1";
            if (radioNovaPagar.Checked)
                contasEspelhoBindingSource.Filter = "situacao = 2";
            if (radioNovaOutras.Checked)
                contasEspelhoBindingSource.Filter = "situacao = 3 AND grupo not in (7)";
            if (radioNovaBancos.Checked)
                contasEspelhoBindingSource.Filter = " grupo = 7";
            if (radioNovaDespesas.Checked)
                contasEspelhoBindingSource.Filter = " grupo = 3";
            if (radioNovaReceitas.Checked)
                contasEspelhoBindingSource.Filter = " grupo = 4";
            if (radioNovaTodos.Checked)
                contasEspelhoBindingSource.RemoveFilter();
            contasEspelhoBindingSource.EndEdit();
            comboEspelho_SelectedIndexChanged(sender, e);
        }

        /// <summary>
        /// Copies the synthetic account, group, status, SC and TI values of the chosen mirror
        /// account into the new-account fields. A SelectedIndex of -1 means nothing is selected, so
        /// nothing is copied.
        /// </summary>
        private void comboEspelho_SelectedIndexChanged(object sender, EventArgs e)
        {
            if (!(comboEspelho.SelectedIndex < 0))
            {
                situacaoBindingSource.EndEdit();
                grupoBindingSource.EndEdit();
                contaSinteticaBindingSource.EndEdit();
                contasEspelhoBindingSource.EndEdit();
                // Find locates the row by its auxiliar code in the mirror source, so Current
                // points at the chosen account before its fields are read.
                contasEspelhoBindingSource.Position =
                    contasEspelhoBindingSource.Find("auxiliar",
                    comboEspelho.SelectedValue);
                comboSintetica.SelectedValue = 
                    ((DataRowView)contasEspelhoBindingSource.Current)["filho"];
                comboGrupo.SelectedValue =
                    ((DataRowView)contasEspelhoBindingSource.Current)["grupo"];
                // Setting the status here fires comboSituacao_SelectedIndexChanged. The sub_conta
                // and titulos values are copied after it, so a status-3 mirror still ends with its
                // own SC and TI values, even though those boxes stay disabled.
                comboSituacao.SelectedValue =
                    ((DataRowView)contasEspelhoBindingSource.Current)["situacao"];
                checkSub.Checked = (bool)
                    ((DataRowView)contasEspelhoBindingSource.Current)["sub_conta"];
                checkTi.Checked = (bool)
                    ((DataRowView)contasEspelhoBindingSource.Current)["titulos"];
            }
            
        }

        /// <summary>
        /// Saves the user's in-place grid edits. Cell edits are committed first so HasChanges sees
        /// them. The save is refused if any visible row has a blank description; column 2 is
        /// "descricao". Rows hidden by the current filter are not part of this check.
        /// </summary>
        private void btnAtualizar_Click(object sender, EventArgs e)
        {
            bool StatusSalvar = false;
            grid1.EndEdit();
            contasBindingSource.EndEdit();
            if (dts1.HasChanges())
            {
                for (int i = 0; i < grid1.RowCount; i++)
                {
                    if(grid1.Rows[i].Cells[2].Value.ToString().Trim().Length==0)
                    {
                        StatusSalvar = true;
                    }
                }
                if(!StatusSalvar)
                {
                    if (System.Windows.Forms.DialogResult.Yes ==
                        MessageBox.Show("Deseja atualizar as contas alteradas?", "Atenção...",
                        MessageBoxButtons.YesNo, MessageBoxIcon.Question))
                    {
                        // UpdateContas sends every added, changed or deleted row, and the reload
                        // afterwards clears the change state.
                        UpdateContas(dts1.contas);
                        MessageBox.Show("Banco de dados atualizado com sucesso!", "Atenção...", MessageBoxButtons.OK,
                        MessageBoxIcon.Information);
                        CarregaContas();
                    }
                }
                else
                {
                    MessageBox.Show("Campo 'Descrição da conta Analítica' não pode ficar em branco!", 
                        "Atenção...", MessageBoxButtons.OK,
                        MessageBoxIcon.Information);
                }


            }
            else
            {
                MessageBox.Show("Sem alterações!", "Atenção...", MessageBoxButtons.OK,
                        MessageBoxIcon.Information);
            }
        }


        /// <summary>
        /// Looks up a client by CPF/CNPJ in diversos and, if one is found, switches Empresa to that
        /// client's record_id. The accounts and plan are then reloaded. Every later query and save
        /// on this form uses the new id.
        /// </summary>
        private void txtCgc_Validating(object sender, CancelEventArgs e)
        {
            if (txtCgc.Text.Trim().Length > 0)
            {
                DataTable dtCli = sql_.RetornaDataSet("SELECT * FROM " +
                        "diversos WHERE cgc_cic = '" + txtCgc.Text.Trim().Replace("'", "''") + "'")
                        .Tables[0];
                if (dtCli.Rows.Count > 0)
                {
                    Empresa = (int)dtCli.Rows[0]["record_id"];
                    lblNomeCliente.Text = "CLIENTE: " + dtCli.Rows[0]["nome"].ToString().Trim();
                    CarregaContas();
                    carregaSintetico();
                }


            }

        }

        /// <summary>
        /// A status of 3 turns off and clears both the sub-account and titles options; any other
        /// status enables them again.
        /// </summary>
        private void comboSituacao_SelectedIndexChanged(object sender, EventArgs e)
        {
            try
            {
                
                // The empty catch absorbs the failure when SelectedValue is not an int, for
                // example null while the combo is still being bound.
                if ((int)comboSituacao.SelectedValue == 3)
                {
                    checkSub.Checked = false;
                    checkSub.Enabled = false;
                    checkTi.Enabled = false;
                    checkTi.Checked = false;
                }
                else
                {
                    checkTi.Enabled = true;
                    checkSub.Enabled = true;
                }
            }
            catch { }
            
        }

        private void Ge_39_00_Resize(object sender, EventArgs e)
        {
            
        }
        /// <summary>
        /// Turns the table's pending changes into SQL and runs them in one batch. Deleted rows with
        /// a positive original record_id become DELETEs. Other changed rows become an INSERT when
        /// record_id is negative, or an UPDATE by record_id otherwise. Unchanged rows are skipped.
        /// </summary>
        private void UpdateContas(dataset.dts1.contasDataTable datasetContas)
        {
            List<string> SqlList = new List<string>();
            List<string> logAlteracoes = new List<string>(); // Lista para registrar alterações

            for (int i = 0; i < datasetContas.Rows.Count; i++)
            {
                if (datasetContas.Rows[i].RowState != DataRowState.Deleted)
                {
                    if (datasetContas.Rows[i].RowState != DataRowState.Unchanged)
                    {
                        if ((int)datasetContas.Rows[i]["record_id"] < 0)
                        {
                            // Null fields read as an empty string and are written as 0, FALSE or
                            // ''. Booleans are written as True or False, and descriptions have
                            // their single quotes doubled.
                            string Sql = "INSERT INTO contas " +
                                " (empresa_id, descricao, auxiliar, " +
                                 "filho, sub_conta, tipo, titulos, situacao, " +
                                " grupo, contabil, financeiro, padrao) " +
                                " VALUES ( " +
                               string.Join(",", new string[] {
                                string.IsNullOrEmpty(datasetContas.Rows[i]["empresa_id"].ToString()) ? "0" : datasetContas.Rows[i]["empresa_id"].ToString(),
                                string.IsNullOrEmpty(datasetContas.Rows[i]["descricao"].ToString()) ? "''" : "'" + datasetContas.Rows[i]["descricao"].ToString().Replace("'", "''") + "'",
                                string.IsNullOrEmpty(datasetContas.Rows[i]["auxiliar"].ToString()) ? "0" : datasetContas.Rows[i]["auxiliar"].ToString(),
                                string.IsNullOrEmpty(datasetContas.Rows[i]["filho"].ToString()) ? "0" : datasetContas.Rows[i]["filho"].ToString(),
                                string.IsNullOrEmpty(datasetContas.Rows[i]["sub_conta"].ToString()) ? "FALSE" : datasetContas.Rows[i]["sub_conta"].ToString(),
                                string.IsNullOrEmpty(datasetContas.Rows[i]["tipo"].ToString()) ? "0" : datasetContas.Rows[i]["tipo"].ToString(),
                                string.IsNullOrEmpty(datasetContas.Rows[i]["titulos"].ToString()) ? "FALSE" : datasetContas.Rows[i]["titulos"].ToString(),
                                string.IsNullOrEmpty(datasetContas.Rows[i]["situacao"].ToString()) ? "0" : datasetContas.Rows[i]["situacao"].ToString(),
                                string.IsNullOrEmpty(datasetContas.Rows[i]["grupo"].ToString()) ? "0" : datasetContas.Rows[i]["grupo"].ToString(),
                                string.IsNullOrEmpty(datasetContas.Rows[i]["contabil"].ToString()) ? "FALSE" : datasetContas.Rows[i]["contabil"].ToString(),
                                string.IsNullOrEmpty(datasetContas.Rows[i]["financeiro"].ToString()) ? "FALSE" : datasetContas.Rows[i]["financeiro"].ToString(),
                                string.IsNullOrEmpty(datasetContas.Rows[i]["padrao"].ToString()) ? "FALSE" : datasetContas.Rows[i]["padrao"].ToString()
                                }) + ")";
                            SqlList.Add(Sql);
                        }
                        else
                        {
                            string Sql = "UPDATE contas " +
                                "SET empresa_id = " + (string.IsNullOrEmpty(datasetContas.Rows[i]["empresa_id"].ToString()) ? "0" : datasetContas.Rows[i]["empresa_id"].ToString()) +
                                ", descricao = " + (string.IsNullOrEmpty(datasetContas.Rows[i]["descricao"].ToString()) ? "''" : "'" + datasetContas.Rows[i]["descricao"].ToString().Replace("'", "''") + "'") +
                                ", auxiliar = " + (string.IsNullOrEmpty(datasetContas.Rows[i]["auxiliar"].ToString()) ? "0" : datasetContas.Rows[i]["auxiliar"].ToString()) +
                                ", filho = " + (string.IsNullOrEmpty(datasetContas.Rows[i]["filho"].ToString()) ? "0" : datasetContas.Rows[i]["filho"].ToString()) +
                                ", sub_conta = " + (string.IsNullOrEmpty(datasetContas.Rows[i]["sub_conta"].ToString()) ? "FALSE" : datasetContas.Rows[i]["sub_conta"].ToString()) +
                                ", tipo = " + (string.IsNullOrEmpty(datasetContas.Rows[i]["tipo"].ToString()) ? "0" : datasetContas.Rows[i]["tipo"].ToString()) +
                                ", titulos = " + (string.IsNullOrEmpty(datasetContas.Rows[i]["titulos"].ToString()) ? "FALSE" : datasetContas.Rows[i]["titulos"].ToString()) +
                                ", situacao = " + (string.IsNullOrEmpty(datasetContas.Rows[i]["situacao"].ToString()) ? "0" : datasetContas.Rows[i]["situacao"].ToString()) +
                                ", grupo = " + (string.IsNullOrEmpty(datasetContas.Rows[i]["grupo"].ToString()) ? "0" : datasetContas.Rows[i]["grupo"].ToString()) +
                                ", contabil = " + (string.IsNullOrEmpty(datasetContas.Rows[i]["contabil"].ToString()) ? "FALSE" : datasetContas.Rows[i]["contabil"].ToString()) +
                                ", financeiro =" + (string.IsNullOrEmpty(datasetContas.Rows[i]["financeiro"].ToString()) ? "FALSE" : datasetContas.Rows[i]["financeiro"].ToString()) +
                                ", padrao =" + (string.IsNullOrEmpty(datasetContas.Rows[i]["padrao"].ToString()) ? "FALSE" : datasetContas.Rows[i]["padrao"].ToString()) +
                                " WHERE record_id = " +
                                datasetContas.Rows[i]["record_id"].ToString();
                            SqlList.Add(Sql);
                        }
                    }
                }
                else
                {
                    // A deleted row can no longer be read through its current version, so its key,
                    // code and description come from DataRowVersion.Original.
                    if (
                       int.Parse(datasetContas.Rows[i]["record_id", DataRowVersion.Original].ToString()) >
                         0)
                    {
                        string Sql = "DELETE FROM " +
                            "contas WHERE record_id=" +
                            datasetContas.Rows[i]["record_id", DataRowVersion.Original].ToString();
                        SqlList.Add(Sql);
                        // Only deletions are logged. Inserts and updates are not listed in the
                        // email.
                        logAlteracoes.Add($"Removido: {datasetContas.Rows[i]["auxiliar", DataRowVersion.Original]} - " +
                            $"{datasetContas.Rows[i]["descricao", DataRowVersion.Original]}");

                    }
                }
            }
            // A result above zero sends the notification email. Its body lists the removed
            // accounts and is sent even when that list is empty. Otherwise an error message is
            // shown. The table's row states are not accepted here; callers reload with
            // CarregaContas afterwards.
            long record_id = sql_.RetornaUpdate(SqlList);
            if (record_id > 0)
            {
                padrao.utilitarios.EnviarEmail("Plano de Contas Analítico: ", $"<b>Alterações em contas analíticas:</b><br><br> {string.Join("<br>", logAlteracoes)}", true);
            }
            else
            {
                System.Windows.Forms.MessageBox.Show("Erro ao atualizar dados!",
                                                         "Atenção!",
                                                         System.Windows.Forms.MessageBoxButtons.OK,
                                                         System.Windows.Forms.MessageBoxIcon.Exclamation);
            }
        }
     
    }
}
