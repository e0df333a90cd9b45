Namespace Financeiro.NET
Partial Class frmRecebimento
    Inherits System.Windows.Forms.Form

    'OBSERVAÇÃO: O procedimento a seguir é exigido pelo Windows Form Designer
    'Pode ser modificado usando o Windows Form Designer.  
    'Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmRecebimento))
        Me.txtHistorico = New System.Windows.Forms.TextBox()
        Me.btnAdicionar = New System.Windows.Forms.Button()
        Me.btPesqLanc = New System.Windows.Forms.Button()
        Me.txtValorPagto = New System.Windows.Forms.TextBox()
        Me.txtCodigoPrincipal = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.txtNDocTipoPgto = New System.Windows.Forms.TextBox()
        Me.lblNDocTipoPgto = New System.Windows.Forms.Label()
        Me.txtAgencia = New System.Windows.Forms.TextBox()
        Me.txtContaCorrente = New System.Windows.Forms.TextBox()
        Me.txtContaContabilBanco = New System.Windows.Forms.TextBox()
        Me.txtContaContabilFor = New System.Windows.Forms.TextBox()
        Me.btLimparCC = New System.Windows.Forms.Button()
        Me.btPesqContaCorrente = New System.Windows.Forms.Button()
        Me.txtCodigo = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.btLimparFavorecido = New System.Windows.Forms.Button()
        Me.txtDescricaoFavorecido = New System.Windows.Forms.TextBox()
        Me.btnPesqFavorecido = New System.Windows.Forms.Button()
        Me.txtCodFavorecido = New System.Windows.Forms.TextBox()
        Me.lblFavorecido = New System.Windows.Forms.Label()
        Me.txtCodigoBanco = New System.Windows.Forms.TextBox()
        Me.lblBancoOrigem = New System.Windows.Forms.Label()
        Me.dtpData = New System.Windows.Forms.DateTimePicker()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtNChequeDoc = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmbTipoPagamento = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.txtCodigoHistorico = New System.Windows.Forms.TextBox()
        Me.btLimparHistorico = New System.Windows.Forms.Button()
        Me.btLocalizarHistorico = New System.Windows.Forms.Button()
        Me.chkContabilAuto = New System.Windows.Forms.CheckBox()
        Me.txtIdVenc = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtVenc = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtValorLanc = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtDoc = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtIdLan = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtValorTotPagto = New System.Windows.Forms.TextBox()
        Me.lblTotal = New System.Windows.Forms.Label()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.LblStatus = New System.Windows.Forms.Label()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.lvItem = New System.Windows.Forms.ListView()
        Me.col_IdVenc = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.col_IdLanc = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.col_Vencimento = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.col_Documento = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.col_descricao = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.col_Valor = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.col_Valor_nf = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.lvRastreamento = New System.Windows.Forms.ListView()
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader8 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ToolStripEx1 = New ToolStripEx()
        Me.BttNovo = New System.Windows.Forms.ToolStripButton()
        Me.BttSalvar = New System.Windows.Forms.ToolStripButton()
        Me.BttExcluir = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.BttLocalizar = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.BttContabilizacao = New System.Windows.Forms.ToolStripButton()
        Me.btAnterior = New System.Windows.Forms.ToolStripButton()
        Me.txtCodigoPesquisa = New System.Windows.Forms.ToolStripTextBox()
        Me.btProximo = New System.Windows.Forms.ToolStripButton()
        Me.BttFecha = New System.Windows.Forms.ToolStripButton()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.ToolStripEx1.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtHistorico
        '
        Me.txtHistorico.AccessibleDescription = "Complemento"
        Me.txtHistorico.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtHistorico.Location = New System.Drawing.Point(185, 75)
        Me.txtHistorico.Name = "txtHistorico"
        Me.txtHistorico.Size = New System.Drawing.Size(428, 23)
        Me.txtHistorico.TabIndex = 18
        '
        'btnAdicionar
        '
        Me.btnAdicionar.AccessibleDescription = "Adicionar na Lista"
        Me.btnAdicionar.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAdicionar.Image = CType(resources.GetObject("btnAdicionar.Image"), System.Drawing.Image)
        Me.btnAdicionar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAdicionar.Location = New System.Drawing.Point(621, 75)
        Me.btnAdicionar.Name = "btnAdicionar"
        Me.btnAdicionar.Size = New System.Drawing.Size(168, 35)
        Me.btnAdicionar.TabIndex = 19
        Me.btnAdicionar.Text = "&Adicionar na Lista"
        Me.btnAdicionar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnAdicionar.UseVisualStyleBackColor = True
        '
        'btPesqLanc
        '
        Me.btPesqLanc.Image = CType(resources.GetObject("btPesqLanc.Image"), System.Drawing.Image)
        Me.btPesqLanc.Location = New System.Drawing.Point(11, 46)
        Me.btPesqLanc.Name = "btPesqLanc"
        Me.btPesqLanc.Size = New System.Drawing.Size(29, 23)
        Me.btPesqLanc.TabIndex = 12
        Me.btPesqLanc.UseVisualStyleBackColor = True
        '
        'txtValorPagto
        '
        Me.txtValorPagto.AccessibleDescription = "Nº Documento"
        Me.txtValorPagto.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtValorPagto.Location = New System.Drawing.Point(621, 46)
        Me.txtValorPagto.Name = "txtValorPagto"
        Me.txtValorPagto.Size = New System.Drawing.Size(167, 23)
        Me.txtValorPagto.TabIndex = 14
        '
        'txtCodigoPrincipal
        '
        Me.txtCodigoPrincipal.BackColor = System.Drawing.SystemColors.Control
        Me.txtCodigoPrincipal.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCodigoPrincipal.Location = New System.Drawing.Point(744, 33)
        Me.txtCodigoPrincipal.Name = "txtCodigoPrincipal"
        Me.txtCodigoPrincipal.Size = New System.Drawing.Size(58, 23)
        Me.txtCodigoPrincipal.TabIndex = 10021
        '
        'Label9
        '
        Me.Label9.AccessibleDescription = "Complemento"
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(11, 78)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(58, 15)
        Me.Label9.TabIndex = 45
        Me.Label9.Text = "Histórico:"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(628, 28)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(113, 15)
        Me.Label8.TabIndex = 41
        Me.Label8.Text = "Valor RECEBIMENTO"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.txtNDocTipoPgto)
        Me.GroupBox1.Controls.Add(Me.lblNDocTipoPgto)
        Me.GroupBox1.Controls.Add(Me.txtAgencia)
        Me.GroupBox1.Controls.Add(Me.txtContaCorrente)
        Me.GroupBox1.Controls.Add(Me.txtContaContabilBanco)
        Me.GroupBox1.Controls.Add(Me.txtContaContabilFor)
        Me.GroupBox1.Controls.Add(Me.btLimparCC)
        Me.GroupBox1.Controls.Add(Me.btPesqContaCorrente)
        Me.GroupBox1.Controls.Add(Me.txtCodigo)
        Me.GroupBox1.Controls.Add(Me.Label12)
        Me.GroupBox1.Controls.Add(Me.Label11)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.btLimparFavorecido)
        Me.GroupBox1.Controls.Add(Me.txtDescricaoFavorecido)
        Me.GroupBox1.Controls.Add(Me.btnPesqFavorecido)
        Me.GroupBox1.Controls.Add(Me.txtCodFavorecido)
        Me.GroupBox1.Controls.Add(Me.lblFavorecido)
        Me.GroupBox1.Controls.Add(Me.txtCodigoBanco)
        Me.GroupBox1.Controls.Add(Me.lblBancoOrigem)
        Me.GroupBox1.Controls.Add(Me.dtpData)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.txtNChequeDoc)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.cmbTipoPagamento)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(4, 62)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(798, 131)
        Me.GroupBox1.TabIndex = 10019
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Informações de Recebimento"
        '
        'txtNDocTipoPgto
        '
        Me.txtNDocTipoPgto.AccessibleDescription = "Numero Doc"
        Me.txtNDocTipoPgto.Enabled = False
        Me.txtNDocTipoPgto.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNDocTipoPgto.Location = New System.Drawing.Point(617, 42)
        Me.txtNDocTipoPgto.Name = "txtNDocTipoPgto"
        Me.txtNDocTipoPgto.Size = New System.Drawing.Size(169, 23)
        Me.txtNDocTipoPgto.TabIndex = 2222230
        '
        'lblNDocTipoPgto
        '
        Me.lblNDocTipoPgto.AutoSize = True
        Me.lblNDocTipoPgto.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNDocTipoPgto.Location = New System.Drawing.Point(511, 45)
        Me.lblNDocTipoPgto.Name = "lblNDocTipoPgto"
        Me.lblNDocTipoPgto.Size = New System.Drawing.Size(68, 15)
        Me.lblNDocTipoPgto.TabIndex = 2222229
        Me.lblNDocTipoPgto.Text = "Nº Cheque:"
        Me.lblNDocTipoPgto.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtAgencia
        '
        Me.txtAgencia.Enabled = False
        Me.txtAgencia.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAgencia.Location = New System.Drawing.Point(283, 71)
        Me.txtAgencia.Name = "txtAgencia"
        Me.txtAgencia.ReadOnly = True
        Me.txtAgencia.Size = New System.Drawing.Size(75, 23)
        Me.txtAgencia.TabIndex = 2222228
        Me.txtAgencia.TabStop = False
        '
        'txtContaCorrente
        '
        Me.txtContaCorrente.Enabled = False
        Me.txtContaCorrente.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtContaCorrente.Location = New System.Drawing.Point(412, 71)
        Me.txtContaCorrente.Name = "txtContaCorrente"
        Me.txtContaCorrente.ReadOnly = True
        Me.txtContaCorrente.Size = New System.Drawing.Size(93, 23)
        Me.txtContaCorrente.TabIndex = 2222227
        Me.txtContaCorrente.TabStop = False
        '
        'txtContaContabilBanco
        '
        Me.txtContaContabilBanco.AccessibleDescription = ""
        Me.txtContaContabilBanco.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtContaContabilBanco.Location = New System.Drawing.Point(821, 55)
        Me.txtContaContabilBanco.Name = "txtContaContabilBanco"
        Me.txtContaContabilBanco.Size = New System.Drawing.Size(62, 23)
        Me.txtContaContabilBanco.TabIndex = 2222226
        Me.txtContaContabilBanco.Visible = False
        '
        'txtContaContabilFor
        '
        Me.txtContaContabilFor.AccessibleDescription = ""
        Me.txtContaContabilFor.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtContaContabilFor.Location = New System.Drawing.Point(821, 82)
        Me.txtContaContabilFor.Name = "txtContaContabilFor"
        Me.txtContaContabilFor.Size = New System.Drawing.Size(62, 23)
        Me.txtContaContabilFor.TabIndex = 2222225
        Me.txtContaContabilFor.Visible = False
        '
        'btLimparCC
        '
        Me.btLimparCC.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btLimparCC.Image = My.Resources.Resources.remove1
        Me.btLimparCC.Location = New System.Drawing.Point(195, 71)
        Me.btLimparCC.Name = "btLimparCC"
        Me.btLimparCC.Size = New System.Drawing.Size(29, 23)
        Me.btLimparCC.TabIndex = 5
        Me.btLimparCC.UseVisualStyleBackColor = True
        '
        'btPesqContaCorrente
        '
        Me.btPesqContaCorrente.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btPesqContaCorrente.Image = My.Resources.Resources.search1
        Me.btPesqContaCorrente.Location = New System.Drawing.Point(165, 71)
        Me.btPesqContaCorrente.Name = "btPesqContaCorrente"
        Me.btPesqContaCorrente.Size = New System.Drawing.Size(29, 23)
        Me.btPesqContaCorrente.TabIndex = 4
        Me.btPesqContaCorrente.UseVisualStyleBackColor = True
        '
        'txtCodigo
        '
        Me.txtCodigo.AccessibleDescription = "Código"
        Me.txtCodigo.BackColor = System.Drawing.SystemColors.Control
        Me.txtCodigo.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCodigo.Location = New System.Drawing.Point(92, 42)
        Me.txtCodigo.Name = "txtCodigo"
        Me.txtCodigo.Size = New System.Drawing.Size(50, 23)
        Me.txtCodigo.TabIndex = 0
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(37, 45)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(49, 15)
        Me.Label12.TabIndex = 10020
        Me.Label12.Text = "Código:"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(364, 74)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(42, 15)
        Me.Label11.TabIndex = 10019
        Me.Label11.Text = "Conta:"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(227, 74)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(53, 15)
        Me.Label10.TabIndex = 10018
        Me.Label10.Text = "Agência:"
        '
        'btLimparFavorecido
        '
        Me.btLimparFavorecido.Image = CType(resources.GetObject("btLimparFavorecido.Image"), System.Drawing.Image)
        Me.btLimparFavorecido.Location = New System.Drawing.Point(195, 100)
        Me.btLimparFavorecido.Name = "btLimparFavorecido"
        Me.btLimparFavorecido.Size = New System.Drawing.Size(29, 23)
        Me.btLimparFavorecido.TabIndex = 11
        Me.btLimparFavorecido.UseVisualStyleBackColor = True
        '
        'txtDescricaoFavorecido
        '
        Me.txtDescricaoFavorecido.AccessibleDescription = "Favorecido"
        Me.txtDescricaoFavorecido.Enabled = False
        Me.txtDescricaoFavorecido.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDescricaoFavorecido.Location = New System.Drawing.Point(230, 100)
        Me.txtDescricaoFavorecido.Name = "txtDescricaoFavorecido"
        Me.txtDescricaoFavorecido.Size = New System.Drawing.Size(556, 23)
        Me.txtDescricaoFavorecido.TabIndex = 10017
        '
        'btnPesqFavorecido
        '
        Me.btnPesqFavorecido.Image = CType(resources.GetObject("btnPesqFavorecido.Image"), System.Drawing.Image)
        Me.btnPesqFavorecido.Location = New System.Drawing.Point(165, 100)
        Me.btnPesqFavorecido.Name = "btnPesqFavorecido"
        Me.btnPesqFavorecido.Size = New System.Drawing.Size(29, 23)
        Me.btnPesqFavorecido.TabIndex = 10
        Me.btnPesqFavorecido.UseVisualStyleBackColor = True
        '
        'txtCodFavorecido
        '
        Me.txtCodFavorecido.AccessibleDescription = "Código Favorecido"
        Me.txtCodFavorecido.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCodFavorecido.Location = New System.Drawing.Point(92, 100)
        Me.txtCodFavorecido.Name = "txtCodFavorecido"
        Me.txtCodFavorecido.Size = New System.Drawing.Size(73, 23)
        Me.txtCodFavorecido.TabIndex = 9
        '
        'lblFavorecido
        '
        Me.lblFavorecido.AutoSize = True
        Me.lblFavorecido.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFavorecido.Location = New System.Drawing.Point(6, 103)
        Me.lblFavorecido.Name = "lblFavorecido"
        Me.lblFavorecido.Size = New System.Drawing.Size(83, 15)
        Me.lblFavorecido.TabIndex = 10014
        Me.lblFavorecido.Text = "Forn \ Favore.:"
        '
        'txtCodigoBanco
        '
        Me.txtCodigoBanco.AccessibleDescription = "Banco Origem"
        Me.txtCodigoBanco.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCodigoBanco.Location = New System.Drawing.Point(92, 71)
        Me.txtCodigoBanco.Name = "txtCodigoBanco"
        Me.txtCodigoBanco.Size = New System.Drawing.Size(73, 23)
        Me.txtCodigoBanco.TabIndex = 3
        '
        'lblBancoOrigem
        '
        Me.lblBancoOrigem.AutoSize = True
        Me.lblBancoOrigem.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBancoOrigem.Location = New System.Drawing.Point(43, 74)
        Me.lblBancoOrigem.Name = "lblBancoOrigem"
        Me.lblBancoOrigem.Size = New System.Drawing.Size(43, 15)
        Me.lblBancoOrigem.TabIndex = 38
        Me.lblBancoOrigem.Text = "Banco:"
        '
        'dtpData
        '
        Me.dtpData.AccessibleDescription = "Data do Lançamento"
        Me.dtpData.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpData.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpData.Location = New System.Drawing.Point(617, 71)
        Me.dtpData.Name = "dtpData"
        Me.dtpData.Size = New System.Drawing.Size(169, 23)
        Me.dtpData.TabIndex = 8
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(577, 74)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(34, 15)
        Me.Label4.TabIndex = 37
        Me.Label4.Text = "Data:"
        '
        'txtNChequeDoc
        '
        Me.txtNChequeDoc.AccessibleDescription = "Nº Cheque\Doc"
        Me.txtNChequeDoc.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNChequeDoc.Location = New System.Drawing.Point(617, 15)
        Me.txtNChequeDoc.Name = "txtNChequeDoc"
        Me.txtNChequeDoc.Size = New System.Drawing.Size(169, 23)
        Me.txtNChequeDoc.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(511, 18)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(100, 15)
        Me.Label1.TabIndex = 31
        Me.Label1.Text = "Nº Cheque \ Doc:"
        '
        'cmbTipoPagamento
        '
        Me.cmbTipoPagamento.AccessibleDescription = "Tipo de Pagamento"
        Me.cmbTipoPagamento.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTipoPagamento.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbTipoPagamento.FormattingEnabled = True
        Me.cmbTipoPagamento.Location = New System.Drawing.Point(230, 42)
        Me.cmbTipoPagamento.Name = "cmbTipoPagamento"
        Me.cmbTipoPagamento.Size = New System.Drawing.Size(275, 23)
        Me.cmbTipoPagamento.TabIndex = 1
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(152, 45)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(71, 15)
        Me.Label6.TabIndex = 29
        Me.Label6.Text = "Tipo Receb.:"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.txtCodigoHistorico)
        Me.GroupBox2.Controls.Add(Me.btLimparHistorico)
        Me.GroupBox2.Controls.Add(Me.btLocalizarHistorico)
        Me.GroupBox2.Controls.Add(Me.chkContabilAuto)
        Me.GroupBox2.Controls.Add(Me.txtIdVenc)
        Me.GroupBox2.Controls.Add(Me.Label13)
        Me.GroupBox2.Controls.Add(Me.txtHistorico)
        Me.GroupBox2.Controls.Add(Me.Label9)
        Me.GroupBox2.Controls.Add(Me.btnAdicionar)
        Me.GroupBox2.Controls.Add(Me.btPesqLanc)
        Me.GroupBox2.Controls.Add(Me.txtValorPagto)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Controls.Add(Me.txtVenc)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.txtValorLanc)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.txtDoc)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.txtIdLan)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(4, 199)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(798, 119)
        Me.GroupBox2.TabIndex = 10020
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Lançamento"
        '
        'txtCodigoHistorico
        '
        Me.txtCodigoHistorico.AccessibleDescription = "Código Histórico"
        Me.txtCodigoHistorico.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCodigoHistorico.Location = New System.Drawing.Point(69, 76)
        Me.txtCodigoHistorico.Margin = New System.Windows.Forms.Padding(2)
        Me.txtCodigoHistorico.Name = "txtCodigoHistorico"
        Me.txtCodigoHistorico.Size = New System.Drawing.Size(38, 23)
        Me.txtCodigoHistorico.TabIndex = 15
        '
        'btLimparHistorico
        '
        Me.btLimparHistorico.Image = CType(resources.GetObject("btLimparHistorico.Image"), System.Drawing.Image)
        Me.btLimparHistorico.Location = New System.Drawing.Point(148, 75)
        Me.btLimparHistorico.Margin = New System.Windows.Forms.Padding(2)
        Me.btLimparHistorico.Name = "btLimparHistorico"
        Me.btLimparHistorico.Size = New System.Drawing.Size(29, 23)
        Me.btLimparHistorico.TabIndex = 17
        Me.btLimparHistorico.UseVisualStyleBackColor = True
        '
        'btLocalizarHistorico
        '
        Me.btLocalizarHistorico.Image = CType(resources.GetObject("btLocalizarHistorico.Image"), System.Drawing.Image)
        Me.btLocalizarHistorico.Location = New System.Drawing.Point(114, 75)
        Me.btLocalizarHistorico.Margin = New System.Windows.Forms.Padding(2)
        Me.btLocalizarHistorico.Name = "btLocalizarHistorico"
        Me.btLocalizarHistorico.Size = New System.Drawing.Size(29, 23)
        Me.btLocalizarHistorico.TabIndex = 16
        Me.btLocalizarHistorico.UseVisualStyleBackColor = True
        '
        'chkContabilAuto
        '
        Me.chkContabilAuto.AutoSize = True
        Me.chkContabilAuto.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkContabilAuto.Location = New System.Drawing.Point(313, 104)
        Me.chkContabilAuto.Name = "chkContabilAuto"
        Me.chkContabilAuto.Size = New System.Drawing.Size(166, 19)
        Me.chkContabilAuto.TabIndex = 48
        Me.chkContabilAuto.Text = "Contabilizar pela Despesa"
        Me.chkContabilAuto.UseVisualStyleBackColor = True
        '
        'txtIdVenc
        '
        Me.txtIdVenc.AccessibleDescription = "Id Vencimento"
        Me.txtIdVenc.Enabled = False
        Me.txtIdVenc.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtIdVenc.Location = New System.Drawing.Point(114, 46)
        Me.txtIdVenc.Name = "txtIdVenc"
        Me.txtIdVenc.Size = New System.Drawing.Size(65, 23)
        Me.txtIdVenc.TabIndex = 46
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(111, 28)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(48, 15)
        Me.Label13.TabIndex = 47
        Me.Label13.Text = "Id Venc."
        '
        'txtVenc
        '
        Me.txtVenc.AccessibleDescription = "Vencimento"
        Me.txtVenc.Enabled = False
        Me.txtVenc.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVenc.Location = New System.Drawing.Point(185, 47)
        Me.txtVenc.Name = "txtVenc"
        Me.txtVenc.Size = New System.Drawing.Size(94, 23)
        Me.txtVenc.TabIndex = 38
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(182, 28)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(70, 15)
        Me.Label7.TabIndex = 39
        Me.Label7.Text = "Vencimento"
        '
        'txtValorLanc
        '
        Me.txtValorLanc.AccessibleDescription = "Nº Documento"
        Me.txtValorLanc.Enabled = False
        Me.txtValorLanc.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtValorLanc.Location = New System.Drawing.Point(488, 46)
        Me.txtValorLanc.Name = "txtValorLanc"
        Me.txtValorLanc.Size = New System.Drawing.Size(125, 23)
        Me.txtValorLanc.TabIndex = 36
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(485, 28)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(115, 15)
        Me.Label5.TabIndex = 37
        Me.Label5.Text = "Valor LANÇAMENTO"
        '
        'txtDoc
        '
        Me.txtDoc.AccessibleDescription = "Nº Documento"
        Me.txtDoc.Enabled = False
        Me.txtDoc.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDoc.Location = New System.Drawing.Point(285, 46)
        Me.txtDoc.Name = "txtDoc"
        Me.txtDoc.Size = New System.Drawing.Size(197, 23)
        Me.txtDoc.TabIndex = 34
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(282, 28)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(87, 15)
        Me.Label3.TabIndex = 35
        Me.Label3.Text = "Nº Documento"
        '
        'txtIdLan
        '
        Me.txtIdLan.AccessibleDescription = "Id Lançamento"
        Me.txtIdLan.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtIdLan.Location = New System.Drawing.Point(43, 46)
        Me.txtIdLan.Name = "txtIdLan"
        Me.txtIdLan.Size = New System.Drawing.Size(65, 23)
        Me.txtIdLan.TabIndex = 13
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(40, 28)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(49, 15)
        Me.Label2.TabIndex = 33
        Me.Label2.Text = "Id Lacto"
        '
        'txtValorTotPagto
        '
        Me.txtValorTotPagto.BackColor = System.Drawing.SystemColors.Control
        Me.txtValorTotPagto.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtValorTotPagto.Location = New System.Drawing.Point(700, 572)
        Me.txtValorTotPagto.MaxLength = 50
        Me.txtValorTotPagto.Name = "txtValorTotPagto"
        Me.txtValorTotPagto.ReadOnly = True
        Me.txtValorTotPagto.Size = New System.Drawing.Size(100, 23)
        Me.txtValorTotPagto.TabIndex = 10024
        Me.txtValorTotPagto.TabStop = False
        Me.txtValorTotPagto.Tag = ""
        Me.txtValorTotPagto.Text = "0,00"
        Me.txtValorTotPagto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblTotal
        '
        Me.lblTotal.AutoSize = True
        Me.lblTotal.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotal.Location = New System.Drawing.Point(657, 577)
        Me.lblTotal.Name = "lblTotal"
        Me.lblTotal.Size = New System.Drawing.Size(35, 15)
        Me.lblTotal.TabIndex = 10023
        Me.lblTotal.Tag = ""
        Me.lblTotal.Text = "Total:"
        Me.lblTotal.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.LblStatus)
        Me.GroupBox5.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox5.Location = New System.Drawing.Point(609, 12)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(112, 44)
        Me.GroupBox5.TabIndex = 10029
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Status"
        '
        'LblStatus
        '
        Me.LblStatus.AutoSize = True
        Me.LblStatus.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblStatus.Location = New System.Drawing.Point(26, 19)
        Me.LblStatus.Name = "LblStatus"
        Me.LblStatus.Size = New System.Drawing.Size(0, 15)
        Me.LblStatus.TabIndex = 28
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Location = New System.Drawing.Point(4, 324)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(798, 242)
        Me.TabControl1.TabIndex = 10030
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage1.Controls.Add(Me.lvItem)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(790, 216)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Recebimento"
        '
        'lvItem
        '
        Me.lvItem.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.col_IdVenc, Me.col_IdLanc, Me.col_Vencimento, Me.col_Documento, Me.col_descricao, Me.col_Valor, Me.col_Valor_nf})
        Me.lvItem.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lvItem.FullRowSelect = True
        Me.lvItem.GridLines = True
        Me.lvItem.HideSelection = False
        Me.lvItem.Location = New System.Drawing.Point(3, 6)
        Me.lvItem.MultiSelect = False
        Me.lvItem.Name = "lvItem"
        Me.lvItem.Size = New System.Drawing.Size(781, 204)
        Me.lvItem.TabIndex = 10023
        Me.lvItem.UseCompatibleStateImageBehavior = False
        Me.lvItem.View = System.Windows.Forms.View.Details
        '
        'col_IdVenc
        '
        Me.col_IdVenc.DisplayIndex = 1
        Me.col_IdVenc.Text = "IdVenc"
        Me.col_IdVenc.Width = 70
        '
        'col_IdLanc
        '
        Me.col_IdLanc.DisplayIndex = 0
        Me.col_IdLanc.Text = "IdLanc"
        Me.col_IdLanc.Width = 70
        '
        'col_Vencimento
        '
        Me.col_Vencimento.Text = "Vencimento"
        Me.col_Vencimento.Width = 90
        '
        'col_Documento
        '
        Me.col_Documento.Text = "Documento"
        Me.col_Documento.Width = 100
        '
        'col_descricao
        '
        Me.col_descricao.Text = "Descrição"
        Me.col_descricao.Width = 325
        '
        'col_Valor
        '
        Me.col_Valor.Text = "Valor (R$)"
        Me.col_Valor.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.col_Valor.Width = 120
        '
        'col_Valor_nf
        '
        Me.col_Valor_nf.Text = "Valor NF (R$)"
        Me.col_Valor_nf.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.col_Valor_nf.Width = 120
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage2.Controls.Add(Me.lvRastreamento)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(790, 216)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Histórico"
        '
        'lvRastreamento
        '
        Me.lvRastreamento.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvRastreamento.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader2, Me.ColumnHeader3, Me.ColumnHeader8})
        Me.lvRastreamento.FullRowSelect = True
        Me.lvRastreamento.GridLines = True
        Me.lvRastreamento.HideSelection = False
        Me.lvRastreamento.Location = New System.Drawing.Point(7, 6)
        Me.lvRastreamento.MultiSelect = False
        Me.lvRastreamento.Name = "lvRastreamento"
        Me.lvRastreamento.Size = New System.Drawing.Size(777, 204)
        Me.lvRastreamento.TabIndex = 50
        Me.lvRastreamento.UseCompatibleStateImageBehavior = False
        Me.lvRastreamento.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Data/Hora"
        Me.ColumnHeader2.Width = 150
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Responsável"
        Me.ColumnHeader3.Width = 120
        '
        'ColumnHeader8
        '
        Me.ColumnHeader8.Text = "Descrição"
        Me.ColumnHeader8.Width = 700
        '
        'ToolStripEx1
        '
        Me.ToolStripEx1.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStripEx1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BttNovo, Me.BttSalvar, Me.BttExcluir, Me.ToolStripSeparator3, Me.BttLocalizar, Me.ToolStripSeparator4, Me.BttContabilizacao, Me.btAnterior, Me.txtCodigoPesquisa, Me.btProximo, Me.BttFecha})
        Me.ToolStripEx1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStripEx1.Name = "ToolStripEx1"
        Me.ToolStripEx1.Size = New System.Drawing.Size(806, 54)
        Me.ToolStripEx1.TabIndex = 10018
        Me.ToolStripEx1.Text = "ToolStripEx1"
        '
        'BttNovo
        '
        Me.BttNovo.Image = CType(resources.GetObject("BttNovo.Image"), System.Drawing.Image)
        Me.BttNovo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.BttNovo.Name = "BttNovo"
        Me.BttNovo.Size = New System.Drawing.Size(40, 51)
        Me.BttNovo.Text = "Novo"
        Me.BttNovo.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'BttSalvar
        '
        Me.BttSalvar.Image = CType(resources.GetObject("BttSalvar.Image"), System.Drawing.Image)
        Me.BttSalvar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.BttSalvar.Name = "BttSalvar"
        Me.BttSalvar.Size = New System.Drawing.Size(42, 51)
        Me.BttSalvar.Text = "Salvar"
        Me.BttSalvar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'BttExcluir
        '
        Me.BttExcluir.Image = CType(resources.GetObject("BttExcluir.Image"), System.Drawing.Image)
        Me.BttExcluir.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.BttExcluir.Name = "BttExcluir"
        Me.BttExcluir.Size = New System.Drawing.Size(46, 51)
        Me.BttExcluir.Text = "Excluir"
        Me.BttExcluir.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 54)
        '
        'BttLocalizar
        '
        Me.BttLocalizar.Image = CType(resources.GetObject("BttLocalizar.Image"), System.Drawing.Image)
        Me.BttLocalizar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.BttLocalizar.Name = "BttLocalizar"
        Me.BttLocalizar.Size = New System.Drawing.Size(57, 51)
        Me.BttLocalizar.Text = "Localizar"
        Me.BttLocalizar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 54)
        '
        'BttContabilizacao
        '
        Me.BttContabilizacao.AccessibleDescription = "Contabilização"
        Me.BttContabilizacao.Image = CType(resources.GetObject("BttContabilizacao.Image"), System.Drawing.Image)
        Me.BttContabilizacao.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.BttContabilizacao.Name = "BttContabilizacao"
        Me.BttContabilizacao.Size = New System.Drawing.Size(89, 51)
        Me.BttContabilizacao.Text = "Contabilização"
        Me.BttContabilizacao.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'btAnterior
        '
        Me.btAnterior.Image = CType(resources.GetObject("btAnterior.Image"), System.Drawing.Image)
        Me.btAnterior.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btAnterior.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btAnterior.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btAnterior.Name = "btAnterior"
        Me.btAnterior.Size = New System.Drawing.Size(54, 51)
        Me.btAnterior.Text = "&Anterior"
        Me.btAnterior.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btAnterior.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'txtCodigoPesquisa
        '
        Me.txtCodigoPesquisa.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCodigoPesquisa.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.txtCodigoPesquisa.MaxLength = 666
        Me.txtCodigoPesquisa.Name = "txtCodigoPesquisa"
        Me.txtCodigoPesquisa.Size = New System.Drawing.Size(65, 54)
        Me.txtCodigoPesquisa.TextBoxTextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btProximo
        '
        Me.btProximo.Image = CType(resources.GetObject("btProximo.Image"), System.Drawing.Image)
        Me.btProximo.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btProximo.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btProximo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btProximo.Name = "btProximo"
        Me.btProximo.Size = New System.Drawing.Size(56, 51)
        Me.btProximo.Text = "P&róximo"
        Me.btProximo.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btProximo.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'BttFecha
        '
        Me.BttFecha.Image = CType(resources.GetObject("BttFecha.Image"), System.Drawing.Image)
        Me.BttFecha.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.BttFecha.Name = "BttFecha"
        Me.BttFecha.Size = New System.Drawing.Size(46, 51)
        Me.BttFecha.Text = "Fechar"
        Me.BttFecha.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'frmRecebimento
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(806, 604)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.txtValorTotPagto)
        Me.Controls.Add(Me.lblTotal)
        Me.Controls.Add(Me.txtCodigoPrincipal)
        Me.Controls.Add(Me.ToolStripEx1)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox2)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "frmRecebimento"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Recebimento - Contas a Receber"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.ToolStripEx1.ResumeLayout(False)
        Me.ToolStripEx1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
End Namespace
