/*
 * Imports a sales order from the "pedido" worksheet of an .xlsx workbook through Excel automation
 * and fills the order-entry form reached as Ge_23_23.ge_23_00. Importing picks the file, resets
 * this form and the order form, and matches the sheet's CPF/CNPJ to a client; an unknown client
 * opens a pre-filled registration form and closes this one. Generating reopens the workbook,
 * requires a client and a seller, writes an order header, then walks the item rows from row 2,
 * checking stock and discount limits and adding one order item per product found. Both buttons
 * share the Excel objects in fields, so import must run first.
 */
using System;
using System.ComponentModel;
using System.Data;
using System.Windows.Forms;
using Microsoft.Office.Interop.Excel;
using System.Reflection;
using System.Runtime.InteropServices;
using Meus_Controles;
using padrao;
using Mestre;

namespace financeiro
{
    public partial class Ge_23_03_1 : Form_pai3
    {
        #region DECLARAÇÃO DE VARIVEIS

        /// <summary>
        /// Company id, taken from application settings once per instance; all queries here filter
        /// on it.
        /// </summary>
        int Empresa = Mestre.Properties.Settings.Default.SettingEmpresa;
        public string cliente = string.Empty;
        public string vendedor = string.Empty;
        /// <summary>
        /// No method of this class assigns this public field, so it stays empty unless other code
        /// sets it; while it is empty, items take their cfo from the stock row's cfo_saida.
        /// </summary>
        public string cfoCliente = string.Empty;
        /// <summary>
        /// Unit abbreviation written by Unidades; when no unit row matches, it keeps the value from
        /// the previous item.
        /// </summary>
        public string UnidadeStr = string.Empty;
        /// <summary>
        /// Accumulated alert text. Each message is appended after a CRLF, and txtErros is
        /// overwritten with the whole string. This class never resets texto, so earlier runs'
        /// messages remain in it after txtErros is emptied.
        /// </summary>
        public string texto = string.Empty;
        /// <summary>
        /// Product code read from column 1 of the current row; an empty value ends the item loop.
        /// </summary>
        public string codigo = string.Empty;
        public string descricao_produto = string.Empty;
        /// <summary>
        /// Item discount amount as text, copied into each item's desconto column. Only the
        /// per-product branches of VerificaDesconto rewrite it; otherwise it keeps the last value,
        /// starting at "0,00".
        /// </summary>
        public string valor_desconto = "0,00";
        /// <summary>
        /// Six per-row counters, one for each limit message in VerificaDesconto. They are zeroed at
        /// the start of each generate run and incremented once per sheet row, so they equal 1 only
        /// for row 2, the only row on which their messages are added.
        /// </summary>
        public int conta_mensagem1 = 0;
        public int conta_mensagem2 = 0;
        public int conta_mensagem3 = 0;
        public int conta_mensagem4 = 0;
        public int conta_mensagem5 = 0;
        public int conta_mensagem6 = 0;
        Mestre.classes.custom_settings config;
        /// <summary>
        /// Seller rows matching txtNVendedor, loaded by CarregaVendedores; only the first row's
        /// desconto, the seller's discount limit, is read.
        /// </summary>
        System.Data.DataTable dtVendedores = new System.Data.DataTable();
        System.Data.DataTable dtClientes = new System.Data.DataTable();
        System.Data.DataTable dtParametro9 = new System.Data.DataTable();
        /// <summary>
        /// Stock rows for the current code, reloaded on every sheet row and bound to
        /// estoqueBindingSource, whose Current row supplies the item fields.
        /// </summary>
        System.Data.DataTable dtEstoque = new System.Data.DataTable();
        System.Data.DataTable dtSenhas = new System.Data.DataTable();
        /// <summary>
        /// Client lookup dialog, recreated on each client-button click.
        /// </summary>
        padrao.Ge_63_00 ge_63_00;
        /// <summary>
        /// Query helper; each query here is built as SQL text and read from Tables[0] of the
        /// returned DataSet.
        /// </summary>
        Mestre.classes.comandos_sql sql_ = new Mestre.classes.comandos_sql();
        /// <summary>
        /// Excel objects shared by both buttons. The import opens all three and leaves them open; a
        /// generate run or a new import closes and releases them before opening the file again.
        /// </summary>
        Microsoft.Office.Interop.Excel.Application excelapp = null;
        _Workbook workbook = null;
        _Worksheet worksheet = null;
        /// <summary>
        /// Values of the row being processed, passed on to VerificaDesconto as parameters of the
        /// same names.
        /// </summary>
        double valor_unitario;
        double quantidade;
        /// <summary>
        /// Freight from cell (2,5); when nonzero, the order form's second freight option is
        /// selected.
        /// </summary>
        double frete;
        double percentual_desconto_produto;
        double percentual_desconto_total_pedido;
        double percentual_desconto_vendedor;
        /// <summary>
        /// Total of the per-item discount amounts in per-product mode; reset by every import and
        /// generate run and entered as a value discount after the loop.
        /// </summary>
        double soma_desconto;
        int Unidade;
        public string valor_total_produto;
        public string mensagem_rodape;
        /// <summary>
        /// Original order number from cell (2,18), copied to the order form's txtPo after a
        /// successful run.
        /// </summary>
        int pedido_original;

        #endregion

        #region CONSTRUTOR

        public Ge_23_03_1()
        {
            InitializeComponent();
            // Replaces the designer's string "0" with the integer 0, matching what the clear
            // button and the import set; Tag is what the generate step stores as cliente_id.
            txtCgcCic.Tag = 0;
            config = new Mestre.classes.custom_settings(this.Name);
            // The public static field exposes this instance to other forms; the import handler
            // also closes the form through it.
            ge_23_03_1 = this;
        }

        #endregion

        #region EVENTOS

        /// <summary>
        /// Shared by all instances, it always refers to the most recently constructed form.
        /// </summary>
        public static Ge_23_03_1 ge_23_03_1;

        private void btnRemoverCliente_Click(object sender, EventArgs e)
        {
            // zera os campos padrão
            txtCgcCic.Clear();
            txtCliente.Clear();
            // Tag is reset with the text because the order header's cliente_id is taken from Tag.
            txtCgcCic.Tag = 0;
        }

        private void btnRemoverVendedor_Click(object sender, EventArgs e)
        {
            // zera os campos padrão
            txtNVendedor.Clear();
            // Only the boxes are cleared; with txtNVendedor empty, generating stops with
            // "Selecione o Vendedor!".
            txtVendedor.Clear();
        }

        private void btnCliente_Click(object sender, EventArgs e)
        {
            txtCgcCic.Focus();
            // Each click shows a new modal lookup; its drRetorno row is the selection, and null
            // copies nothing.
            ge_63_00 = new padrao.Ge_63_00(this.Name);
            ge_63_00.ShowDialog();
            if (ge_63_00.drRetorno != null)
            {
                // Blocked clients get a message and leave the fields untouched. Tag gets record_id
                // as a string here, whereas the import stores the raw value.
                if (Convert.ToBoolean(ge_63_00.drRetorno["bloqueio"]) == false)
                {
                    txtCgcCic.Text = ge_63_00.drRetorno["cgc_cic"].ToString();
                    txtCliente.Text = ge_63_00.drRetorno["nome"].ToString();
                    txtCgcCic.Tag = ge_63_00.drRetorno["record_id"].ToString();
                }
                else
                {
                    MessageBox.Show("Cliente bloqueado!", "Atenção...", MessageBoxButtons.OK, MessageBoxIcon.Asterisk);
                }
                
            }
        }

        private void btnVendedor_Click(object sender, EventArgs e)
        {
            // Shows the seller list modally with filtro_externo set. The handler reads nothing
            // back afterwards, so a chosen seller reaches the public txtNVendedor and txtVendedor
            // only through code outside this method.
            Fa_18_00 obj = new Fa_18_00(this.Name);
            obj.filtro_externo = true;
            obj.ShowDialog();
        }

        private void Unidades()
        {
            // Takes medida_saida from the current stock row and scans dts5.unidade, loaded in the
            // Shown handler, comparing trimmed text; 3 matches the row whose record_id prints as
            // "3". The last match wins, and no match leaves UnidadeStr as it was. A DBNull
            // medida_saida makes Convert.ToInt32 throw into the generate handler's catch.
            Unidade = Convert.ToInt32(((DataRowView)estoqueBindingSource.Current)["medida_saida"]);
            // unidades de medidas
            for (int qqq = 0; qqq < dts5.unidade.Rows.Count; qqq++)
            {
                if (Unidade.ToString().Trim() == dts5.unidade.Rows[qqq]["record_id"].ToString().Trim())
                {
                    UnidadeStr = dts5.unidade.Rows[qqq]["abreviado"].ToString();
                }
            }
        }

        private void CarregaVendedores()
        {
            // carrega os vendedores
            dtVendedores.Rows.Clear();
            // Loads the company's seller (tipo_cadastro 4) with the number in txtNVendedor.
            // Convert.ToInt32 runs first, so non-numeric text throws before the query is sent. An
            // unknown number leaves dtVendedores empty, and the later Rows[0] access throws into
            // the generate handler's catch. On the first merge, MissingSchemaAction.Add adds the
            // columns to the empty table.
            dtVendedores.Merge(sql_.RetornaDataSet("SELECT ec.numero, ec.comissao_vendedor, d.nome, ec.vendedor_ativo, ec.desconto "+
                                              " FROM empresa_clientes ec, diversos d "+
                                             " WHERE ec.empresa_id = " + Empresa.ToString() +
                                              "  AND ec.cliente_id = d.record_id "+
                                              " AND ec.tipo_cadastro = 4 "+
                                              " AND ec.numero =  " + Convert.ToInt32(txtNVendedor.Text).ToString() +
                                            "  ORDER BY d.nome").Tables[0], true, MissingSchemaAction.Add);

            // carrega a tabela empresa_senha
            dtSenhas.Rows.Clear();
            // Reloads the company's empresa_senhas rows with tipo_usuario 2 along with the seller
            // on every run.
            dtSenhas.Merge(sql_.RetornaDataSet("SELECT * FROM empresa_senhas "+
                                              " WHERE empresa_id = " + Empresa.ToString() +
                                              " AND tipo_usuario = 2").Tables[0], true, MissingSchemaAction.Add);
        }

        /// <summary>
        /// Works out the discount for one found item. The parameters shadow same-named fields, but
        /// texto, valor_desconto and soma_desconto are fields written directly. Nothing happens
        /// unless tipo_desconto_ativo is set. Parameter 82 picks where the discount applies (0 =
        /// subtotal, 1 = each product). Parameter 95 picks the limit: 1 = company ceiling, 3 =
        /// seller limit; 2 = product ceiling in product mode and an invalid combination in subtotal
        /// mode. Subtotal mode drives the order form's discount controls; product mode computes
        /// valor_desconto.
        /// </summary>
        private void VerificaDesconto(Double valor_unitario, Double quantidade, Double percentual_desconto_produto, Double percentual_desconto_total_pedido, Double percentual_desconto_vendedor, String codigo, Double percentual_desconto_cadastro_produto, Double percentual_desconto_cadastro_vendedor, Int32 conta_mensagem1,  Int32 conta_mensagem2, Int32 conta_mensagem3, Int32 conta_mensagem4, Int32 conta_mensagem5, Int32 conta_mensagem6)
        {
            // verifica se o desconto esta ativo na empresa

            if (Ge_23_23.ge_23_00.tipo_desconto_ativo == true)
            {
                // desconto sobre subtotal
                if (Ge_23_23.ge_23_00.tipo_desconto_aplicado_parametro82 == 0)
                {
                    // desconto sobre o subtotal

                    // verifica se o tipo de desconto é o porcento do parâmetro 95
                    if (Ge_23_23.ge_23_00.tipo_desconto_aplicado_parametro95 == 1)
                    {
                        if (!string.IsNullOrEmpty(percentual_desconto_total_pedido.ToString()))
                        {
                            // Subtotal mode with the company ceiling: the order-level percentage
                            // from cell (2,20) must be within TetoDescontoEmpresa and below 100.
                            // If accepted, the percent radio is checked and txtDescPerc receives
                            // the value; if not, the discount becomes a zero value. These values
                            // are the same for every found item, so repeated calls leave the
                            // controls in the same state.
                            if (percentual_desconto_total_pedido <= Ge_23_23.ge_23_00.TetoDescontoEmpresa && percentual_desconto_total_pedido < 100)
                            {
                                Ge_23_23.ge_23_00.radioPorcento.Checked = true;
                                Ge_23_23.ge_23_00.txtDescPerc.Enabled = true;
                                Ge_23_23.ge_23_00.txtDescPerc.Text = percentual_desconto_total_pedido.ToString();
                            }
                            else
                            {
                                // The warning is appended only when the counter equals 1, which is
                                // true only for the first sheet row, so it appears at most once
                                // per run.
                                if (conta_mensagem1 == 1)
                                {
                                    texto = (texto.Length > 0 ? texto + "\r\nPercentual de desconto aplicado é maior do que o percentual de teto de desconto permitido pela Empresa ou percentual de desconto aplicado é maior do que 100 porcento!" : "Percentual de desconto aplicado é maior do que o percentual de teto de desconto permitido pela Empresa ou percentual de desconto aplicado é maior do que 100 porcento!");
                                    txtErros.Text = texto;

                                    Ge_23_23.ge_23_00.radioValor.Checked = true;
                                    Ge_23_23.ge_23_00.txtDescPerc.Enabled = true;
                                    Ge_23_23.ge_23_00.txtDesconto.Text = "0,00";
                                }
                                else
                                {
                                    Ge_23_23.ge_23_00.radioValor.Checked = true;
                                    Ge_23_23.ge_23_00.txtDescPerc.Enabled = true;
                                    Ge_23_23.ge_23_00.txtDesconto.Text = "0,00";
                                }
                            }
                        }
                        else
                        {
                            Ge_23_23.ge_23_00.radioValor.Checked = true;
                            Ge_23_23.ge_23_00.txtDescPerc.Enabled = true;
                            Ge_23_23.ge_23_00.txtDesconto.Text = "0,00";
                        }
                    }
                    else if (Ge_23_23.ge_23_00.tipo_desconto_aplicado_parametro95 == 2)
                    {
                        if (conta_mensagem2 == 1)
                        {
                            // Subtotal mode with parameter 95 = 2 is reported as invalid; the
                            // discount resets to a zero value, and the message is added on the
                            // first row only.
                            texto = (texto.Length > 0 ? texto + "\r\nParâmetro 82(valor = 0); Parâmetro 95(valor = 2). Opção de desconto inválida!" : "Parâmetro 82(valor = 0); Parâmetro 95(valor = 2). Opção de desconto inválida!");
                            txtErros.Text = texto;

                            Ge_23_23.ge_23_00.radioValor.Checked = true;
                            Ge_23_23.ge_23_00.txtDescPerc.Enabled = true;
                            Ge_23_23.ge_23_00.txtDesconto.Text = "0,00";
                        }
                        else
                        {
                            Ge_23_23.ge_23_00.radioValor.Checked = true;
                            Ge_23_23.ge_23_00.txtDescPerc.Enabled = true;
                            Ge_23_23.ge_23_00.txtDesconto.Text = "0,00";
                        }
                    }
                    else if (Ge_23_23.ge_23_00.tipo_desconto_aplicado_parametro95 == 3)
                    {
                        if (!string.IsNullOrEmpty(percentual_desconto_vendedor.ToString()))
                        {
                            // Seller limit in subtotal mode: the seller percentage from cell
                            // (2,21) must not exceed the first seller row's desconto and must be
                            // below 100. With a limit of 5, a value of 4 sets the percent radio to
                            // "4", and a value of 7 gives a zero value discount.
                            if (percentual_desconto_vendedor <= Convert.ToDouble(dtVendedores.Rows[0]["desconto"]) && percentual_desconto_vendedor < 100)
                            {
                                Ge_23_23.ge_23_00.radioPorcento.Checked = true;
                                Ge_23_23.ge_23_00.txtDescPerc.Enabled = true;
                                Ge_23_23.ge_23_00.txtDescPerc.Text = percentual_desconto_vendedor.ToString();
                            }
                            else
                            {
                                if (conta_mensagem3 == 1)
                                {
                                    texto = (texto.Length > 0 ? texto + "\r\nPercentual de desconto aplicado é maior do que o percentual definido para o Vendedor selecionado ou percentual de desconto aplicado é maior do que 100 porcento!" : "Percentual de desconto aplicado é maior do que o percentual definido para o Vendedor selecionado ou percentual de desconto aplicado é maior do que 100 porcento!");
                                    txtErros.Text = texto;

                                    Ge_23_23.ge_23_00.radioValor.Checked = true;
                                    Ge_23_23.ge_23_00.txtDescPerc.Enabled = true;
                                    Ge_23_23.ge_23_00.txtDesconto.Text = "0,00";
                                }
                                else
                                {
                                    Ge_23_23.ge_23_00.radioValor.Checked = true;
                                    Ge_23_23.ge_23_00.txtDescPerc.Enabled = true;
                                    Ge_23_23.ge_23_00.txtDesconto.Text = "0,00";
                                }
                            }
                        }
                        else
                        {
                            Ge_23_23.ge_23_00.radioValor.Checked = true;
                            Ge_23_23.ge_23_00.txtDescPerc.Enabled = true;
                            Ge_23_23.ge_23_00.txtDesconto.Text = "0,00";
                        }
                    }
                }
                // desconto sobre o produto
                else if (Ge_23_23.ge_23_00.tipo_desconto_aplicado_parametro82 == 1)
                {
                    // verifica se o tipo de desconto é o porcento do parâmetro 95
                    if (Ge_23_23.ge_23_00.tipo_desconto_aplicado_parametro95 == 1)
                    {
                        // Per-product mode with the company ceiling: the row's percentage from
                        // column 19 must be within TetoDescontoEmpresa and below 100.
                        if (percentual_desconto_produto <= Ge_23_23.ge_23_00.TetoDescontoEmpresa && percentual_desconto_produto < 100)
                        {
                            Double PercentualAplicado = 0;
                            Double VlUnTotal = Convert.ToDouble(valor_unitario) * Convert.ToDouble(quantidade);
                            if (!string.IsNullOrEmpty(percentual_desconto_produto.ToString()))
                            {
                                PercentualAplicado = Convert.ToDouble(percentual_desconto_produto);
                                // Amount = price × quantity × percentage / 100, computed in
                                // decimal and formatted "n2" in the current culture; 12.50 × 4 at
                                // 10% gives 5, shown as "5,00" under a comma-decimal culture.
                                // Parsing that text back into soma_desconto means the sum adds
                                // rounded amounts.
                                valor_desconto = (Convert.ToDecimal(VlUnTotal) * (Convert.ToDecimal(PercentualAplicado) / 100)).ToString("n2");
                                soma_desconto = soma_desconto + Convert.ToDouble(valor_desconto);
                            }
                            else
                            {
                                valor_desconto = "0,00";
                            }
                        }
                        else
                        {
                            // Over the limit the item gets no discount, and only the first sheet
                            // row adds the warning.
                            if (conta_mensagem4 == 1)
                            {
                                texto = (texto.Length > 0 ? texto + "\r\nPercentual de desconto aplicado é maior do que o percentual de teto de desconto permitido pela Empresa ou percentual de desconto aplicado é maior do que 100 porcento!" : "Percentual de desconto aplicado é maior do que o percentual de teto de desconto permitido pela Empresa ou percentual de desconto aplicado é maior do que 100 porcento!");
                                txtErros.Text = texto;

                                valor_desconto = "0,00";
                            }
                            else
                            {
                                valor_desconto = "0,00";
                            }
                        }
                    }
                    else if (Ge_23_23.ge_23_00.tipo_desconto_aplicado_parametro95 == 2)
                    {
                        // Per-product mode with the product's own ceiling, the matched stock row's
                        // teto supplied by the caller.
                        if (percentual_desconto_produto <= percentual_desconto_cadastro_produto && percentual_desconto_produto < 100)
                        {
                            Double PercentualAplicado = 0;
                            Double VlUnTotal = Convert.ToDouble(valor_unitario) * Convert.ToDouble(quantidade);
                            if (!string.IsNullOrEmpty(percentual_desconto_produto.ToString()))
                            {
                                PercentualAplicado = Convert.ToDouble(percentual_desconto_produto);
                                valor_desconto = (Convert.ToDecimal(VlUnTotal) * (Convert.ToDecimal(PercentualAplicado) / 100)).ToString("n2");
                                soma_desconto = soma_desconto + Convert.ToDouble(valor_desconto);
                            }
                            else
                            {
                                valor_desconto = "0,00";
                            }
                        }
                        else
                        {
                            if (conta_mensagem5 == 1)
                            {
                                texto = (texto.Length > 0 ? texto + "\r\nPercentual de desconto aplicado é maior do que o percentual de teto de desconto cadastrado no produto ou percentual de desconto aplicado é maior do que 100 porcento!" : "Percentual de desconto aplicado é maior do que o percentual de teto de desconto cadastrado no produto ou percentual de desconto aplicado é maior do que 100 porcento!");
                                txtErros.Text = texto;

                                valor_desconto = "0,00";
                            }
                            else
                            {
                                valor_desconto = "0,00";
                            }
                        }
                    }
                    else if (Ge_23_23.ge_23_00.tipo_desconto_aplicado_parametro95 == 3)
                    {
                        // Per-product mode with the seller's limit,
                        // percentual_desconto_cadastro_vendedor, which the caller takes from
                        // dtVendedores.
                        if (percentual_desconto_produto <= percentual_desconto_cadastro_vendedor  && percentual_desconto_vendedor < 100)
                        {
                            Double PercentualAplicado = 0;
                            Double VlUnTotal = Convert.ToDouble(valor_unitario) * Convert.ToDouble(quantidade);
                            if (!string.IsNullOrEmpty(percentual_desconto_produto.ToString()))
                            {
                                PercentualAplicado = Convert.ToDouble(percentual_desconto_produto);
                                valor_desconto = (Convert.ToDecimal(VlUnTotal) * (Convert.ToDecimal(PercentualAplicado) / 100)).ToString("n2");
                                soma_desconto = soma_desconto + Convert.ToDouble(valor_desconto);
                            }
                            else
                            {
                                valor_desconto = "0,00";
                            }
                        }
                        else
                        {
                            if (conta_mensagem6 == 1)
                            {
                                texto = (texto.Length > 0 ? texto + "\r\nPercentual de desconto aplicado é maior do que o percentual definido ao Vendedor ou percentual de desconto aplicado é maior do que 100 porcento!" : "Percentual de desconto aplicado é maior do que o percentual definido ao Vendedor ou percentual de desconto aplicado é maior do que 100 porcento!");
                                txtErros.Text = texto;

                                valor_desconto = "0,00";
                            }
                            else
                            {
                                valor_desconto = "0,00";
                            }
                        }
                    }
                }
            }
        }

        /// <summary>Closing validates none of the boxes, each validated as the user leaves it (Mono's Close would
        /// validate every box, the disabled ones filled by the import too, where .NET validates only the one the focus is in).</summary>
        public override bool ValidateChildren()
        {
            return true;
        }

        private void Ge_23_03_1_Shown(object sender, EventArgs e)
        {
            // Cleared before merging so that showing the form again does not duplicate rows;
            // Unidades looks up abbreviations here.
            dts5.unidade.Clear();
            dts5.unidade.Merge(sql_.RetornaDataSet("select * FROM unidade").Tables[0]);
        }

        // executa as ordens de vendas no arquivo baixado
        private void btnGerarPedido_Click(object sender, EventArgs e)
        {            
            try
            {
                // The order form's new-order routine runs first, with chamando_codigo_barra set,
                // so it has run even if this handler later stops with a message.
                Ge_23_23.ge_23_00.chamando_codigo_barra = true;
                Ge_23_23.ge_23_00.btnNovoPedido_Click(sender, e);
                // Closes the imported workbook without saving and quits Excel. With no prior
                // import these fields are null, the call throws, and the catch shows the exception
                // text.
                workbook.Close(false, Type.Missing, Type.Missing);
                excelapp.Quit();
                Marshal.ReleaseComObject(worksheet);
                Marshal.ReleaseComObject(workbook);
                Marshal.ReleaseComObject(excelapp);
                worksheet = null;
                workbook = null;
                excelapp = null;

                // Releasing the COM objects and forcing two collections around
                // WaitForPendingFinalizers lets Excel exit before the file is reopened.
                GC.GetTotalMemory(false);
                GC.Collect();
                GC.WaitForPendingFinalizers();
                GC.Collect();
                GC.GetTotalMemory(true);

                // An empty path disables the button and ends with a message; otherwise the same
                // file is opened again.
                if (txtCaminhoArquivo.Text.Length>0)
                {
                    excelapp = new Microsoft.Office.Interop.Excel.Application();
                    // Every optional Open argument is passed as Type.Missing, and the sheet must
                    // be named "pedido" or the indexer throws. The objects opened here stay open
                    // until the next generate or import closes them, whatever this run's outcome.
                    workbook = excelapp.Workbooks.Open(txtCaminhoArquivo.Text,
                        Type.Missing, Type.Missing, Type.Missing, Type.Missing,
                        Type.Missing, Type.Missing, Type.Missing, Type.Missing,
                        Type.Missing, Type.Missing, Type.Missing, Type.Missing,
                        Type.Missing, Type.Missing);
                    worksheet = workbook.Worksheets["pedido"];

                    // valida os campos de cliente, produto, informa o numero do vendedor, informa o codigo do cliente
                    if (String.IsNullOrEmpty(txtCgcCic.Text))
                    {
                        // The client and seller checks come after the workbook is reopened; the
                        // thrown text is shown by the catch as a warning.
                        throw new Exception("Selecione o Cliente!");
                    }
                    else if (String.IsNullOrEmpty(txtNVendedor.Text))
                    {
                        throw new Exception("Selecione o Vendedor!");
                    }

                    // The combo's SelectedValue receives the seller number converted to Int32,
                    // like NVendedor below, so non-numeric text throws here before the header row
                    // is created; the client is passed as its CPF/CNPJ text.
                    Ge_23_23.ge_23_00.cb_vendedores.SelectedValue = Convert.ToInt32(txtNVendedor.Text);
                    Ge_23_23.ge_23_00.txtNumeroVendedor.Text = txtNVendedor.Text;
                    Ge_23_23.ge_23_00.NVendedor = Convert.ToInt32(txtNVendedor.Text);
                    Ge_23_23.ge_23_00.cb_clientes.SelectedValue = txtCgcCic.Text;
                    Ge_23_23.ge_23_00.txtCgc.Text = txtCgcCic.Text;

                    // preenche as informações do pedido
                    Ge_23_23.ge_23_00.pedidoBindingSource.AddNew();
                    ((DataRowView)Ge_23_23.ge_23_00.pedidoBindingSource.Current)["empresa_id"] = Ge_23_23.ge_23_00.Empresa_id;
                    ((DataRowView)Ge_23_23.ge_23_00.pedidoBindingSource.Current)["uso"] = 1;
                    ((DataRowView)Ge_23_23.ge_23_00.pedidoBindingSource.Current)["situacao"] = false;
                    ((DataRowView)Ge_23_23.ge_23_00.pedidoBindingSource.Current)["pedido"] = 0;
                    ((DataRowView)Ge_23_23.ge_23_00.pedidoBindingSource.Current)["itens"] = 0;
                    ((DataRowView)Ge_23_23.ge_23_00.pedidoBindingSource.Current)["cliente_id"] = txtCgcCic.Tag;
                    ((DataRowView)Ge_23_23.ge_23_00.pedidoBindingSource.Current)["situacao"] = false;
                    ((DataRowView)Ge_23_23.ge_23_00.pedidoBindingSource.Current)["emissao"] = DateTime.Now;
                    ((DataRowView)Ge_23_23.ge_23_00.pedidoBindingSource.Current)["entrega"] = DateTime.Now;
                    ((DataRowView)Ge_23_23.ge_23_00.pedidoBindingSource.Current)["vendedor"] = txtNVendedor.Text;
                    ((DataRowView)Ge_23_23.ge_23_00.pedidoBindingSource.Current)["em_uso"] = false;
                    ((DataRowView)Ge_23_23.ge_23_00.pedidoBindingSource.Current)["pedido_original"] = 0;
                    ((DataRowView)Ge_23_23.ge_23_00.pedidoBindingSource.Current)["status"] = true;
                    ((DataRowView)Ge_23_23.ge_23_00.pedidoBindingSource.Current)["lancamento"] = DateTime.Now;
                    ((DataRowView)Ge_23_23.ge_23_00.pedidoBindingSource.Current)["caixa"] = false;
                    ((DataRowView)Ge_23_23.ge_23_00.pedidoBindingSource.Current)["tipo"] = 1;
                    ((DataRowView)Ge_23_23.ge_23_00.pedidoBindingSource.Current)["destino"] = 1;
                    ((DataRowView)Ge_23_23.ge_23_00.pedidoBindingSource.Current)["transferencia"] = 0;
                    ((DataRowView)Ge_23_23.ge_23_00.pedidoBindingSource.Current)["transporte_id"] = 0;
                    ((DataRowView)Ge_23_23.ge_23_00.pedidoBindingSource.Current)["possui_cupom"] = false;
                    ((DataRowView)Ge_23_23.ge_23_00.pedidoBindingSource.Current)["possui_nota"] = false;
                    ((DataRowView)Ge_23_23.ge_23_00.pedidoBindingSource.Current)["nrocomum"] = -1;
                    ((DataRowView)Ge_23_23.ge_23_00.pedidoBindingSource.Current)["n_os"] = 0;
                    ((DataRowView)Ge_23_23.ge_23_00.pedidoBindingSource.Current)["atualizou_estoque"] = false;
                    ((DataRowView)Ge_23_23.ge_23_00.pedidoBindingSource.Current)["plano_pagamento_id"] = 0;
                    ((DataRowView)Ge_23_23.ge_23_00.pedidoBindingSource.Current)["hora"] = DateTime.Now.Hour.ToString() + ":" + DateTime.Now.Minute.ToString();
                    // Header fields are filled after AddNew: pedido and itens start at 0,
                    // cliente_id comes from the client Tag, dates are DateTime.Now, and hora has
                    // no zero padding (09:05 becomes "9:5"). EndEdit commits the header before the
                    // items are added.
                    Ge_23_23.ge_23_00.pedidoBindingSource.EndEdit();

                    // conta bounds the loop and grows by one with each coded row, keeping qq 200
                    // below it, so only the first empty code, or an exception, ends the loop. item
                    // counts only products found in stock; ok turns "nao" once any code is
                    // missing.
                    int conta = 202;
                    int item = 1;
                    string ok = "sim";
                    // Starting from 0 means row 2 brings each counter to 1, the value
                    // VerificaDesconto needs before it writes a message.
                    conta_mensagem1 = 0;
                    conta_mensagem2 = 0;
                    conta_mensagem3 = 0;
                    conta_mensagem4 = 0;
                    conta_mensagem5 = 0;
                    conta_mensagem6 = 0;
                    soma_desconto = 0;

                    // limpa as mensagens na tela
                    txtErros.Text = "";

                    // referente o pedido original
                    pedido_original = Convert.ToInt32(worksheet.Cells[2, 18].Value2);

                    // Order-level values live in row 2 together with the first item: the footer
                    // joins columns 6 and 7 with " - " ("A" and "B" give "A - B"), freight is
                    // column 5, and the order and seller percentages are columns 20 and 21. Empty
                    // numeric cells become 0.
                    mensagem_rodape = Convert.ToString(worksheet.Cells[2, 6].Value2) + " - " + Convert.ToString(worksheet.Cells[2, 7].Value2);
                    frete = Convert.ToDouble(worksheet.Cells[2, 5].Value2);
                    percentual_desconto_total_pedido = Convert.ToDouble(worksheet.Cells[2, 20].Value2);
                    percentual_desconto_vendedor = Convert.ToDouble(worksheet.Cells[2, 21].Value2);

                    // carrega vendedor
                    CarregaVendedores();
                    // Each pass reads one row: code from column 1, description from column 2,
                    // quantity from column 3, unit price from column 4 and the item's discount
                    // percentage from column 19.
                    for (int qq = 2; qq < conta; qq++)
                    {
                        // Every row advances all counters whether or not its code is found, so
                        // from row 3 on, limit breaches zero the discount without any message.
                        conta_mensagem1 = conta_mensagem1 + 1;
                        conta_mensagem2 = conta_mensagem2 + 1;
                        conta_mensagem3 = conta_mensagem3 + 1;
                        conta_mensagem4 = conta_mensagem4 + 1;
                        conta_mensagem5 = conta_mensagem5 + 1;
                        conta_mensagem6 = conta_mensagem6 + 1;

                        // codigo do produto
                        codigo = Convert.ToString(worksheet.Cells[qq, 1].Value2);

                        // valor unitario
                        valor_unitario = Convert.ToDouble(worksheet.Cells[qq, 4].Value2);

                        // quantidade
                        quantidade = Convert.ToDouble(worksheet.Cells[qq, 3].Value2);

                        // percentual por item
                        percentual_desconto_produto = Convert.ToDouble(worksheet.Cells[qq, 19].Value2);

                        // descricao do produto
                        descricao_produto = Convert.ToString(worksheet.Cells[qq, 2].Value2);                        
                            
                        // An empty code is the end marker, handled by the else branch below.
                        if (!string.IsNullOrEmpty(codigo))
                        {                           
                            dtEstoque.Clear();
                            // Finds an active stock row with this code and at least the requested
                            // quantity. The quantity text turns '.' into a space and ',' into '.',
                            // so under a comma-decimal culture 2.5, printed "2,5", is sent as 2.5;
                            // quotes in the code are doubled to stay inside the SQL string.
                            dtEstoque.Merge(sql_.RetornaDataSet("SELECT * FROM estoque " +
                                                               "WHERE empresa_id = " + Empresa.ToString() +
                                                               "  AND quantidade >= " + quantidade.ToString().Replace('.',' ').Replace(',','.') +
                                                               "  AND situacao = true "+
                                                               "  AND codigo = '" + codigo.Replace("'", "''") + "'").Tables[0], true, MissingSchemaAction.Add);
                            // After rebinding, Current is the first stock row found; Unidades and
                            // the item fill read it.
                            estoqueBindingSource.DataSource = dtEstoque;

                            // verifica se possui o codigo e a quantidade cadastrado na tabela estoque
                            if (dtEstoque.Rows.Count > 0)
                            {
                                // Order matters: these calls set UnidadeStr and valor_desconto
                                // before the item copies them. The ceiling comes from the first
                                // stock row, and the seller limit from dtVendedores.Rows[0], which
                                // throws when no seller matched.
                                Unidades();
                                VerificaDesconto(valor_unitario, quantidade, percentual_desconto_produto, percentual_desconto_total_pedido, percentual_desconto_vendedor, codigo, Convert.ToDouble(dtEstoque.Rows[0]["teto"]), Convert.ToDouble(dtVendedores.Rows[0]["desconto"]), conta_mensagem1, conta_mensagem2, conta_mensagem3, conta_mensagem4, conta_mensagem5, conta_mensagem6);

                                // puxar informações do código no arquivo para o grid
                                Ge_23_23.ge_23_00.pedido_itemBindingSource.AddNew();
                                ((DataRowView)Ge_23_23.ge_23_00.pedido_itemBindingSource.Current)["empresa_id"] = Ge_23_23.ge_23_00.Empresa_id;
                                ((DataRowView)Ge_23_23.ge_23_00.pedido_itemBindingSource.Current)["uso"] = 1;
                                ((DataRowView)Ge_23_23.ge_23_00.pedido_itemBindingSource.Current)["pedido"] = Ge_23_23.ge_23_00.dts4.pedido.Rows[0]["pedido"];
                                ((DataRowView)Ge_23_23.ge_23_00.pedido_itemBindingSource.Current)["item"] = item;
                                ((DataRowView)Ge_23_23.ge_23_00.pedido_itemBindingSource.Current)["codigo"] = codigo.Trim();
                                ((DataRowView)Ge_23_23.ge_23_00.pedido_itemBindingSource.Current)["quantidade"] = quantidade;
                                ((DataRowView)Ge_23_23.ge_23_00.pedido_itemBindingSource.Current)["atualizou_estoque"] = false;

                                ((DataRowView)Ge_23_23.ge_23_00.pedido_itemBindingSource.Current)["unitario"] = valor_unitario;
                                ((DataRowView)Ge_23_23.ge_23_00.pedido_itemBindingSource.Current)["unidade"] = UnidadeStr;
                                ((DataRowView)Ge_23_23.ge_23_00.pedido_itemBindingSource.Current)["produto"] = descricao_produto.Trim();
                                ((DataRowView)Ge_23_23.ge_23_00.pedido_itemBindingSource.Current)["tipo_produto"] = ((DataRowView)estoqueBindingSource.Current)["tipo"];
                                ((DataRowView)Ge_23_23.ge_23_00.pedido_itemBindingSource.Current)["status"] = true;
                                ((DataRowView)Ge_23_23.ge_23_00.pedido_itemBindingSource.Current)["marca"] = ((DataRowView)estoqueBindingSource.Current)["marca"];
                                ((DataRowView)Ge_23_23.ge_23_00.pedido_itemBindingSource.Current)["unidade_nro"] = ((DataRowView)estoqueBindingSource.Current)["unidade"];
                                ((DataRowView)Ge_23_23.ge_23_00.pedido_itemBindingSource.Current)["desconto"] = valor_desconto;
                                ((DataRowView)Ge_23_23.ge_23_00.pedido_itemBindingSource.Current)["frete"] = "0,00";
                                ((DataRowView)Ge_23_23.ge_23_00.pedido_itemBindingSource.Current)["teto"] = ((DataRowView)estoqueBindingSource.Current)["teto"];
                                ((DataRowView)Ge_23_23.ge_23_00.pedido_itemBindingSource.Current)["estoque_id"] = ((DataRowView)estoqueBindingSource.Current)["record_id"];
                                ((DataRowView)Ge_23_23.ge_23_00.pedido_itemBindingSource.Current)["tipo"] = 1;
                                ((DataRowView)Ge_23_23.ge_23_00.pedido_itemBindingSource.Current)["operacao"] = false;
                                ((DataRowView)Ge_23_23.ge_23_00.pedido_itemBindingSource.Current)["custo"] = false;
                                ((DataRowView)Ge_23_23.ge_23_00.pedido_itemBindingSource.Current)["despesa"] = 0;
                                ((DataRowView)Ge_23_23.ge_23_00.pedido_itemBindingSource.Current)["decimaisq"] = ((DataRowView)estoqueBindingSource.Current)["decimaisq"];
                                ((DataRowView)Ge_23_23.ge_23_00.pedido_itemBindingSource.Current)["decimaisu"] = ((DataRowView)estoqueBindingSource.Current)["decimaisu"];
                                ((DataRowView)Ge_23_23.ge_23_00.pedido_itemBindingSource.Current)["tabela"] = 1;
                                ((DataRowView)Ge_23_23.ge_23_00.pedido_itemBindingSource.Current)["grade"] = ((DataRowView)estoqueBindingSource.Current)["grade"];

                                // Advances the order form's running counter; the new value becomes
                                // this item's produto_id.
                                Ge_23_23.ge_23_00.NumeroIndice++;
                                ((DataRowView)Ge_23_23.ge_23_00.pedido_itemBindingSource.Current)["produto_id"] = Ge_23_23.ge_23_00.NumeroIndice;
                                ((DataRowView)Ge_23_23.ge_23_00.pedido_itemBindingSource.Current)["total"] = 0;
                                ((DataRowView)Ge_23_23.ge_23_00.pedido_itemBindingSource.Current)["icmsv"] = ((DataRowView)estoqueBindingSource.Current)["icmsv"];
                                ((DataRowView)Ge_23_23.ge_23_00.pedido_itemBindingSource.Current)["aliquota"] = ((DataRowView)estoqueBindingSource.Current)["aliquota"];
                                // sem incidência de pis, cofins, imp_vii, ipi, despesa por enquanto
                                ((DataRowView)Ge_23_23.ge_23_00.pedido_itemBindingSource.Current)["pis"] = 0;
                                ((DataRowView)Ge_23_23.ge_23_00.pedido_itemBindingSource.Current)["cofins"] = 0;
                                ((DataRowView)Ge_23_23.ge_23_00.pedido_itemBindingSource.Current)["imp_vii"] = 0;
                                ((DataRowView)Ge_23_23.ge_23_00.pedido_itemBindingSource.Current)["ipi"] = 0;

                                ((DataRowView)Ge_23_23.ge_23_00.pedido_itemBindingSource.Current)["local"] = ((DataRowView)estoqueBindingSource.Current)["local"];
                                ((DataRowView)Ge_23_23.ge_23_00.pedido_itemBindingSource.Current)["observacao"] = string.Empty;

                                // While cfoCliente is empty, which is all this class ever leaves
                                // it as, the item takes cfo_saida from the stock row; otherwise it
                                // takes the client's value.
                                if (cfoCliente.Trim().Length == 0)
                                {
                                    ((DataRowView)Ge_23_23.ge_23_00.pedido_itemBindingSource.Current)["cfo"] = ((DataRowView)estoqueBindingSource.Current)["cfo_saida"];
                                }
                                else 
                                {
                                    ((DataRowView)Ge_23_23.ge_23_00.pedido_itemBindingSource.Current)["cfo"] = cfoCliente;
                                }

                                // Writes the cost into the grid's last row, taken to be the item
                                // just added. The (double) cast unboxes the stored value, so it
                                // needs a Double there or it throws into the catch; DBNull becomes
                                // 0.
                                Ge_23_23.ge_23_00.grid1.Rows[Ge_23_23.ge_23_00.grid1.RowCount - 1].Cells["custo_mercadoria"].Value = ((DataRowView)estoqueBindingSource.Current)["custo_mercadoria"] != DBNull.Value ? (double)((DataRowView)estoqueBindingSource.Current)["custo_mercadoria"] : 0;

                                // Moves the bound on for this coded row. item grows only for found
                                // products, so item numbers stay consecutive when rows are
                                // skipped.
                                conta = conta + 1;
                                item = item + 1;
                                
                            }
                            else
                            {
                                // A code not found, or with too little stock, adds no item, lists
                                // the code in the alerts and fails the run, while the loop keeps
                                // going so every missing code is reported.
                                conta = conta + 1;
                                texto = (texto.Length > 0 ? texto + "\r\n" + codigo + " -> Código não localizado ou quantidade indisponível do produto no estoque da empresa!" : codigo + " -> Código não localizado ou quantidade indisponível do produto no estoque da empresa!");
                                txtErros.Text = texto;
                                ok = "nao";
                            }
                        }
                        else
                        {
                            // First empty code: the button is disabled until the next import
                            // re-enables it, and itens stores item − 1, the number of items added
                            // (three items leave item at 4, so 3 is stored).
                            btnGerarPedido.Enabled = false;
                            ((DataRowView)Ge_23_23.ge_23_00.pedidoBindingSource.Current)["itens"] = item - 1;
                            
                            break;
                        }
                    }

                    // Only when every code was found is the order form completed: buttons enabled,
                    // delete column shown, original order number and footer copied, then per-item
                    // discount and order total computed before the order-level discount and
                    // freight.
                    if (ok == "sim")
                    {
                        Ge_23_23.ge_23_00.btnFechaPedido.Enabled = true;
                        Ge_23_23.ge_23_00.btnOrcamento.Enabled = true;
                        Ge_23_23.ge_23_00.grid1.Columns["excluir_item"].Visible = true;

                        // adiciona o pedido original
                        Ge_23_23.ge_23_00.txtPo.Text = pedido_original.ToString();
                        Ge_23_23.ge_23_00.txtRodapePedido.Text = mensagem_rodape.ToString();

                        // calcula o desconto para preenchimento na caixa vermelha
                        Ge_23_23.ge_23_00.CalculaDescontoPorItem();
                        // calcula o total do pedido
                        Ge_23_23.ge_23_00.totalpedido();
                        // 0 = desconto por subtotal / 1 = desconto por item
                        if (Ge_23_23.ge_23_00.tipo_desconto_aplicado_parametro82 == 0)
                        {
                            // Subtotal mode: txtDescPerc already holds the value set by
                            // VerificaDesconto, and its Validating handler is invoked directly to
                            // apply it.
                            Ge_23_23.ge_23_00.txtDescPerc.Focus();
                            Ge_23_23.ge_23_00.txtDescPerc_Validating(new object(), new CancelEventArgs());
                        }
                        else if (Ge_23_23.ge_23_00.tipo_desconto_aplicado_parametro82 == 1)
                        {
                            Ge_23_23.ge_23_00.radioValor.Checked = true;
                            // Per-product mode: the summed amounts are entered as a value
                            // discount; 5,00 and 2,50 give 7.5 in the current culture's format.
                            Ge_23_23.ge_23_00.txtDesconto.Text = soma_desconto.ToString();
                            Ge_23_23.ge_23_00.txtDesconto_Validating(new object(), new CancelEventArgs());
                        }

                        // verifica o tipo do frete
                        if (frete != 0)
                        {
                            // Nonzero freight selects the second option and is applied through the
                            // freight Validating handler; zero selects the first option.
                            Ge_23_23.ge_23_00.cb_frete.SelectedIndex = 1;
                            Ge_23_23.ge_23_00.txtDescPerc.Focus();
                            Ge_23_23.ge_23_00.txtFrete.Text = frete.ToString();
                            Ge_23_23.ge_23_00.txtFrete_Validating(new object(), new CancelEventArgs());
                        }
                        else
                        {
                            Ge_23_23.ge_23_00.cb_frete.SelectedIndex = 0;
                        }
                    }
                    else
                    {
                        // Items added before the missing code remain in the order form; the
                        // message sends the user to the alert box.
                        throw new Exception("Não será possível gerar o pedido. Verifique as mensagens de alerta!");
                    }
                }
                else
                {
                    btnGerarPedido.Enabled = false;
                    // The button remains disabled until another import enables it.
                    throw new Exception("Será necessário importar o arquivo para gerar o pedido!"); 
                }
            }
            catch (Exception ex)
            {
                // Any failure in this handler, whether a null workbook, a bad conversion or a
                // query error, is shown here as a warning with the exception text.
                MessageBox.Show(ex.Message, "Atenção", MessageBoxButtons.OK, MessageBoxIcon.Exclamation);
                
            }
        }

        // procura e importa o arquivo no diretorio
        private void btnImportarArquivo_Click(object sender, EventArgs e)
        {
            try
            {
                // Closing the previous workbook is always tried. On the first import the fields
                // are null, so the call throws, the empty catch swallows it, and the release steps
                // are skipped.
                workbook.Close(false, Type.Missing, Type.Missing);
                excelapp.Quit();
                Marshal.ReleaseComObject(worksheet);
                Marshal.ReleaseComObject(workbook);
                Marshal.ReleaseComObject(excelapp);
                worksheet = null;
                workbook = null;
                excelapp = null;

                GC.GetTotalMemory(false);
                GC.Collect();
                GC.WaitForPendingFinalizers();
                GC.Collect();
                GC.GetTotalMemory(true);
            }catch(Exception)
            {
            }
            // Both forms are reset, this one directly and the order form through CarregaDados,
            // before the file dialog opens, so a cancelled dialog still leaves them cleared.
            dtClientes.Clear();
            dtEstoque.Clear();
            txtCaminhoArquivo.Text = "";
            txtNVendedor.Text = "";
            txtVendedor.Text = "";
            txtCgcCic.Text = "";
            txtCliente.Text = "";
            txtCgcCic.Tag = 0;
            txtErros.Text = "";
            Ge_23_23.ge_23_00.CarregaDados();
            conta_mensagem1 = 0;
            conta_mensagem2 = 0;
            conta_mensagem3 = 0;
            conta_mensagem4 = 0;
            conta_mensagem5 = 0;
            conta_mensagem6 = 0;
            soma_desconto = 0;
            // Re-enables the button that the previous run disabled at the end of its item list.
            btnGerarPedido.Enabled = true;
            // The dialog offers .xlsx files only, one at a time.
            openFileDialog.Filter = "Arquivos Excel|*.xlsx";
            openFileDialog.Multiselect = false;
            if (openFileDialog.ShowDialog(this) == DialogResult.OK)
            {
                txtCaminhoArquivo.Text = openFileDialog.FileName;
                excelapp = new Microsoft.Office.Interop.Excel.Application();
                workbook = excelapp.Workbooks.Open(txtCaminhoArquivo.Text,
                    Type.Missing, Type.Missing, Type.Missing, Type.Missing,
                    Type.Missing, Type.Missing, Type.Missing, Type.Missing,
                    Type.Missing, Type.Missing, Type.Missing, Type.Missing,
                    Type.Missing, Type.Missing);
                worksheet = workbook.Worksheets["pedido"];

                // puxa os dados do cliente 
                string cpf_cnpj = Convert.ToString(worksheet.Cells[2, 8].Value2);// CPJ
                // Removes ., - and / so the number is matched as plain digits ("111.222.333-44"
                // becomes "11122233344"); a null cell becomes empty and no lookup runs.
                cpf_cnpj = (cpf_cnpj ?? string.Empty).Replace(".", "").Replace("-", "").Replace("/", "");
                if (!string.IsNullOrEmpty(cpf_cnpj))
                {
                    // Searches this company's clients, excluding tipo_cadastro 7, for an exact
                    // cgc_cic match; rows are ordered by name and only the first is used.
                    dtClientes.Merge(sql_.RetornaDataSet("SELECT d.record_id, d.nome, d.cgc_cic, ec.plano_pagamento, ec.cfo " +
                                                        "FROM diversos d, empresa_clientes ec " +
                                                        "WHERE ec.empresa_id = " + Empresa.ToString() +
                                                        "  AND ec.tipo_cadastro not in (7) "+
                                                        "  AND ec.cliente_id = d.record_id " +
                                                        "  AND d.cgc_cic = '" + cpf_cnpj.Replace("'", "''") + "' " +
                                                        "ORDER BY d.nome").Tables[0], true, MissingSchemaAction.Add);
                    if (dtClientes.Rows.Count > 0)
                    {
                        // Tag receives the raw record_id, which the generate step stores as
                        // cliente_id. Seller fields stay empty and are chosen with the seller
                        // button.
                        txtCgcCic.Text = dtClientes.Rows[0]["cgc_cic"].ToString();
                        txtCliente.Text = dtClientes.Rows[0]["nome"].ToString();
                        txtCgcCic.Tag = dtClientes.Rows[0]["record_id"];
                    }
                    else
                    {
                        // abre o cliente para cadastro                        
                        padrao.Ge_04_00 obj = new padrao.Ge_04_00();
                        // Unknown client: the registration form opens as an MDI child of
                        // Ge_00_00.mestre and is pre-filled from row 2, columns 9–17 (name,
                        // address, number, postal code, district, city 14, state 15, e-mail,
                        // phone). Its CPF/CNPJ Validating handler is invoked directly, and its
                        // save button is enabled.
                        obj.MdiParent = Ge_00_00.mestre;
                        obj.Show();

                        obj.externo = true;
                        obj.Empresa = Mestre.Properties.Settings.Default.SettingEmpresa;
                        obj.txtCgcCic.Text = cpf_cnpj;
                        obj.txtCgcCic_Validating(obj.txtCgcCic, new CancelEventArgs());
                        obj.AtivaDesativaTudo(true, true, true, true, true, true, true, true);
                        obj.cbVinculo.SelectedValue = 1;
                        obj.txtNome.Text = Convert.ToString(worksheet.Cells[2, 9].Value2);
                        obj.txtEndereco.Text = Convert.ToString(worksheet.Cells[2, 10].Value2);
                        obj.txtNumero.Text = Convert.ToString(worksheet.Cells[2, 11].Value2);
                        obj.txtCep.Text = Convert.ToString(worksheet.Cells[2, 12].Value2);
                        obj.txtBairro.Text = Convert.ToString(worksheet.Cells[2, 13].Value2);
                        obj.cbEstado.Text = Convert.ToString(worksheet.Cells[2, 15].Value2);
                        obj.cbCidade.Text = Convert.ToString(worksheet.Cells[2, 14].Value2);
                        obj.txtEmail.Text = Convert.ToString(worksheet.Cells[2, 16].Value2);
                        obj.txtFone.Text = Convert.ToString(worksheet.Cells[2, 17].Value2);
                        obj.tbrSalvarDados.Enabled = true;

                        // Closes this form through the static reference after handing off to
                        // registration; the import must be repeated once the client is saved.
                        ge_23_03_1.Close();
                    }                    
                }
            }
        }
        #endregion

    }
}
