/*
 * Order screen helpers that load an order and its related rows from the database, validate and
 * color the item grid, hand tax calculation to another form, and export the order as a PDF to send
 * by e-mail. Procura_pedido finds the order header by order, note, coupon, service-order or
 * production-order number. Procura_itens_movimento and carrega_comissoes then load items, lots,
 * cash movements and commissions by the number in txtPedido. Most methods read and write shared
 * form state such as the dts datasets, grid1, Empresa_id, modelo_nota and NotaNumero.
 * MetodoEnviarEmail chains CriaPDF, EnviarEmail and the deletion of the temporary file, in that
 * order.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Data;
using System.Drawing;
using System.IO;
using System.Net.Mail;
using System.Windows.Forms;
using Mestre.classes;
using Meus_Controles;
using Npgsql;
using CrystalDecisions.CrystalReports.Engine;
using CrystalDecisions.Shared;
using nota;

namespace financeiro
{
    public partial class Ge_23_23 : Meus_Controles.Form_pai2
    {
        #region Metodos e funcoes de manipulação visual

        /// <summary>
        /// Colors every grid row by its state and stops at the first matching case: removed rows,
        /// then product type 3, then the low-stock check. tipo1 values 2 and 12 are tested
        /// afterwards, so their colors replace any colors set earlier for that row.
        /// </summary>
        public void colorir_grid()
        {
            // For the companies in this list the whole coloring pass is skipped unless the current
            // user's TipoUsuario is 2.
            List<int> vEmpresaContemInativos = new List<int>() { 258892, 234822, 263876, 252582, 153380, 296122 };
            if (vEmpresaContemInativos.Contains(Empresa) && Mestre.Ge_00_00.mestre.TipoUsuario != 2)
            {
                return;
            }

            // Rows that match no case keep whatever style they already had, because no row is
            // reset to a default color before being tested.
            for (int i = 0; i < grid1.Rows.Count; i++)
            {
                // The cast needs the lixeira cell to hold a bool. A false value marks the row as
                // removed and shows the removed-items panel. This method never hides that panel
                // again.
                if (!(bool)grid1.Rows[i].Cells["lixeira"].Value)
                {
                    panel_lixeira.Visible = true;
                    grid1.Rows[i].DefaultCellStyle.BackColor = Color.LightSalmon;
                }
                else
                {
                    // Type 3 products are painted yellow with blue text and skip the stock
                    // comparison entirely.
                    if (Convert.ToInt32(grid1.Rows[i].Cells["tipo_produto"].Value) == 3)
                    {
                        DataGridViewRow r = grid1.Rows[i];
                        r.DefaultCellStyle.BackColor = Color.Yellow;
                        r.DefaultCellStyle.ForeColor = Color.DodgerBlue;
                    }
                    else
                    {
                        // The stock comparison runs only while the "show lower stock" box is
                        // checked. Otherwise the row's colors are left unchanged.
                        if (ckMostrarEstoqueMenor.Checked)
                        {
                            // The stock warning is suppressed once the loaded order's situacao
                            // flag is true. With no order row loaded, the warning stays active.
                            bool vPedidoValido = true;

                            if (dts4.pedido.Rows.Count > 0)
                            {
                                if (Convert.ToBoolean(dts4.pedido.Rows[0]["situacao"]))
                                {
                                    vPedidoValido = false;
                                }
                            }
                            else
                            {
                                vPedidoValido = true;
                            }

                            // Red text flags items whose stock is below the ordered amount. For
                            // example, qtd_estoque 4 against quantidade 5 gives 4 < 5, so the row
                            // turns red while the order is open. With 5 against 5 the row stays
                            // blue.
                            if (Convert.ToDecimal(grid1.Rows[i].Cells["qtd_estoque"].Value) < Convert.ToDecimal(grid1.Rows[i].Cells["quantidade"].Value) && vPedidoValido)
                            {
                                DataGridViewRow r = grid1.Rows[i];
                                r.DefaultCellStyle.BackColor = Color.White;
                                r.DefaultCellStyle.ForeColor = Color.Red;
                            }
                            else
                            {
                                DataGridViewRow r = grid1.Rows[i];
                                r.DefaultCellStyle.BackColor = Color.White;
                                r.DefaultCellStyle.ForeColor = Color.DodgerBlue;
                            }
                        }                        
                    }


                    // Applied after the branches above, so a row whose tipo1 is 2 ends up light
                    // green even if it was flagged red for stock.
                    if (Convert.ToInt32(grid1.Rows[i].Cells["tipo1"].Value) == 2)
                    {
                        DataGridViewRow r = grid1.Rows[i];
                        r.DefaultCellStyle.BackColor = Color.LightGreen;
                        r.DefaultCellStyle.ForeColor = Color.Black;
                    }
                    
                    if (Convert.ToInt32(grid1.Rows[i].Cells["tipo1"].Value) == 12)
                    {
                        DataGridViewRow r = grid1.Rows[i];
                        r.DefaultCellStyle.BackColor = Color.LightPink;
                        r.DefaultCellStyle.ForeColor = Color.Black;
                    }
                }
            }
            // Forces a repaint so the new row styles show at once.
            grid1.Refresh();
        }

        public void Verifica_cfos_produtos()
        {
            grid1.EndEdit();
            pedido_itemBindingSource.EndEdit();
            for (int i = 0; i < dts4.pedido_item.Rows.Count; i++)
            {
                if (dts4.pedido_item[i].RowState != DataRowState.Deleted && dts4.pedido_item.Rows[i].RowState != DataRowState.Detached)
                {
                    if (Convert.ToInt32(dts4.pedido_item.Rows[i]["tipo_produto"]) != 3)
                    {
                        if (Convert.ToInt32(dts4.pedido_item.Rows[i]["tipo_produto"]) != 7)
                        {
                            if (Convert.ToInt32(dts4.pedido_item.Rows[i]["tipo_produto"]) != 2)
                            {
                                
                            }
                        }
                    }
                }
            }
        }



        /// <summary>
        /// Reloads the unit and CFO lookup tables, then reads this company's empresa_parametro rows
        /// with item 36 into ImpressoraFiscal.
        /// </summary>
        private void Verifica_imp_fiscal()
        {
            comandos_sql vSql = new comandos_sql();
            // Each table is cleared before Merge. Otherwise calling this method again would merge
            // the same rows on top of the old ones.
            dts5.unidade.Clear();
            dts5.unidade.Merge(vSql.RetornaDataSet("select * FROM unidade").Tables[0]);

            dts1.cfo.Clear();
            dts1.cfo.Merge(vSql.RetornaDataSet("SELECT * FROM cfo").Tables[0]);

            ImpressoraFiscal = vSql.RetornaDataSet("SELECT *  FROM  empresa_parametro WHERE empresa_id=" + Empresa_id +
                                    "  AND  item=36").Tables[0];
        }


        #endregion

        /// <summary>
        /// Warns about, and optionally blocks, a client whose oldest open overdue title is older
        /// than the day limit stored in parameter item 22. Nothing happens when the parameter is
        /// missing, blank or not greater than zero.
        /// </summary>
        public void Verifica_cliente_devendo(int id, bool menssagem)
        {
            DataRow[] vParametro = dts3.empresa_parametro.Select("item = 22");
            if (vParametro.Length > 0)
            {
                if (!string.IsNullOrEmpty(vParametro[0]["campo_string"].ToString()))
                {
                    // campo_string must hold an integer here. Any other text makes Convert.ToInt32
                    // throw.
                    int vDiasPrazo = Convert.ToInt32(vParametro[0]["campo_string"]);
                    if (vDiasPrazo > 0)
                    {
                        // Takes the earliest due date among this client's active titles that still
                        // have a positive balance and are past today. Movements whose tipo is 1
                        // are left out. MIN returns one row with a null date when nothing matches,
                        // and the string check below handles that.
                        DataTable vDtVencidos = sql_.RetornaDataSet("SELECT MIN(t.vencimento) AS vencimento " +
                                                                    "FROM titulos t, corrente c " +
                                                                    " WHERE t.empresa_id =" + Empresa_id +
                                                                    " AND c.empresa_id = t.empresa_Id " +
                                                                    " AND c.numero = t.origem" +
                                                                    " AND c.diversos_id = " + id +
                                                                    " AND c.situacao = true" +
                                                                    " AND t.situacao = true" +
                                                                    " AND t.saldo > 0 " +
                                                                    " AND c.tipo not in (1)" +
                                                                    " AND t.vencimento < '" + DateTime.Now.Date + "'").Tables[0];
                        if (vDtVencidos.Rows.Count > 0)
                        {
                            if (!string.IsNullOrEmpty(vDtVencidos.Rows[0]["vencimento"].ToString()))
                            {
                                // Whole days between today and the oldest due date. For example, a
                                // title due 10 days ago with a limit of 7 gives 10 >= 7, so the
                                // warning fires. A limit of 12 stays silent.
                                int vDiasAtraso = (DateTime.Today - Convert.ToDateTime(vDtVencidos.Rows[0]["vencimento"])).Days;
                                if (menssagem)
                                {
                                    // With menssagem true the user is only warned, and bloquear is
                                    // left untouched.
                                    if (vDiasAtraso >= vDiasPrazo && vDiasAtraso > 0)
                                    {
                                        MessageBox.Show("Cliente com Parcelas vencidas acima do prazo de " + vDiasPrazo + " Dias!\n" +
                                                        "Título vencido há " + vDiasAtraso + " dias!");
                                    }
                                }
                                else
                                {
                                    // With messages off, a delay that reaches the limit blocks the
                                    // sale by setting bloquear.
                                    if (vDiasAtraso >= vDiasPrazo && vDiasAtraso > 0)
                                    {
                                        MessageBox.Show("Cliente com Parcelas vencidas acima do prazo de " + vDiasPrazo + " Dias!\n" +
                                                        "Título vencido há " + vDiasAtraso + " dias!\n\n" +
                                                        " Venda não permitida e o cliente padrão será selecionado automaticamente!!");
                                        bloquear = true;
                                    }
                                }
                            }
                        }
                    }
                }
            }
        }

        /// <summary>
        /// Sets Vquantidade to false when the current row's quantity is zero or negative. It never
        /// sets it back to true, so the caller has to reset the flag before checking again.
        /// </summary>
        private void VerificaQuantidade()
        {
            // The cast requires the quantity cell to hold a double, and it needs a current row.
            if ((double)grid1.Rows[grid1.CurrentRow.Index].Cells["quantidade"].Value <= 0)
            {
                Vquantidade = false;
            }
        }

        /// <summary>
        /// Checks the CFO typed in the current row against the loaded cfo table. On success it
        /// moves cfoBindingSource to that entry and writes the table's code back into the cell. On
        /// failure it restores CfoNumero and returns false.
        /// </summary>
        private bool pesquisaCfo()
        {
            // The cell goes through Int16 before the lookup, so leading zeros are dropped: "0102"
            // becomes "102". Values above 32767 or non-numeric text make the conversion throw.
            DataRow[] row = dts1.cfo.Select("codigo='" + Convert.ToInt16(grid1.Rows[grid1.CurrentRow.Index].Cells["cfo"].Value).ToString() + "'");
            if (row.Length > 0)
            {
                // The binding source is searched by the value in the second column of the matched
                // row, and the cell then receives the code of the entry the binding source lands
                // on.
                cfoBindingSource.Position = cfoBindingSource.Find("codigo", row[0].ItemArray[1]);                                
                grid1.Rows[grid1.CurrentRow.Index].Cells["cfo"].Value = ((DataRowView)cfoBindingSource.Current)["codigo"].ToString();
                return true;
            }
            MessageBox.Show("Código de CFO não localizado !!!\n" +
                            "Favor coloque um código existente !!!",
                            "Atenção !!!",
                            MessageBoxButtons.OK, MessageBoxIcon.Error);
            // Puts the previous valid CFO back into the cell so the grid is not left holding a
            // code that failed the lookup.
            grid1.Rows[grid1.CurrentRow.Index].Cells["cfo"].Value = CfoNumero;
            return false;
        }

        /// <summary>
        /// Runs the tax rule calculation of form Ge_79_00 without showing it to the user, and
        /// stores its calc_nota result in Calcular_Impostos.
        /// </summary>
        public void CalcImpostos(int regra)
        {
            Ge_79_00 calc_imp = new Ge_79_00();
            calc_imp.chamou_pedido = true;
            calc_imp.id_regra_externo = regra;
            // Show followed by Hide creates the form's controls so its handlers can run while it
            // stays invisible.
            calc_imp.Show();
            calc_imp.Hide();
            // The Shown handler is called by hand because the form is hidden before the event
            // would be useful. It has to run before the CFO is filled in.
            calc_imp.Ge_79_00_Shown(new object(), new EventArgs());
            // The CFO must be in masked_cfo before Validating is invoked, because that handler
            // works from the field's text.
            calc_imp.masked_cfo.Text = txtCFOP.Text;
            calc_imp.masked_cfo_Validating(new object(), new CancelEventArgs());            

            // The result is read before Close and Dispose release the form.
            Calcular_Impostos = calc_imp.calc_nota;
            calc_imp.Close();
            calc_imp.Dispose();
            pnAtualizacao.Visible = false;
        }

        /// <summary>
        /// Returns true unless the loaded order's situacao is true and a note with the current
        /// NotaNumero and modelo_nota exists that is not reversed. In that case it returns false.
        /// </summary>
        public bool VerificaNotaFechada()
        {
            bool vFechado = true;
            // Needs at least one row in dts4.pedido. When situacao is false the database is not
            // queried and the result stays true.
            if (Convert.ToBoolean(dts4.pedido.Rows[0]["situacao"]))
            {
                DataTable vDtNota = sql_.RetornaDataSet("SELECT nota, estornada " +
                                                           "FROM nota " +
                                                           "WHERE empresa_id =" + Empresa_id +
                                                           " AND nota = " + NotaNumero +
                                                           " AND modelo_nota =" + modelo_nota).Tables[0];
                // When no matching note is found, the result stays true.
                if (vDtNota.Rows.Count > 0)
                {
                    if (!Convert.ToBoolean(vDtNota.Rows[0]["estornada"])) vFechado = false;
                }
            }
            return vFechado;
        }

        /// <summary>
        /// Sends the same message with the file attached to each address in the ';'-separated list,
        /// one SMTP connection per address. It returns false after showing the error if anything
        /// throws. Addresses handled before the failure have already been sent.
        /// </summary>
        public bool EnviarEmail(string emailDe, string emailPara, string assunto, string strMensagem, string arquivo, 
                                string smtp, bool ssl, string porta, string senha)
        {
            try
            {
                if (!emailDe.Contains("@gmail"))
                {
                    if (!emailDe.Contains("@"))
                        emailDe = smtp.ToLower().Contains("gmail") ? emailDe.ToLower() + "@" + smtp.Replace("smtp.", "") : emailDe;
                }

                // Empty entries, such as the one left by a trailing ';' or an empty copy address,
                // are skipped.
                string[] vContas = emailPara.Split(';');
                foreach (string contaEmail in vContas)
                {
                    if (string.IsNullOrEmpty(contaEmail.Trim())) continue;
                    MailAddress Gmail_de = new MailAddress(emailDe.ToLower());
                    MailAddress Gmail_para = new MailAddress(contaEmail.ToLower());
                    MailMessage vMailMessage = new MailMessage(Gmail_de, Gmail_para);
                    vMailMessage.Attachments.Add(new Attachment(arquivo));
                    vMailMessage.Subject = assunto;
                    vMailMessage.Body = strMensagem.Trim();
                    SmtpClient vSmtpClient = new SmtpClient(smtp.Trim());
                    vSmtpClient.EnableSsl = ssl;
                    // The port is set only when one was given; otherwise SmtpClient keeps its
                    // default.
                    if (porta.Trim() != string.Empty) vSmtpClient.Port = Convert.ToInt32(porta.Trim());
                    // The login uses the sender address as completed above, so a name that
                    // received a domain logs in with the full address.
                    vSmtpClient.Credentials = new System.Net.NetworkCredential(emailDe.Trim(), senha.Trim());
                    vSmtpClient.Send(vMailMessage);
                    // Disposing the message also disposes its attachments, which releases the file
                    // so it can be deleted after sending.
                    vMailMessage.Dispose();
                }
                return true;
            }
            catch (Exception ex)
            {
                MessageBox.Show(ex.Message, "Erro", MessageBoxButtons.OK, MessageBoxIcon.Error);
                return false;
            }

        }

        /// <summary>
        /// Exports the order report to a PDF at caminho. An empty path does nothing. Errors are
        /// shown in a message box and not rethrown, so the caller continues either way.
        /// </summary>
        public void CriaPDF(string caminho, bool retrato)
        {
            if (!string.IsNullOrEmpty(caminho))
            {
                try
                {
                    // This form is assigned to ge_23_00 before the print screen is built.
                    ge_23_00 = this;
                    Fa_17_00 tela_de_impressao = new Fa_17_00("Ge_23_00", retrato);
                    // The print screen's Shown handler is called directly so its reports are
                    // prepared without displaying the screen.
                    tela_de_impressao.Fa_17_00_Shown(new Object(), new EventArgs());
                    ReportClass rptPedido;

                    // The two-copy layout takes precedence over the portrait or landscape choice.
                    if (duas_vias)
                    {
                        rptPedido = tela_de_impressao.rptPedidoDuasVias;
                    }
                    else
                    {
                        if (retrato)
                            rptPedido = tela_de_impressao.rptPedidoRetrato;
                        else
                            rptPedido = tela_de_impressao.rptPedidoPaisagem;
                    }                    
                    
                    // Exports to a disk file in PDF format, using the path as the destination
                    // name.
                    DiskFileDestinationOptions diskDestination = new DiskFileDestinationOptions();
                    PdfRtfWordFormatOptions pdfOptions = new PdfRtfWordFormatOptions();

                    diskDestination.DiskFileName = caminho;
                    ExportOptions expoptions = rptPedido.ExportOptions;

                    expoptions.ExportDestinationType = ExportDestinationType.DiskFile;
                    expoptions.ExportFormatType = ExportFormatType.PortableDocFormat;
                    expoptions.DestinationOptions = diskDestination;
                    expoptions.FormatOptions = pdfOptions;
                    rptPedido.Export();
                    
                    // The report and the print screen are disposed right after the export.
                    // GC.Collect then forces a collection.
                    rptPedido.Dispose();
                    tela_de_impressao.Dispose();

                    GC.Collect();
                }
                catch (IOException er)
                {

                    MessageBox.Show(er.Message, "Erro de entrada e saída!", MessageBoxButtons.OK, MessageBoxIcon.Error);
                }
                catch (Exception ex)
                {
                    MessageBox.Show(ex.Message, "Erro!", MessageBoxButtons.OK, MessageBoxIcon.Error);
                }
            }
        }

        /// <summary>
        /// After the user confirms, reads the mail settings, picks the client's address, builds the
        /// PDF, sends it and deletes the file. Every failure ends in a message box and a reset
        /// cursor.
        /// </summary>
        public void MetodoEnviarEmail(bool retrato)
        {
            string v_Formato = retrato ? " em retrato " : " em paisagem ";
            if (DialogResult.Yes ==
                MessageBox.Show("Deseja enviar um E-mail do PDF " + v_Formato + " para o cliente " + cb_clientes.Text + "?", "Enviar E-Mail",
                                MessageBoxButtons.YesNo, MessageBoxIcon.Question))
            {
                Cursor = Cursors.WaitCursor;
                comandos_sql vSql = new comandos_sql();
                // Parameter item 58 holds the mail settings as one '|'-separated string.
                DataTable dt = vSql.RetornaDataSet("SELECT campo_string FROM empresa_parametro " +
                                                    "where item = 58 and empresa_id = " + Empresa_id).Tables[0];
                try
                {
                    string v_emailPara = "";
                    if (dt.Rows.Count == 0)
                        throw (new Exception("Parametro de E-Mail não encontrado!"));
                    // Fields are used by position: 0 host, 1 port, 2 SSL flag, 3 sender, 4
                    // password, 5 copy address. At least six fields are required, so
                    // "host|587|true|user|pw|copy" passes and a five-field value is rejected.
                    string[] vValores = dt.Rows[0]["campo_string"].ToString().Split('|');
                    if (vValores.Length <= 5)
                        throw (new Exception("E-Mail não está configurado corretamente!"));

                    DataTable dtemail = new DataTable();
                    dtemail.Rows.Clear();
                    // Reads contacts of type 3 or 9. The filter compares
                    // diversos_contatos.empresa_id with Cliente_id.
                    dtemail.Merge(vSql.RetornaDataSet("SELECT descricao " +
                                                      "FROM diversos_contatos " +
                                                      "WHERE empresa_id = " + Cliente_id + " and tipo in(3,9)").Tables[0], true, MissingSchemaAction.Add);

                    if (dtemail.Rows.Count == 0)
                        throw (new Exception("Não é possível enviar e-mail pois este cliente não possui um endereço de E-mail cadastrado!"));
                    if (string.IsNullOrEmpty(dtemail.Rows[0]["descricao"].ToString()))
                        throw (new Exception("Não é possível enviar e-mail pois este cliente não possui um endereço de E-mail cadastrado!"));
                    
                    // With several addresses the user picks one in Ge_23_04. An empty choice falls
                    // back to the first address, and the value "nao_enviar" skips sending
                    // altogether.
                    if (dtemail.Rows.Count > 1)
                    {
                        var ge_06_04 = new Ge_23_04();
                        for (int i = 0; i < dtemail.Rows.Count; i++)
                        {
                            ge_06_04.AdicionarEmail(dtemail.Rows[i]["descricao"].ToString().ToLower());
                        }
                        ge_06_04.ShowDialog();
                        if(!string.IsNullOrEmpty(ge_06_04.email_retorno))
                            v_emailPara = ge_06_04.email_retorno;
                        else 
                            v_emailPara = dtemail.Rows[0]["descricao"].ToString();
                    }
                    else
                    {
                        v_emailPara = dtemail.Rows[0]["descricao"].ToString();
                    }

                    if (v_emailPara != "nao_enviar")
                    {
                        string vCliente = cb_clientes.Text.Trim();                                                
                        // The file goes in the application's startup folder, named after the order
                        // and client, with "/" removed from the client name.
                        string caminho = Application.StartupPath + "\\" + "Pedido " + txtPedido.Text + " - Cliente " +
                                         vCliente.Replace("/", "") + ".pdf";
                        string strMensagem = "Prezado Cliente " + cb_clientes.Text + "\n\n" +
                                             "Segue em anexo o pedido de vendas " + txtPedido.Text  + " da empresa " + Mestre.Ge_00_00.mestre.nome_empresa  + ".\n\n" +
                                             "Sem mais,\n\nSetor de Vendas";
                        string vEmailCopia = "";
                        if (vValores.Length > 5) vEmailCopia = vValores[5];
                        // The PDF must exist before EnviarEmail attaches it by path. The copy
                        // address is appended as a second recipient.
                        CriaPDF(caminho, retrato);
                        bool vEnviadoSucesso = EnviarEmail(vValores[3], v_emailPara.ToLower() + ";" + vEmailCopia,
                                        "Pedido de Vendas " + txtPedido.Text + " - " + Mestre.Ge_00_00.mestre.nome_empresa, strMensagem, caminho,
                                        vValores[0], Convert.ToBoolean(vValores[2]), vValores[1], vValores[4]);
                        // The temporary PDF is deleted whether or not sending succeeded. The
                        // success message appears only when EnviarEmail returned true.
                        File.Delete(caminho);
                        if(vEnviadoSucesso)
                            MessageBox.Show("E-mail enviado com sucesso!","Atenção",MessageBoxButtons.OK,MessageBoxIcon.Information);
                    }

                    Cursor = Cursors.Arrow;
                }
                catch (Exception ex)
                {
                    Cursor = Cursors.Arrow;
                    MessageBox.Show(ex.Message,"Atenção",MessageBoxButtons.OK,MessageBoxIcon.Error);
                }
            }

        }
        /// <summary>
        /// Loads the order header into Pedido_ according to whichever search mode flag is set. It
        /// joins the seller (tipo_cadastro 4) and client names, plus the client's cfo,
        /// plano_pagamento and tabela. Each flag is tested on its own, so if more than one is true,
        /// the later query replaces the earlier one.
        /// </summary>
        private void Procura_pedido()
        {
            Pedido_.Clear();
            comandos_sql vSql = new comandos_sql();
            #region se for um pedido
            // The order number is parsed with long.Parse. Non-numeric text throws before any query
            // runs.
            if (PEDIDO)
            {
                Pedido_ = vSql.RetornaDataSet("SELECT p.*, d.nome, d.cgc_cic,d1.nome AS nome_vendedor, ec.numero,ec2.cfo,ec2.plano_pagamento,ec2.tabela " +
                                            " FROM pedido p,empresa_clientes ec, diversos d1,diversos d,empresa_clientes ec2 " +
                                            " WHERE p.empresa_id = ec.empresa_id " +
                                            " AND p.vendedor = ec.numero " +
                                            " AND ec.cliente_id = d1.record_id " +
                                            " AND p.cliente_id = d.record_id " +
                                            " AND p.empresa_id = " + Empresa_id +
                                            " AND p.uso = 1 " +
                                            " AND p.pedido = " + long.Parse(txtPedido.Text.Trim()) +
                                            " AND ec.tipo_cadastro = 4 " +
                                            " AND ec2.empresa_id = p.empresa_id " +
                                            " AND ec2.cliente_id = p.cliente_id").Tables[0];
            }
            #endregion
            #region se for uma nota
            if (NOTA)
            {
                // The note model comes from the radio buttons: A1 gives 1, NF-e gives 9, RPS gives
                // 12. With none checked the model stays 0.
                int vmodnota = 0;
                if (radioNfA1.Checked) vmodnota = 1;
                if (radioNfe.Checked) vmodnota = 9;
                if (radioRps.Checked) vmodnota = 12;
                Pedido_ = vSql.RetornaDataSet("SELECT DISTINCT p.*, d.nome, d.cgc_cic,d1.nome AS nome_vendedor, ec.numero,ec2.cfo,ec2.plano_pagamento,ec2.tabela " +
                                            " FROM pedido p,empresa_clientes ec, diversos d1,diversos d,caixa_movimento c, empresa_clientes ec2" +
                                            " WHERE p.empresa_id = ec.empresa_id " +
                                            " AND p.vendedor = ec.numero " +
                                            " AND ec.cliente_id = d1.record_id " +
                                            " AND p.cliente_id = d.record_id " +
                                            " AND p.empresa_id = " + Empresa_id +
                                            " AND p.uso = 1 " +                                            
                                            " AND ec.tipo_cadastro = 4 " +
                                            " AND c.nota =" + int.Parse(txtNota.Text) +
                                            " AND c.pedido = p.pedido " +
                                            " AND c.uso = p.uso " +
                                            " AND c.empresa_id = p.empresa_id " +
                                            " AND ec2.empresa_id = p.empresa_id " +
                                            " AND ec2.cliente_id = p.cliente_id "+
                                            " AND c.modelo_nota = " + vmodnota).Tables[0];
            }

            #endregion
            #region se for uma NFCe
            if (CUPOM)
            {
                string Condicao = "";
                // The coupon type selects the model and number filter. Any other text adds no
                // filter, so only the coupon number restricts the search.
                if (cbTipoCupom.Text == "ECF")
                {
                    Condicao = " AND c.modelo_nota = 0 AND c.nota = 0 ";
                }
                else if (cbTipoCupom.Text == "CFE")
                {
                    Condicao = " AND c.modelo_nota = 22 AND c.nota > 0 ";
                }
                else if (cbTipoCupom.Text == "NFC-e")
                {
                    Condicao = " AND c.modelo_nota = 21 AND c.nota > 0";
                }

                Pedido_ = vSql.RetornaDataSet("SELECT DISTINCT p.*, d.nome, d.cgc_cic,d1.nome AS nome_vendedor, ec.numero,ec2.cfo,ec2.plano_pagamento,ec2.tabela " +
                                            " FROM pedido p,empresa_clientes ec,diversos d1,diversos d,caixa_movimento c,empresa_clientes ec2" +
                                            " WHERE p.empresa_id = ec.empresa_id " +
                                            " AND p.vendedor = ec.numero " +
                                            " AND ec.cliente_id = d1.record_id " +
                                            " AND p.cliente_id = d.record_id " +
                                            " AND p.empresa_id = " + Empresa_id +
                                            Condicao +
                                            " AND p.uso = 1 " +
                                            " AND ec.tipo_cadastro = 4 " +
                                            " AND c.cupom =" + int.Parse(txtCupom.Text) +
                                            " AND c.pedido = p.pedido " +
                                            " AND c.uso = p.uso " +
                                            " AND c.empresa_id = p.empresa_id " +
                                            " AND ec2.empresa_id = p.empresa_id " +
                                            " AND ec2.cliente_id = p.cliente_id").Tables[0];
            }

            #endregion
            #region
            if (OS)
            {
                Pedido_ = vSql.RetornaDataSet("SELECT p.*, d.nome, d.cgc_cic, d1.nome AS nome_vendedor, ec.numero, ec2.cfo,ec2.plano_pagamento,ec2.tabela " +
                                            " FROM pedido p, empresa_clientes ec, diversos d1, diversos d, empresa_clientes ec2 " +
                                            " WHERE " +
                                            " p.empresa_id = ec.empresa_id " +
                                            " AND p.vendedor = ec.numero " +
                                            " AND ec.cliente_id = d1.record_id " +
                                            " AND p.cliente_id = d.record_id " +
                                            " AND p.empresa_id = " + Empresa_id +
                                            " AND p.uso = 1 " +
                                            " AND p.n_os = " + int.Parse(txtOs.Text) +
                                            " AND ec.tipo_cadastro = 4" +
                                            " AND ec2.empresa_id = p.empresa_id " +
                                            " AND ec2.cliente_id = p.cliente_id").Tables[0];
            }

            #endregion
            #region se for uma OP
            if (OP)
            {
                // The production-order text is quoted with single quotes doubled, unlike the
                // numeric searches, which are parsed first.
                Pedido_ = vSql.RetornaDataSet("SELECT p.*, d.nome, d.cgc_cic, d1.nome AS nome_vendedor, ec.numero, ec2.cfo,ec2.plano_pagamento,ec2.tabela " +
                                            " FROM pedido p, empresa_clientes ec, diversos d1, diversos d, empresa_clientes ec2 " +
                                            " WHERE " +
                                            " p.empresa_id = ec.empresa_id " +
                                            " AND p.vendedor = ec.numero " +
                                            " AND ec.cliente_id = d1.record_id " +
                                            " AND p.cliente_id = d.record_id " +
                                            " AND p.empresa_id = " + Empresa_id +
                                            " AND p.uso = 1 " +
                                            " AND p.ordem_producao = '" + txtOP.Text.Replace("'", "''") + "'" +
                                            " AND ec.tipo_cadastro = 4" +
                                            " AND ec2.empresa_id = p.empresa_id " +
                                            " AND ec2.cliente_id = p.cliente_id").Tables[0];
            }

            #endregion
        }

        /// <summary>
        /// Loads the items, lots, cash movements and first-movement note data for the order in
        /// txtPedido. It also updates the note tab and buttons through BeginInvoke, which runs
        /// those changes on the controls' own thread.
        /// </summary>
        private void Procura_itens_movimento()
        {
            comandos_sql vSql = new comandos_sql();
            string v_campo_agrupa = string.Empty;
            DataRow[] vRows = dts3.empresa_parametro.Select("item = 20");
            if ((bool)vRows[0]["status"])
            {
                if (!string.IsNullOrEmpty(vRows[0]["campo_string"].ToString().Trim()))
                {
                    if(vRows[0]["campo_string"].ToString() == "LOCAL")
                        v_campo_agrupa = "e.local, e.codigo, p.item";
                    else
                        v_campo_agrupa = "p." + vRows[0]["campo_string"].ToString().ToLower() + ", p.item";
                }
                else
                    v_campo_agrupa = "p.item";
            }
            else
            {
                v_campo_agrupa = "p.item";
            }

            // Only active items of use 1 are read, joined with their stock record for tax fields
            // and current stock, which is returned as qtd_estoque.
            Pedido_Item_.Clear();
            Pedido_Item_ = vSql.RetornaDataSet("SELECT p.*," +
                                     "e.icmsv,e.aliquota,e.local,e.cf_codigo,e.situacao,e.controla_lote, e.quantidade as qtd_estoque, e.codigo_anvisa, " +
                                     " e.teto as teto_produto, e.cf, e.cod_class_ibs_cbs, e.adremibs, e.adremcbs, e.cst_ibs_cbs " +
                                     " FROM pedido_item p,estoque e " +
                                     " WHERE p.empresa_id = " + Empresa_id +
                                     " AND p.uso = 1 " +
                                     " AND p.status = true" +
                                     " AND p.pedido = " + long.Parse(txtPedido.Text) +
                                     " AND p.codigo = e.codigo " +
                                     " AND e.empresa_id = p.empresa_id ORDER BY p.item ").Tables[0];
            List <int>vLstProdutosLoteId = new List<int>();
            dtProdutosLote.Rows.Clear();
            for (int i = 0; i < Pedido_Item_.Rows.Count; i++)
            {
                
                // Lots are expanded only when both the form's controla_lote flag and the item's
                // own flag are true.
                if (controla_lote && Convert.ToBoolean(Pedido_Item_.Rows[i]["controla_lote"]))
                {
                    // The lotes field holds entries separated by '|', each with fields separated
                    // by ';'. Position 0 is the lot, 1 is the quantity and 4 is the produtos_lote
                    // record id.
                    string[] vProdutosLote = Pedido_Item_.Rows[i]["lotes"].ToString().Split('|');
                    foreach (string vProduto in vProdutosLote)
                    {
                        if (string.IsNullOrEmpty(vProduto)) continue;
                        string[] vLote = vProduto.Split(';');
                        // Lots with zero or negative quantity are skipped. In
                        // "L1;2;a;b;57|L2;0;a;b;58" only L1 is kept, and 57 joins the id list.
                        if (Convert.ToDouble(vLote[1]) <= 0) continue;
                        DataRow vDrNovo = dtProdutosLote.NewRow();
                        vDrNovo["codigo"] = Pedido_Item_.Rows[i]["codigo"];
                        vDrNovo["lote"] = vLote[0];
                        vDrNovo["nome"] = Pedido_Item_.Rows[i]["produto"];
                        vDrNovo["quantidade"] = vLote[1];
                        // Validity starts at the current time and is overwritten below when the
                        // lot record is found in produtos_lote.
                        vDrNovo["validade"] = DateTime.Now;
                        vDrNovo["record_id"] = vLote[4];
                        vDrNovo["item"] = Pedido_Item_.Rows[i]["item"];
                        vDrNovo["tipo"] = Pedido_Item_.Rows[i]["tipo"];
                        dtProdutosLote.Rows.Add(vDrNovo);
                        vLstProdutosLoteId.Add(Convert.ToInt32(vLote[4]));
                    }
                }
            }
            if (dtProdutosLote.Rows.Count > 0)
            {
                // Validity dates for all collected lots are read in one query by record id and
                // then matched back row by row.
                DataTable vDtProdutosLote = vSql.RetornaDataSet("SELECT * FROM produtos_lote WHERE empresa_id = " + Empresa_id +
                    " AND record_id IN(" + string.Join(",", vLstProdutosLoteId) + ")").Tables[0];

                for (int i = 0; i < dtProdutosLote.Rows.Count; i++)
                {
                    DataRow[] vEncontrado = vDtProdutosLote.Select("record_id = " + dtProdutosLote.Rows[i]["record_id"] + " ");
                    if (vEncontrado.Length > 0) {
                        dtProdutosLote.Rows[i]["validade"] = vEncontrado[0]["validade"];
                    }
                }
            }

            // Cash movements of the order are joined with the table 25 descriptions and ordered by
            // type and installment.
            Caixa_Movimento = vSql.RetornaDataSet("SELECT c.*, t.descricao FROM caixa_movimento c,tabelasitens t " +
                                                  " WHERE c.pedido = " + long.Parse(txtPedido.Text) + " AND c.empresa_id = " + Empresa_id +
                                                  " AND  c.uso = 1 " +
                                                  " AND t.tabela_id = 25 " +
                                                  " AND t.item = c.tipo " +
                                                  " ORDER BY c.tipo, c.parcela ").Tables[0];

            // With no movements, the tab, buttons and note fields are left as they were, including
            // modelo_nota and NotaNumero.
            if (Caixa_Movimento.Rows.Count > 0)
            {
                // The payment tab is added only if it is missing, so repeated loads do not
                // duplicate it.
                tabControlNota.BeginInvoke((MethodInvoker)(() =>
                {
                    if (!tabControlNota.Contains(tabForma))
                        tabControlNota.TabPages.Add(tabForma);
                }));
                #region 
                modelo_nota = 0;
                NotaNumero = 0;
                // Only the first movement supplies the coupon and note numbers shown on screen and
                // kept in the fields.
                txtCupom.BeginInvoke((MethodInvoker)(() => { txtCupom.Text = Caixa_Movimento.Rows[0]["cupom"].ToString(); }));
                txtNota.BeginInvoke((MethodInvoker)(() => { txtNota.Text = Caixa_Movimento.Rows[0]["nota"].ToString(); }));
                // The casts require the column types to be exactly short and int, and the values
                // to be non-null.
                modelo_nota = (short)Caixa_Movimento.Rows[0]["modelo_nota"];
                NotaNumero = (int)Caixa_Movimento.Rows[0]["nota"];
                CupomNumero = (int)Caixa_Movimento.Rows[0]["cupom"];
                btnAvancarN.BeginInvoke((MethodInvoker)(() => { btnAvancarN.Enabled = true; }));
                btnVoltarN.BeginInvoke((MethodInvoker)(() => { btnVoltarN.Enabled = true; }));
                // The DANFE button is enabled only for model 9 and disabled for every other model.
                if (modelo_nota == 9)
                {
                    btn_danfe.BeginInvoke((MethodInvoker)(() => { btn_danfe.Enabled = true; }));
                }
                else
                {
                    btn_danfe.BeginInvoke((MethodInvoker)(() => { btn_danfe.Enabled = false; }));
                }
                #endregion
            }
        }

        /// <summary>
        /// Replaces dt_comissao with this company's commission rows for the order number in
        /// txtPedido.
        /// </summary>
        private void carrega_comissoes()
        {
            comandos_sql vSql = new comandos_sql();
            dt_comissao.Clear();
            // The old table is cleared and then the reference is replaced, so anything still
            // holding the old table sees it empty.
            dt_comissao = vSql.RetornaDataSet("SELECT * " +
                                                "FROM comissao " +
                                                " WHERE pedido = " + long.Parse(txtPedido.Text) + " AND empresa_id =" +Empresa_id).Tables[0]; 
        }
    }
}
