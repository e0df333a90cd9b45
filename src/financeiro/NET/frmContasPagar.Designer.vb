Namespace Financeiro.NET
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmContasPagar
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmContasPagar))
        Me.grpDados = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.chkSeleciona = New System.Windows.Forms.CheckBox()
        Me.btnAprovado = New System.Windows.Forms.Button()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.btnNaoAprovado = New System.Windows.Forms.Button()
        Me.dtpDataVencto = New System.Windows.Forms.Label()
        Me.dtpDataVencimento = New Apoio.UI.DateTimePickerEx()
        Me.lvListaContasPagar = New System.Windows.Forms.ListView()
        Me.IdLancamento = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.IdVencto = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.dtVencimento = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.dsNumDocumento = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.dsHistorico = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.vlValor = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.dsFornecedor = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.dsStatus = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.dsJuro = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.dsDesconto = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.dsTaxa = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.vlValorVenc = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.IdFornec = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txtValorPag = New System.Windows.Forms.TextBox()
        Me.chkTudo = New System.Windows.Forms.CheckBox()
        Me.dtpFinal = New System.Windows.Forms.DateTimePicker()
        Me.dtpInicial = New System.Windows.Forms.DateTimePicker()
        Me.btLimparFornecedor = New System.Windows.Forms.Button()
        Me.chkMesAtual = New System.Windows.Forms.CheckBox()
        Me.btLocalizarFornecedor = New System.Windows.Forms.Button()
        Me.txtFornecedor = New System.Windows.Forms.TextBox()
        Me.txtValorAte = New System.Windows.Forms.TextBox()
        Me.txtValorDe = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtNumeroDocumento = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblTotalPagar = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.btSalvar = New System.Windows.Forms.ToolStripButton()
        Me.btPesquisar = New System.Windows.Forms.ToolStripButton()
        Me.btImprimir = New System.Windows.Forms.ToolStripButton()
        Me.BttExcluir = New System.Windows.Forms.ToolStripButton()
        Me.btPagar = New System.Windows.Forms.ToolStripButton()
        Me.btFechar = New System.Windows.Forms.ToolStripButton()
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog()
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.btnSalvar = New System.Windows.Forms.Button()
        Me.txtDesconto = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txtTaxa = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtJuros = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.grpDados.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.SuspendLayout()
        '
        'grpDados
        '
        Me.grpDados.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpDados.Controls.Add(Me.TableLayoutPanel1)
        Me.grpDados.Controls.Add(Me.lvListaContasPagar)
        Me.grpDados.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpDados.Location = New System.Drawing.Point(9, 185)
        Me.grpDados.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.grpDados.MinimumSize = New System.Drawing.Size(0, 396)
        Me.grpDados.Name = "grpDados"
        Me.grpDados.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.grpDados.Size = New System.Drawing.Size(1020, 466)
        Me.grpDados.TabIndex = 36
        Me.grpDados.TabStop = False
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 9
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 35.48387!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 64.51613!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.Controls.Add(Me.chkSeleciona, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.btnAprovado, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel2, 8, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.btnNaoAprovado, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.dtpDataVencto, 4, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.dtpDataVencimento, 5, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(4, 24)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TableLayoutPanel1.MaximumSize = New System.Drawing.Size(0, 48)
        Me.TableLayoutPanel1.MinimumSize = New System.Drawing.Size(843, 48)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(1012, 48)
        Me.TableLayoutPanel1.TabIndex = 45
        '
        'chkSeleciona
        '
        Me.chkSeleciona.AutoSize = True
        Me.chkSeleciona.Dock = System.Windows.Forms.DockStyle.Fill
        Me.chkSeleciona.Location = New System.Drawing.Point(4, 4)
        Me.chkSeleciona.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.chkSeleciona.Name = "chkSeleciona"
        Me.chkSeleciona.Size = New System.Drawing.Size(113, 41)
        Me.chkSeleciona.TabIndex = 19
        Me.chkSeleciona.Text = "Marca Tudo"
        Me.chkSeleciona.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.chkSeleciona.UseVisualStyleBackColor = True
        '
        'btnAprovado
        '
        Me.btnAprovado.AccessibleDescription = "Aprovar da Lista"
        Me.btnAprovado.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnAprovado.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAprovado.ImageAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.btnAprovado.Location = New System.Drawing.Point(125, 4)
        Me.btnAprovado.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btnAprovado.MaximumSize = New System.Drawing.Size(100, 41)
        Me.btnAprovado.MinimumSize = New System.Drawing.Size(100, 41)
        Me.btnAprovado.Name = "btnAprovado"
        Me.btnAprovado.Size = New System.Drawing.Size(100, 41)
        Me.btnAprovado.TabIndex = 7
        Me.btnAprovado.Text = " &Aprovado"
        Me.btnAprovado.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 2
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.Controls.Add(Me.Label8, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Label9, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.Label10, 1, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.Label11, 1, 0)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(803, 4)
        Me.TableLayoutPanel2.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TableLayoutPanel2.MaximumSize = New System.Drawing.Size(204, 39)
        Me.TableLayoutPanel2.MinimumSize = New System.Drawing.Size(204, 39)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 2
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(204, 39)
        Me.TableLayoutPanel2.TabIndex = 20
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label8.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label8.Location = New System.Drawing.Point(4, 0)
        Me.Label8.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(98, 19)
        Me.Label8.TabIndex = 41
        Me.Label8.Text = "Aprovado"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label9.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Red
        Me.Label9.Location = New System.Drawing.Point(4, 19)
        Me.Label9.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(98, 20)
        Me.Label9.TabIndex = 42
        Me.Label9.Text = "Não Aprovado"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label10.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Red
        Me.Label10.Location = New System.Drawing.Point(110, 19)
        Me.Label10.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(90, 20)
        Me.Label10.TabIndex = 43
        Me.Label10.Text = "Vencido"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label11.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.Black
        Me.Label11.Location = New System.Drawing.Point(110, 0)
        Me.Label11.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(90, 19)
        Me.Label11.TabIndex = 44
        Me.Label11.Text = "A Vencer"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'btnNaoAprovado
        '
        Me.btnNaoAprovado.AccessibleDescription = "Não Aprovar da Lista"
        Me.btnNaoAprovado.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnNaoAprovado.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnNaoAprovado.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnNaoAprovado.Location = New System.Drawing.Point(233, 4)
        Me.btnNaoAprovado.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btnNaoAprovado.MaximumSize = New System.Drawing.Size(125, 41)
        Me.btnNaoAprovado.MinimumSize = New System.Drawing.Size(125, 41)
        Me.btnNaoAprovado.Name = "btnNaoAprovado"
        Me.btnNaoAprovado.Size = New System.Drawing.Size(125, 41)
        Me.btnNaoAprovado.TabIndex = 8
        Me.btnNaoAprovado.Text = "&Não Aprovado"
        Me.btnNaoAprovado.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnNaoAprovado.UseVisualStyleBackColor = True
        '
        'dtpDataVencto
        '
        Me.dtpDataVencto.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dtpDataVencto.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpDataVencto.Location = New System.Drawing.Point(444, 0)
        Me.dtpDataVencto.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.dtpDataVencto.Name = "dtpDataVencto"
        Me.dtpDataVencto.Size = New System.Drawing.Size(97, 49)
        Me.dtpDataVencto.TabIndex = 16
        Me.dtpDataVencto.Text = "Data Vencto:"
        Me.dtpDataVencto.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'dtpDataVencimento
        '
        Me.dtpDataVencimento.AccessibleDescription = "Data Vencimento"
        Me.dtpDataVencimento.CustomFormat = ""
        Me.dtpDataVencimento.Dock = System.Windows.Forms.DockStyle.Top
        Me.dtpDataVencimento.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpDataVencimento.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpDataVencimento.Location = New System.Drawing.Point(549, 4)
        Me.dtpDataVencimento.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.dtpDataVencimento.Name = "dtpDataVencimento"
        Me.dtpDataVencimento.Size = New System.Drawing.Size(103, 27)
        Me.dtpDataVencimento.TabIndex = 9
        '
        'lvListaContasPagar
        '
        Me.lvListaContasPagar.AccessibleDescription = "Lista Contas a Pagar"
        Me.lvListaContasPagar.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvListaContasPagar.CheckBoxes = True
        Me.lvListaContasPagar.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.IdLancamento, Me.IdVencto, Me.dtVencimento, Me.dsNumDocumento, Me.dsHistorico, Me.vlValor, Me.dsFornecedor, Me.dsStatus, Me.dsJuro, Me.dsDesconto, Me.dsTaxa, Me.vlValorVenc, Me.IdFornec})
        Me.lvListaContasPagar.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lvListaContasPagar.FullRowSelect = True
        Me.lvListaContasPagar.GridLines = True
        Me.lvListaContasPagar.HideSelection = False
        Me.lvListaContasPagar.Location = New System.Drawing.Point(4, 79)
        Me.lvListaContasPagar.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.lvListaContasPagar.MultiSelect = False
        Me.lvListaContasPagar.Name = "lvListaContasPagar"
        Me.lvListaContasPagar.Size = New System.Drawing.Size(1011, 379)
        Me.lvListaContasPagar.TabIndex = 14
        Me.lvListaContasPagar.UseCompatibleStateImageBehavior = False
        Me.lvListaContasPagar.View = System.Windows.Forms.View.Details
        '
        'IdLancamento
        '
        Me.IdLancamento.Text = "Id Lancto"
        Me.IdLancamento.Width = 75
        '
        'IdVencto
        '
        Me.IdVencto.Text = "Id Vencto"
        Me.IdVencto.Width = 75
        '
        'dtVencimento
        '
        Me.dtVencimento.Text = "Vencimento"
        Me.dtVencimento.Width = 85
        '
        'dsNumDocumento
        '
        Me.dsNumDocumento.Text = "Documento"
        Me.dsNumDocumento.Width = 90
        '
        'dsHistorico
        '
        Me.dsHistorico.Text = "Histórico"
        Me.dsHistorico.Width = 220
        '
        'vlValor
        '
        Me.vlValor.Text = "Valor Pag. (R$)"
        Me.vlValor.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.vlValor.Width = 90
        '
        'dsFornecedor
        '
        Me.dsFornecedor.Text = "Fornecedor"
        Me.dsFornecedor.Width = 220
        '
        'dsStatus
        '
        Me.dsStatus.Text = "Status"
        Me.dsStatus.Width = 90
        '
        'dsJuro
        '
        Me.dsJuro.Text = "Juro (R$)"
        Me.dsJuro.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.dsJuro.Width = 90
        '
        'dsDesconto
        '
        Me.dsDesconto.Text = "Desc. (R$)"
        Me.dsDesconto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.dsDesconto.Width = 90
        '
        'dsTaxa
        '
        Me.dsTaxa.Text = "Taxa (R$)"
        Me.dsTaxa.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.dsTaxa.Width = 90
        '
        'vlValorVenc
        '
        Me.vlValorVenc.Text = "Valor Venc (R$)"
        Me.vlValorVenc.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.vlValorVenc.Width = 110
        '
        'IdFornec
        '
        Me.IdFornec.Text = "IdFornec."
        Me.IdFornec.Width = 90
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.Label15)
        Me.GroupBox1.Controls.Add(Me.txtValorPag)
        Me.GroupBox1.Controls.Add(Me.chkTudo)
        Me.GroupBox1.Controls.Add(Me.dtpFinal)
        Me.GroupBox1.Controls.Add(Me.dtpInicial)
        Me.GroupBox1.Controls.Add(Me.btLimparFornecedor)
        Me.GroupBox1.Controls.Add(Me.chkMesAtual)
        Me.GroupBox1.Controls.Add(Me.btLocalizarFornecedor)
        Me.GroupBox1.Controls.Add(Me.txtFornecedor)
        Me.GroupBox1.Controls.Add(Me.txtValorAte)
        Me.GroupBox1.Controls.Add(Me.txtValorDe)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.txtNumeroDocumento)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(9, 70)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox1.Size = New System.Drawing.Size(632, 119)
        Me.GroupBox1.TabIndex = 37
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Pesquisa"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(145, 73)
        Me.Label15.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(77, 20)
        Me.Label15.TabIndex = 34
        Me.Label15.Text = "Valor Pag.:"
        '
        'txtValorPag
        '
        Me.txtValorPag.AccessibleDescription = "Taxa"
        Me.txtValorPag.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtValorPag.Location = New System.Drawing.Point(229, 68)
        Me.txtValorPag.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtValorPag.Name = "txtValorPag"
        Me.txtValorPag.Size = New System.Drawing.Size(105, 27)
        Me.txtValorPag.TabIndex = 27
        Me.txtValorPag.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'chkTudo
        '
        Me.chkTudo.AutoSize = True
        Me.chkTudo.Checked = True
        Me.chkTudo.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkTudo.Location = New System.Drawing.Point(20, 84)
        Me.chkTudo.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.chkTudo.Name = "chkTudo"
        Me.chkTudo.Size = New System.Drawing.Size(66, 24)
        Me.chkTudo.TabIndex = 25
        Me.chkTudo.Text = "Tudo"
        Me.chkTudo.UseVisualStyleBackColor = True
        '
        'dtpFinal
        '
        Me.dtpFinal.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpFinal.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpFinal.Location = New System.Drawing.Point(231, 25)
        Me.dtpFinal.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.dtpFinal.MaximumSize = New System.Drawing.Size(104, 23)
        Me.dtpFinal.Name = "dtpFinal"
        Me.dtpFinal.Size = New System.Drawing.Size(104, 23)
        Me.dtpFinal.TabIndex = 24
        '
        'dtpInicial
        '
        Me.dtpInicial.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpInicial.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpInicial.Location = New System.Drawing.Point(75, 25)
        Me.dtpInicial.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.dtpInicial.MaximumSize = New System.Drawing.Size(104, 23)
        Me.dtpInicial.Name = "dtpInicial"
        Me.dtpInicial.Size = New System.Drawing.Size(104, 23)
        Me.dtpInicial.TabIndex = 23
        '
        'btLimparFornecedor
        '
        Me.btLimparFornecedor.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btLimparFornecedor.Image = CType(resources.GetObject("btLimparFornecedor.Image"), System.Drawing.Image)
        Me.btLimparFornecedor.Location = New System.Drawing.Point(589, 65)
        Me.btLimparFornecedor.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btLimparFornecedor.Name = "btLimparFornecedor"
        Me.btLimparFornecedor.Size = New System.Drawing.Size(33, 30)
        Me.btLimparFornecedor.TabIndex = 22
        Me.btLimparFornecedor.TabStop = False
        Me.btLimparFornecedor.UseVisualStyleBackColor = True
        '
        'chkMesAtual
        '
        Me.chkMesAtual.AutoSize = True
        Me.chkMesAtual.Location = New System.Drawing.Point(20, 60)
        Me.chkMesAtual.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.chkMesAtual.Name = "chkMesAtual"
        Me.chkMesAtual.Size = New System.Drawing.Size(102, 24)
        Me.chkMesAtual.TabIndex = 26
        Me.chkMesAtual.Text = "Mês Atual"
        Me.chkMesAtual.UseVisualStyleBackColor = True
        '
        'btLocalizarFornecedor
        '
        Me.btLocalizarFornecedor.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btLocalizarFornecedor.Image = CType(resources.GetObject("btLocalizarFornecedor.Image"), System.Drawing.Image)
        Me.btLocalizarFornecedor.Location = New System.Drawing.Point(548, 65)
        Me.btLocalizarFornecedor.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btLocalizarFornecedor.Name = "btLocalizarFornecedor"
        Me.btLocalizarFornecedor.Size = New System.Drawing.Size(33, 30)
        Me.btLocalizarFornecedor.TabIndex = 21
        Me.btLocalizarFornecedor.UseVisualStyleBackColor = True
        '
        'txtFornecedor
        '
        Me.txtFornecedor.AccessibleDescription = "Fornecedor"
        Me.txtFornecedor.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtFornecedor.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFornecedor.Location = New System.Drawing.Point(469, 64)
        Me.txtFornecedor.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtFornecedor.Name = "txtFornecedor"
        Me.txtFornecedor.Size = New System.Drawing.Size(69, 27)
        Me.txtFornecedor.TabIndex = 6
        '
        'txtValorAte
        '
        Me.txtValorAte.AccessibleDescription = "Valor Até"
        Me.txtValorAte.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtValorAte.Location = New System.Drawing.Point(1027, 18)
        Me.txtValorAte.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtValorAte.Name = "txtValorAte"
        Me.txtValorAte.Size = New System.Drawing.Size(71, 27)
        Me.txtValorAte.TabIndex = 4
        Me.txtValorAte.Visible = False
        '
        'txtValorDe
        '
        Me.txtValorDe.AccessibleDescription = "Valor De"
        Me.txtValorDe.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtValorDe.Location = New System.Drawing.Point(928, 20)
        Me.txtValorDe.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtValorDe.Name = "txtValorDe"
        Me.txtValorDe.Size = New System.Drawing.Size(53, 27)
        Me.txtValorDe.TabIndex = 2
        Me.txtValorDe.Visible = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(872, 23)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(46, 20)
        Me.Label3.TabIndex = 18
        Me.Label3.Text = "Valor:"
        Me.Label3.Visible = False
        '
        'txtNumeroDocumento
        '
        Me.txtNumeroDocumento.AccessibleDescription = "Nº Documento"
        Me.txtNumeroDocumento.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtNumeroDocumento.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNumeroDocumento.Location = New System.Drawing.Point(469, 25)
        Me.txtNumeroDocumento.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtNumeroDocumento.Name = "txtNumeroDocumento"
        Me.txtNumeroDocumento.Size = New System.Drawing.Size(152, 27)
        Me.txtNumeroDocumento.TabIndex = 5
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(368, 68)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(87, 20)
        Me.Label5.TabIndex = 18
        Me.Label5.Text = "Fornecedor:"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(344, 28)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(111, 20)
        Me.Label6.TabIndex = 18
        Me.Label6.Text = "Nº Documento:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(4, 28)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(63, 20)
        Me.Label2.TabIndex = 16
        Me.Label2.Text = "Período:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(991, 26)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(31, 20)
        Me.Label4.TabIndex = 14
        Me.Label4.Text = "até"
        Me.Label4.Visible = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(189, 28)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(31, 20)
        Me.Label1.TabIndex = 14
        Me.Label1.Text = "até"
        '
        'lblTotalPagar
        '
        Me.lblTotalPagar.AccessibleDescription = "Total a pagar"
        Me.lblTotalPagar.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTotalPagar.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblTotalPagar.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalPagar.Location = New System.Drawing.Point(876, 0)
        Me.lblTotalPagar.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblTotalPagar.Name = "lblTotalPagar"
        Me.lblTotalPagar.Size = New System.Drawing.Size(165, 32)
        Me.lblTotalPagar.TabIndex = 20
        Me.lblTotalPagar.Text = "0,00"
        Me.lblTotalPagar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label7.Location = New System.Drawing.Point(749, 0)
        Me.Label7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(119, 32)
        Me.Label7.TabIndex = 19
        Me.Label7.Text = "Total a pagar R$ "
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ToolStrip1
        '
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btSalvar, Me.btPesquisar, Me.btImprimir, Me.BttExcluir, Me.btPagar, Me.btFechar})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(1045, 62)
        Me.ToolStrip1.TabIndex = 38
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'btSalvar
        '
        Me.btSalvar.Image = Global.My.Resources.Resources.accept
        Me.btSalvar.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btSalvar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btSalvar.Name = "btSalvar"
        Me.btSalvar.Size = New System.Drawing.Size(53, 59)
        Me.btSalvar.Text = "&Salvar"
        Me.btSalvar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'btPesquisar
        '
        Me.btPesquisar.Image = Global.My.Resources.Resources.search
        Me.btPesquisar.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btPesquisar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btPesquisar.Name = "btPesquisar"
        Me.btPesquisar.Size = New System.Drawing.Size(74, 59)
        Me.btPesquisar.Text = "&Pesquisar"
        Me.btPesquisar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'btImprimir
        '
        Me.btImprimir.Image = Global.My.Resources.Resources.printer
        Me.btImprimir.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btImprimir.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btImprimir.Name = "btImprimir"
        Me.btImprimir.Size = New System.Drawing.Size(70, 59)
        Me.btImprimir.Text = "&Imprimir"
        Me.btImprimir.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btImprimir.Visible = False
        '
        'BttExcluir
        '
        Me.BttExcluir.Image = Global.My.Resources.Resources.remove
        Me.BttExcluir.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.BttExcluir.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.BttExcluir.Name = "BttExcluir"
        Me.BttExcluir.Size = New System.Drawing.Size(56, 59)
        Me.BttExcluir.Text = "Excluir"
        Me.BttExcluir.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'btPagar
        '
        Me.btPagar.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btPagar.Image = Global.My.Resources.Resources.Money
        Me.btPagar.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btPagar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btPagar.Name = "btPagar"
        Me.btPagar.Size = New System.Drawing.Size(88, 59)
        Me.btPagar.Text = "&Pagamento"
        Me.btPagar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'btFechar
        '
        Me.btFechar.Image = Global.My.Resources.Resources.home
        Me.btFechar.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btFechar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btFechar.Name = "btFechar"
        Me.btFechar.Size = New System.Drawing.Size(56, 59)
        Me.btFechar.Text = "&Fechar"
        Me.btFechar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'PrintDialog1
        '
        Me.PrintDialog1.UseEXDialog = True
        '
        'PrintDocument1
        '
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.Controls.Add(Me.btnSalvar)
        Me.GroupBox2.Controls.Add(Me.txtDesconto)
        Me.GroupBox2.Controls.Add(Me.Label14)
        Me.GroupBox2.Controls.Add(Me.txtTaxa)
        Me.GroupBox2.Controls.Add(Me.Label13)
        Me.GroupBox2.Controls.Add(Me.txtJuros)
        Me.GroupBox2.Controls.Add(Me.Label12)
        Me.GroupBox2.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(649, 70)
        Me.GroupBox2.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox2.Size = New System.Drawing.Size(380, 119)
        Me.GroupBox2.TabIndex = 39
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Adicionar"
        '
        'btnSalvar
        '
        Me.btnSalvar.AccessibleDescription = "Salvar"
        Me.btnSalvar.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSalvar.ImageAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.btnSalvar.Location = New System.Drawing.Point(273, 65)
        Me.btnSalvar.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btnSalvar.Name = "btnSalvar"
        Me.btnSalvar.Size = New System.Drawing.Size(100, 33)
        Me.btnSalvar.TabIndex = 10
        Me.btnSalvar.Text = " &Salvar"
        Me.btnSalvar.UseVisualStyleBackColor = True
        '
        'txtDesconto
        '
        Me.txtDesconto.AccessibleDescription = "Desconto"
        Me.txtDesconto.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDesconto.Location = New System.Drawing.Point(265, 25)
        Me.txtDesconto.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtDesconto.Name = "txtDesconto"
        Me.txtDesconto.Size = New System.Drawing.Size(105, 27)
        Me.txtDesconto.TabIndex = 8
        Me.txtDesconto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(179, 28)
        Me.Label14.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(75, 20)
        Me.Label14.TabIndex = 0
        Me.Label14.Text = "Desconto:"
        '
        'txtTaxa
        '
        Me.txtTaxa.AccessibleDescription = "Taxa"
        Me.txtTaxa.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTaxa.Location = New System.Drawing.Point(64, 64)
        Me.txtTaxa.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtTaxa.Name = "txtTaxa"
        Me.txtTaxa.Size = New System.Drawing.Size(105, 27)
        Me.txtTaxa.TabIndex = 9
        Me.txtTaxa.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(7, 68)
        Me.Label13.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(41, 20)
        Me.Label13.TabIndex = 33
        Me.Label13.Text = "Taxa:"
        '
        'txtJuros
        '
        Me.txtJuros.AccessibleDescription = "Juros"
        Me.txtJuros.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtJuros.Location = New System.Drawing.Point(64, 25)
        Me.txtJuros.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtJuros.Name = "txtJuros"
        Me.txtJuros.Size = New System.Drawing.Size(105, 27)
        Me.txtJuros.TabIndex = 7
        Me.txtJuros.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(7, 28)
        Me.Label12.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(45, 20)
        Me.Label12.TabIndex = 0
        Me.Label12.Text = "Juros:"
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.ColumnCount = 3
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel3.Controls.Add(Me.lblTotalPagar, 2, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.Label7, 1, 0)
        Me.TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(0, 658)
        Me.TableLayoutPanel3.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 1
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(1045, 32)
        Me.TableLayoutPanel3.TabIndex = 40
        '
        'frmContasPagar
        '
        Me.AccessibleDescription = "Lista - Contas a Pagar"
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1045, 690)
        Me.Controls.Add(Me.TableLayoutPanel3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.grpDados)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.MinimumSize = New System.Drawing.Size(1061, 723)
        Me.Name = "frmContasPagar"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Lista - Contas a Pagar"
        Me.grpDados.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel3.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents grpDados As System.Windows.Forms.GroupBox
    Friend WithEvents lvListaContasPagar As System.Windows.Forms.ListView
    Friend WithEvents IdVencto As System.Windows.Forms.ColumnHeader
    Friend WithEvents IdLancamento As System.Windows.Forms.ColumnHeader
    Friend WithEvents dtVencimento As System.Windows.Forms.ColumnHeader
    Friend WithEvents dsNumDocumento As System.Windows.Forms.ColumnHeader
    Friend WithEvents dsHistorico As System.Windows.Forms.ColumnHeader
    Friend WithEvents vlValor As System.Windows.Forms.ColumnHeader
    Friend WithEvents dsStatus As System.Windows.Forms.ColumnHeader
    Friend WithEvents dsFornecedor As System.Windows.Forms.ColumnHeader
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtValorAte As System.Windows.Forms.TextBox
    Friend WithEvents txtValorDe As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtNumeroDocumento As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtFornecedor As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents btPesquisar As System.Windows.Forms.ToolStripButton
    Friend WithEvents btFechar As System.Windows.Forms.ToolStripButton
    Friend WithEvents chkSeleciona As System.Windows.Forms.CheckBox
    Friend WithEvents btnNaoAprovado As System.Windows.Forms.Button
    Friend WithEvents btnAprovado As System.Windows.Forms.Button
    Friend WithEvents lblTotalPagar As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents dtpDataVencto As System.Windows.Forms.Label
    Friend WithEvents dtpDataVencimento As Apoio.UI.DateTimePickerEx
    Friend WithEvents btSalvar As System.Windows.Forms.ToolStripButton
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    Friend WithEvents btImprimir As System.Windows.Forms.ToolStripButton
    Friend WithEvents btLocalizarFornecedor As System.Windows.Forms.Button
    Friend WithEvents dsJuro As System.Windows.Forms.ColumnHeader
    Friend WithEvents dsDesconto As System.Windows.Forms.ColumnHeader
    Friend WithEvents dsTaxa As System.Windows.Forms.ColumnHeader
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents btnSalvar As System.Windows.Forms.Button
    Friend WithEvents txtDesconto As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents txtTaxa As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtJuros As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents btPagar As System.Windows.Forms.ToolStripButton
    Friend WithEvents vlValorVenc As System.Windows.Forms.ColumnHeader
    Friend WithEvents IdFornec As System.Windows.Forms.ColumnHeader
    Friend WithEvents btLimparFornecedor As System.Windows.Forms.Button
    Friend WithEvents dtpFinal As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpInicial As System.Windows.Forms.DateTimePicker
    Friend WithEvents chkMesAtual As System.Windows.Forms.CheckBox
    Friend WithEvents chkTudo As System.Windows.Forms.CheckBox
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents txtValorPag As System.Windows.Forms.TextBox
    Friend WithEvents BttExcluir As System.Windows.Forms.ToolStripButton
End Class
End Namespace
