Namespace Financeiro.NET
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmContasContabil
    Inherits System.Windows.Forms.Form

    'Descartar substituições de formulário para limpar a lista de componentes.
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

    'Exigido pelo Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'OBSERVAÇÃO: o procedimento a seguir é exigido pelo Windows Form Designer
    'Pode ser modificado usando o Windows Form Designer.  
    'Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmContasContabil))
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.btPesquisar = New System.Windows.Forms.ToolStripButton()
        Me.btImprimir = New System.Windows.Forms.ToolStripButton()
        Me.btFechar = New System.Windows.Forms.ToolStripButton()
        Me.lvListaContasContabil = New System.Windows.Forms.ListView()
        Me.IdLancamento = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.NumDocumento = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.dtDataLancamento = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.dsDescricao = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.vlValor = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.colFornecedor = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.colTipo = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.grpDados = New System.Windows.Forms.GroupBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.txtDt_fim = New System.Windows.Forms.MaskedTextBox()
        Me.txtDt_inicio = New System.Windows.Forms.MaskedTextBox()
        Me.txtFornecedor = New System.Windows.Forms.TextBox()
        Me.txtValorAte = New System.Windows.Forms.TextBox()
        Me.txtValorDe = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtNumeroDocumento = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.btLocalizarFornecedor = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog()
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument()
        Me.ToolStrip1.SuspendLayout()
        Me.grpDados.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btPesquisar, Me.btImprimir, Me.btFechar})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(870, 54)
        Me.ToolStrip1.TabIndex = 33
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
        'lvListaContasContabil
        '
        Me.lvListaContasContabil.AccessibleDescription = "Lista Contas Contabil"
        Me.lvListaContasContabil.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.IdLancamento, Me.NumDocumento, Me.dtDataLancamento, Me.dsDescricao, Me.vlValor, Me.colFornecedor, Me.colTipo})
        Me.lvListaContasContabil.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lvListaContasContabil.FullRowSelect = True
        Me.lvListaContasContabil.GridLines = True
        Me.lvListaContasContabil.HideSelection = False
        Me.lvListaContasContabil.Location = New System.Drawing.Point(8, 20)
        Me.lvListaContasContabil.MultiSelect = False
        Me.lvListaContasContabil.Name = "lvListaContasContabil"
        Me.lvListaContasContabil.Size = New System.Drawing.Size(835, 400)
        Me.lvListaContasContabil.TabIndex = 13
        Me.lvListaContasContabil.UseCompatibleStateImageBehavior = False
        Me.lvListaContasContabil.View = System.Windows.Forms.View.Details
        '
        'IdLancamento
        '
        Me.IdLancamento.Text = "Cód. Lancto"
        Me.IdLancamento.Width = 80
        '
        'NumDocumento
        '
        Me.NumDocumento.Text = "Documento"
        Me.NumDocumento.Width = 115
        '
        'dtDataLancamento
        '
        Me.dtDataLancamento.Text = "Data Lançamento"
        Me.dtDataLancamento.Width = 105
        '
        'dsDescricao
        '
        Me.dsDescricao.Text = "Histórico"
        Me.dsDescricao.Width = 200
        '
        'vlValor
        '
        Me.vlValor.Text = "Valor (R$)"
        Me.vlValor.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.vlValor.Width = 100
        '
        'colFornecedor
        '
        Me.colFornecedor.Text = "Fornecedor"
        Me.colFornecedor.Width = 200
        '
        'colTipo
        '
        Me.colTipo.Text = "Simples"
        '
        'grpDados
        '
        Me.grpDados.Controls.Add(Me.lvListaContasContabil)
        Me.grpDados.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpDados.Location = New System.Drawing.Point(12, 133)
        Me.grpDados.Name = "grpDados"
        Me.grpDados.Size = New System.Drawing.Size(849, 429)
        Me.grpDados.TabIndex = 35
        Me.grpDados.TabStop = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.txtDt_fim)
        Me.GroupBox1.Controls.Add(Me.txtDt_inicio)
        Me.GroupBox1.Controls.Add(Me.txtFornecedor)
        Me.GroupBox1.Controls.Add(Me.txtValorAte)
        Me.GroupBox1.Controls.Add(Me.txtValorDe)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.txtNumeroDocumento)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.btLocalizarFornecedor)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(12, 57)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(849, 78)
        Me.GroupBox1.TabIndex = 36
        Me.GroupBox1.TabStop = False
        '
        'txtDt_fim
        '
        Me.txtDt_fim.AccessibleDescription = "Data Final"
        Me.txtDt_fim.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDt_fim.HidePromptOnLeave = True
        Me.txtDt_fim.Location = New System.Drawing.Point(203, 15)
        Me.txtDt_fim.Mask = "00/00/0000"
        Me.txtDt_fim.Name = "txtDt_fim"
        Me.txtDt_fim.Size = New System.Drawing.Size(105, 23)
        Me.txtDt_fim.TabIndex = 1
        Me.txtDt_fim.Tag = "TODAS"
        Me.txtDt_fim.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtDt_inicio
        '
        Me.txtDt_inicio.AccessibleDescription = "Data Inicial"
        Me.txtDt_inicio.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDt_inicio.HidePromptOnLeave = True
        Me.txtDt_inicio.Location = New System.Drawing.Point(61, 15)
        Me.txtDt_inicio.Mask = "00/00/0000"
        Me.txtDt_inicio.Name = "txtDt_inicio"
        Me.txtDt_inicio.Size = New System.Drawing.Size(105, 23)
        Me.txtDt_inicio.TabIndex = 0
        Me.txtDt_inicio.Tag = "TODAS"
        Me.txtDt_inicio.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtFornecedor
        '
        Me.txtFornecedor.AccessibleDescription = "Fornecedor"
        Me.txtFornecedor.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFornecedor.Location = New System.Drawing.Point(403, 47)
        Me.txtFornecedor.Name = "txtFornecedor"
        Me.txtFornecedor.Size = New System.Drawing.Size(226, 23)
        Me.txtFornecedor.TabIndex = 5
        '
        'txtValorAte
        '
        Me.txtValorAte.AccessibleDescription = "Valor Até"
        Me.txtValorAte.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtValorAte.Location = New System.Drawing.Point(203, 44)
        Me.txtValorAte.Name = "txtValorAte"
        Me.txtValorAte.Size = New System.Drawing.Size(105, 23)
        Me.txtValorAte.TabIndex = 3
        '
        'txtValorDe
        '
        Me.txtValorDe.AccessibleDescription = "Valor De"
        Me.txtValorDe.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtValorDe.Location = New System.Drawing.Point(61, 43)
        Me.txtValorDe.Name = "txtValorDe"
        Me.txtValorDe.Size = New System.Drawing.Size(105, 23)
        Me.txtValorDe.TabIndex = 2
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(23, 46)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(37, 15)
        Me.Label3.TabIndex = 25
        Me.Label3.Text = "Valor:"
        '
        'txtNumeroDocumento
        '
        Me.txtNumeroDocumento.AccessibleDescription = "Nº Documento"
        Me.txtNumeroDocumento.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNumeroDocumento.Location = New System.Drawing.Point(403, 15)
        Me.txtNumeroDocumento.Name = "txtNumeroDocumento"
        Me.txtNumeroDocumento.Size = New System.Drawing.Size(226, 23)
        Me.txtNumeroDocumento.TabIndex = 4
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(332, 49)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(70, 15)
        Me.Label5.TabIndex = 26
        Me.Label5.Text = "Fornecedor:"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(314, 18)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(90, 15)
        Me.Label6.TabIndex = 27
        Me.Label6.Text = "Nº Documento:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(10, 17)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(51, 15)
        Me.Label2.TabIndex = 24
        Me.Label2.Text = "Período:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(172, 49)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(25, 15)
        Me.Label4.TabIndex = 23
        Me.Label4.Text = "até"
        '
        'btLocalizarFornecedor
        '
        Me.btLocalizarFornecedor.Image = CType(resources.GetObject("btLocalizarFornecedor.Image"), System.Drawing.Image)
        Me.btLocalizarFornecedor.Location = New System.Drawing.Point(630, 46)
        Me.btLocalizarFornecedor.Name = "btLocalizarFornecedor"
        Me.btLocalizarFornecedor.Size = New System.Drawing.Size(25, 24)
        Me.btLocalizarFornecedor.TabIndex = 6
        Me.btLocalizarFornecedor.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(172, 21)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(25, 15)
        Me.Label1.TabIndex = 14
        Me.Label1.Text = "até"
        '
        'PrintDialog1
        '
        Me.PrintDialog1.UseEXDialog = True
        '
        'frmContasContabil
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(870, 569)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.grpDados)
        Me.Controls.Add(Me.ToolStrip1)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "frmContasContabil"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Lista - a Contabilizar"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.grpDados.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents btFechar As System.Windows.Forms.ToolStripButton
    Friend WithEvents lvListaContasContabil As System.Windows.Forms.ListView
    Friend WithEvents IdLancamento As System.Windows.Forms.ColumnHeader
    Friend WithEvents dtDataLancamento As System.Windows.Forms.ColumnHeader
    Friend WithEvents NumDocumento As System.Windows.Forms.ColumnHeader
    Friend WithEvents dsDescricao As System.Windows.Forms.ColumnHeader
    Friend WithEvents vlValor As System.Windows.Forms.ColumnHeader
    Friend WithEvents grpDados As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btLocalizarFornecedor As System.Windows.Forms.Button
    Friend WithEvents colFornecedor As System.Windows.Forms.ColumnHeader
    Friend WithEvents txtFornecedor As System.Windows.Forms.TextBox
    Friend WithEvents txtValorAte As System.Windows.Forms.TextBox
    Friend WithEvents txtValorDe As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtNumeroDocumento As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents btPesquisar As System.Windows.Forms.ToolStripButton
    Friend WithEvents btImprimir As System.Windows.Forms.ToolStripButton
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    Friend WithEvents txtDt_fim As System.Windows.Forms.MaskedTextBox
    Friend WithEvents txtDt_inicio As System.Windows.Forms.MaskedTextBox
    Friend WithEvents colTipo As System.Windows.Forms.ColumnHeader
End Class
End Namespace
