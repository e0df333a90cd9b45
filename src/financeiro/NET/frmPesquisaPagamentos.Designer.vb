Namespace Financeiro.NET
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPesquisaPagamentos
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPesquisaPagamentos))
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.btPesquisar = New System.Windows.Forms.ToolStripButton()
        Me.btImprimir = New System.Windows.Forms.ToolStripButton()
        Me.btFechar = New System.Windows.Forms.ToolStripButton()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.btLocalizarFornecedor = New System.Windows.Forms.Button()
        Me.txtDt_fim = New System.Windows.Forms.MaskedTextBox()
        Me.txtDt_inicio = New System.Windows.Forms.MaskedTextBox()
        Me.txtNumeroDocumento = New System.Windows.Forms.TextBox()
        Me.txtFavorecido = New System.Windows.Forms.TextBox()
        Me.txtValorAte = New System.Windows.Forms.TextBox()
        Me.txtValorDe = New System.Windows.Forms.TextBox()
        Me.txtNumLancto = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblNumDoc = New System.Windows.Forms.Label()
        Me.txtHistoricoPagto = New System.Windows.Forms.TextBox()
        Me.lblNumLancto = New System.Windows.Forms.Label()
        Me.lblFavorecido = New System.Windows.Forms.Label()
        Me.lblHistoricoPagto = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.grpDados = New System.Windows.Forms.GroupBox()
        Me.lvListaPagamentos = New System.Windows.Forms.ListView()
        Me.IdPagto = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.IdLacto = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.dsNumDocumento = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.dsFavorecido = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.dtData = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.vlValorNF = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.vlMultaJuros = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.vlValorPago = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.dsObs = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument()
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog()
        Me.ToolStrip1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.grpDados.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btPesquisar, Me.btImprimir, Me.btFechar})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(1048, 54)
        Me.ToolStrip1.TabIndex = 39
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'btPesquisar
        '
        Me.btPesquisar.Image = My.Resources.Resources.search
        Me.btPesquisar.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btPesquisar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btPesquisar.Name = "btPesquisar"
        Me.btPesquisar.Size = New System.Drawing.Size(61, 51)
        Me.btPesquisar.Text = "&Pesquisar"
        Me.btPesquisar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'btImprimir
        '
        Me.btImprimir.Image = My.Resources.Resources.printer
        Me.btImprimir.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btImprimir.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btImprimir.Name = "btImprimir"
        Me.btImprimir.Size = New System.Drawing.Size(57, 51)
        Me.btImprimir.Text = "&Imprimir"
        Me.btImprimir.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'btFechar
        '
        Me.btFechar.Image = My.Resources.Resources.home
        Me.btFechar.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btFechar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btFechar.Name = "btFechar"
        Me.btFechar.Size = New System.Drawing.Size(46, 51)
        Me.btFechar.Text = "&Fechar"
        Me.btFechar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.btLocalizarFornecedor)
        Me.GroupBox1.Controls.Add(Me.txtDt_fim)
        Me.GroupBox1.Controls.Add(Me.txtDt_inicio)
        Me.GroupBox1.Controls.Add(Me.txtNumeroDocumento)
        Me.GroupBox1.Controls.Add(Me.txtFavorecido)
        Me.GroupBox1.Controls.Add(Me.txtValorAte)
        Me.GroupBox1.Controls.Add(Me.txtValorDe)
        Me.GroupBox1.Controls.Add(Me.txtNumLancto)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.lblNumDoc)
        Me.GroupBox1.Controls.Add(Me.txtHistoricoPagto)
        Me.GroupBox1.Controls.Add(Me.lblNumLancto)
        Me.GroupBox1.Controls.Add(Me.lblFavorecido)
        Me.GroupBox1.Controls.Add(Me.lblHistoricoPagto)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(11, 57)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(1028, 88)
        Me.GroupBox1.TabIndex = 40
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Pesquisa : "
        '
        'btLocalizarFornecedor
        '
        Me.btLocalizarFornecedor.Image = CType(resources.GetObject("btLocalizarFornecedor.Image"), System.Drawing.Image)
        Me.btLocalizarFornecedor.Location = New System.Drawing.Point(850, 50)
        Me.btLocalizarFornecedor.Name = "btLocalizarFornecedor"
        Me.btLocalizarFornecedor.Size = New System.Drawing.Size(25, 23)
        Me.btLocalizarFornecedor.TabIndex = 43
        Me.btLocalizarFornecedor.UseVisualStyleBackColor = True
        '
        'txtDt_fim
        '
        Me.txtDt_fim.AccessibleDescription = "Data Final"
        Me.txtDt_fim.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDt_fim.HidePromptOnLeave = True
        Me.txtDt_fim.Location = New System.Drawing.Point(354, 22)
        Me.txtDt_fim.Mask = "00/00/0000"
        Me.txtDt_fim.Name = "txtDt_fim"
        Me.txtDt_fim.Size = New System.Drawing.Size(105, 23)
        Me.txtDt_fim.TabIndex = 2
        Me.txtDt_fim.Tag = "TODAS"
        Me.txtDt_fim.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtDt_inicio
        '
        Me.txtDt_inicio.AccessibleDescription = "Data Inicial"
        Me.txtDt_inicio.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDt_inicio.HidePromptOnLeave = True
        Me.txtDt_inicio.Location = New System.Drawing.Point(218, 22)
        Me.txtDt_inicio.Mask = "00/00/0000"
        Me.txtDt_inicio.Name = "txtDt_inicio"
        Me.txtDt_inicio.Size = New System.Drawing.Size(105, 23)
        Me.txtDt_inicio.TabIndex = 1
        Me.txtDt_inicio.Tag = "TODAS"
        Me.txtDt_inicio.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtNumeroDocumento
        '
        Me.txtNumeroDocumento.AccessibleDescription = "Numero Documento"
        Me.txtNumeroDocumento.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNumeroDocumento.Location = New System.Drawing.Point(66, 50)
        Me.txtNumeroDocumento.Name = "txtNumeroDocumento"
        Me.txtNumeroDocumento.Size = New System.Drawing.Size(97, 23)
        Me.txtNumeroDocumento.TabIndex = 4
        '
        'txtFavorecido
        '
        Me.txtFavorecido.AccessibleDescription = "Favorecido"
        Me.txtFavorecido.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFavorecido.Location = New System.Drawing.Point(560, 50)
        Me.txtFavorecido.Name = "txtFavorecido"
        Me.txtFavorecido.Size = New System.Drawing.Size(288, 23)
        Me.txtFavorecido.TabIndex = 7
        '
        'txtValorAte
        '
        Me.txtValorAte.AccessibleDescription = "Valor Até"
        Me.txtValorAte.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtValorAte.Location = New System.Drawing.Point(354, 50)
        Me.txtValorAte.Name = "txtValorAte"
        Me.txtValorAte.Size = New System.Drawing.Size(105, 23)
        Me.txtValorAte.TabIndex = 6
        '
        'txtValorDe
        '
        Me.txtValorDe.AccessibleDescription = "Valor De"
        Me.txtValorDe.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtValorDe.Location = New System.Drawing.Point(218, 50)
        Me.txtValorDe.Name = "txtValorDe"
        Me.txtValorDe.Size = New System.Drawing.Size(105, 23)
        Me.txtValorDe.TabIndex = 5
        '
        'txtNumLancto
        '
        Me.txtNumLancto.AccessibleDescription = "Nº Lancto"
        Me.txtNumLancto.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNumLancto.Location = New System.Drawing.Point(66, 22)
        Me.txtNumLancto.Name = "txtNumLancto"
        Me.txtNumLancto.Size = New System.Drawing.Size(97, 23)
        Me.txtNumLancto.TabIndex = 0
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(182, 53)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(37, 15)
        Me.Label3.TabIndex = 18
        Me.Label3.Text = "Valor:"
        '
        'lblNumDoc
        '
        Me.lblNumDoc.AutoSize = True
        Me.lblNumDoc.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNumDoc.Location = New System.Drawing.Point(19, 52)
        Me.lblNumDoc.Name = "lblNumDoc"
        Me.lblNumDoc.Size = New System.Drawing.Size(48, 15)
        Me.lblNumDoc.TabIndex = 18
        Me.lblNumDoc.Text = "Nº Doc:"
        '
        'txtHistoricoPagto
        '
        Me.txtHistoricoPagto.AccessibleDescription = "Historico Pagto"
        Me.txtHistoricoPagto.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtHistoricoPagto.Location = New System.Drawing.Point(560, 22)
        Me.txtHistoricoPagto.Name = "txtHistoricoPagto"
        Me.txtHistoricoPagto.Size = New System.Drawing.Size(288, 23)
        Me.txtHistoricoPagto.TabIndex = 3
        '
        'lblNumLancto
        '
        Me.lblNumLancto.AutoSize = True
        Me.lblNumLancto.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNumLancto.Location = New System.Drawing.Point(4, 25)
        Me.lblNumLancto.Name = "lblNumLancto"
        Me.lblNumLancto.Size = New System.Drawing.Size(63, 15)
        Me.lblNumLancto.TabIndex = 18
        Me.lblNumLancto.Text = "Nº Lancto:"
        '
        'lblFavorecido
        '
        Me.lblFavorecido.AutoSize = True
        Me.lblFavorecido.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFavorecido.Location = New System.Drawing.Point(492, 52)
        Me.lblFavorecido.Name = "lblFavorecido"
        Me.lblFavorecido.Size = New System.Drawing.Size(68, 15)
        Me.lblFavorecido.TabIndex = 18
        Me.lblFavorecido.Text = "Favorecido:"
        '
        'lblHistoricoPagto
        '
        Me.lblHistoricoPagto.AutoSize = True
        Me.lblHistoricoPagto.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHistoricoPagto.Location = New System.Drawing.Point(468, 25)
        Me.lblHistoricoPagto.Name = "lblHistoricoPagto"
        Me.lblHistoricoPagto.Size = New System.Drawing.Size(92, 15)
        Me.lblHistoricoPagto.TabIndex = 18
        Me.lblHistoricoPagto.Text = "Histórico Pagto:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(167, 24)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(51, 15)
        Me.Label2.TabIndex = 16
        Me.Label2.Text = "Período:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(326, 54)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(25, 15)
        Me.Label4.TabIndex = 14
        Me.Label4.Text = "até"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(326, 27)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(25, 15)
        Me.Label1.TabIndex = 14
        Me.Label1.Text = "até"
        '
        'grpDados
        '
        Me.grpDados.Controls.Add(Me.lvListaPagamentos)
        Me.grpDados.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpDados.Location = New System.Drawing.Point(9, 144)
        Me.grpDados.Name = "grpDados"
        Me.grpDados.Size = New System.Drawing.Size(1030, 369)
        Me.grpDados.TabIndex = 42
        Me.grpDados.TabStop = False
        '
        'lvListaPagamentos
        '
        Me.lvListaPagamentos.AccessibleDescription = "Lista Pagamentos"
        Me.lvListaPagamentos.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.IdPagto, Me.IdLacto, Me.dsNumDocumento, Me.dsFavorecido, Me.dtData, Me.vlValorNF, Me.vlMultaJuros, Me.vlValorPago, Me.dsObs})
        Me.lvListaPagamentos.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lvListaPagamentos.FullRowSelect = True
        Me.lvListaPagamentos.GridLines = True
        Me.lvListaPagamentos.HideSelection = False
        Me.lvListaPagamentos.Location = New System.Drawing.Point(7, 16)
        Me.lvListaPagamentos.MultiSelect = False
        Me.lvListaPagamentos.Name = "lvListaPagamentos"
        Me.lvListaPagamentos.Size = New System.Drawing.Size(1015, 344)
        Me.lvListaPagamentos.TabIndex = 14
        Me.lvListaPagamentos.UseCompatibleStateImageBehavior = False
        Me.lvListaPagamentos.View = System.Windows.Forms.View.Details
        '
        'IdPagto
        '
        Me.IdPagto.Text = "Nº Pagto"
        Me.IdPagto.Width = 80
        '
        'IdLacto
        '
        Me.IdLacto.Text = "Nº Lacto"
        Me.IdLacto.Width = 80
        '
        'dsNumDocumento
        '
        Me.dsNumDocumento.Text = "Nº Doc."
        Me.dsNumDocumento.Width = 100
        '
        'dsFavorecido
        '
        Me.dsFavorecido.Text = "Favorecido"
        Me.dsFavorecido.Width = 200
        '
        'dtData
        '
        Me.dtData.Text = "Data"
        Me.dtData.Width = 90
        '
        'vlValorNF
        '
        Me.vlValorNF.Text = "Valor NF"
        Me.vlValorNF.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.vlValorNF.Width = 90
        '
        'vlMultaJuros
        '
        Me.vlMultaJuros.Text = "Multa/Juros"
        Me.vlMultaJuros.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.vlMultaJuros.Width = 90
        '
        'vlValorPago
        '
        Me.vlValorPago.Text = "Valor Pago"
        Me.vlValorPago.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.vlValorPago.Width = 90
        '
        'dsObs
        '
        Me.dsObs.Text = "Observações"
        Me.dsObs.Width = 260
        '
        'PrintDialog1
        '
        Me.PrintDialog1.UseEXDialog = True
        '
        'frmPesquisaPagamentos
        '
        Me.AccessibleDescription = "Pesquisa Pagamentos"
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1048, 519)
        Me.Controls.Add(Me.grpDados)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "frmPesquisaPagamentos"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Pesquisa Pagamentos"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.grpDados.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents btPesquisar As System.Windows.Forms.ToolStripButton
    Friend WithEvents btImprimir As System.Windows.Forms.ToolStripButton
    Friend WithEvents btFechar As System.Windows.Forms.ToolStripButton
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents txtDt_fim As System.Windows.Forms.MaskedTextBox
    Friend WithEvents txtDt_inicio As System.Windows.Forms.MaskedTextBox
    Friend WithEvents txtFavorecido As System.Windows.Forms.TextBox
    Friend WithEvents txtValorAte As System.Windows.Forms.TextBox
    Friend WithEvents txtValorDe As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtHistoricoPagto As System.Windows.Forms.TextBox
    Friend WithEvents lblFavorecido As System.Windows.Forms.Label
    Friend WithEvents lblHistoricoPagto As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents grpDados As System.Windows.Forms.GroupBox
    Friend WithEvents lvListaPagamentos As System.Windows.Forms.ListView
    Friend WithEvents IdPagto As System.Windows.Forms.ColumnHeader
    Friend WithEvents dsNumDocumento As System.Windows.Forms.ColumnHeader
    Friend WithEvents dsFavorecido As System.Windows.Forms.ColumnHeader
    Friend WithEvents dtData As System.Windows.Forms.ColumnHeader
    Friend WithEvents vlValorNF As System.Windows.Forms.ColumnHeader
    Friend WithEvents vlMultaJuros As System.Windows.Forms.ColumnHeader
    Friend WithEvents vlValorPago As System.Windows.Forms.ColumnHeader
    Friend WithEvents dsObs As System.Windows.Forms.ColumnHeader
    Friend WithEvents txtNumeroDocumento As System.Windows.Forms.TextBox
    Friend WithEvents txtNumLancto As System.Windows.Forms.TextBox
    Friend WithEvents lblNumDoc As System.Windows.Forms.Label
    Friend WithEvents lblNumLancto As System.Windows.Forms.Label
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
    Friend WithEvents btLocalizarFornecedor As System.Windows.Forms.Button
    Friend WithEvents IdLacto As System.Windows.Forms.ColumnHeader
End Class
End Namespace
