Namespace Financeiro.NET
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAdiantamento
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAdiantamento))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.btnPesquisa = New System.Windows.Forms.Button()
        Me.lvListaContasPagar = New System.Windows.Forms.ListView()
        Me.IdLancamento = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.dtPagamento = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.dsNumDocumento = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.dsHistorico = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.vlValor = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.dsFornecedor = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.btLocalizarFornecedor = New System.Windows.Forms.Button()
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.btFechar = New System.Windows.Forms.ToolStripButton()
        Me.btPesquisar = New System.Windows.Forms.ToolStripButton()
        Me.GroupBox1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.btnPesquisa)
        Me.GroupBox1.Controls.Add(Me.lvListaContasPagar)
        Me.GroupBox1.Controls.Add(Me.btLocalizarFornecedor)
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
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(12, 57)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(1121, 364)
        Me.GroupBox1.TabIndex = 38
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Adiantamento "
        '
        'btnPesquisa
        '
        Me.btnPesquisa.AccessibleDescription = ""
        Me.btnPesquisa.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPesquisa.Image = My.Resources.Resources.search1
        Me.btnPesquisa.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnPesquisa.Location = New System.Drawing.Point(843, 21)
        Me.btnPesquisa.Name = "btnPesquisa"
        Me.btnPesquisa.Size = New System.Drawing.Size(87, 32)
        Me.btnPesquisa.TabIndex = 8
        Me.btnPesquisa.Text = "&Pesquisa"
        Me.btnPesquisa.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnPesquisa.UseVisualStyleBackColor = True
        '
        'lvListaContasPagar
        '
        Me.lvListaContasPagar.AccessibleDescription = ""
        Me.lvListaContasPagar.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.IdLancamento, Me.dtPagamento, Me.dsNumDocumento, Me.dsHistorico, Me.vlValor, Me.dsFornecedor})
        Me.lvListaContasPagar.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lvListaContasPagar.FullRowSelect = True
        Me.lvListaContasPagar.GridLines = True
        Me.lvListaContasPagar.HideSelection = False
        Me.lvListaContasPagar.LabelEdit = True
        Me.lvListaContasPagar.Location = New System.Drawing.Point(6, 59)
        Me.lvListaContasPagar.Name = "lvListaContasPagar"
        Me.lvListaContasPagar.Size = New System.Drawing.Size(1109, 299)
        Me.lvListaContasPagar.TabIndex = 43
        Me.lvListaContasPagar.UseCompatibleStateImageBehavior = False
        Me.lvListaContasPagar.View = System.Windows.Forms.View.Details
        '
        'IdLancamento
        '
        Me.IdLancamento.Text = "Id Lancto"
        Me.IdLancamento.Width = 65
        '
        'dtPagamento
        '
        Me.dtPagamento.Text = "Data Pag."
        Me.dtPagamento.Width = 80
        '
        'dsNumDocumento
        '
        Me.dsNumDocumento.Text = "Documento"
        Me.dsNumDocumento.Width = 150
        '
        'dsHistorico
        '
        Me.dsHistorico.Text = "Histórico"
        Me.dsHistorico.Width = 350
        '
        'vlValor
        '
        Me.vlValor.Text = "Valor (R$)"
        Me.vlValor.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.vlValor.Width = 90
        '
        'dsFornecedor
        '
        Me.dsFornecedor.Text = "Fornecedor"
        Me.dsFornecedor.Width = 370
        '
        'btLocalizarFornecedor
        '
        Me.btLocalizarFornecedor.Image = CType(resources.GetObject("btLocalizarFornecedor.Image"), System.Drawing.Image)
        Me.btLocalizarFornecedor.Location = New System.Drawing.Point(770, 21)
        Me.btLocalizarFornecedor.Name = "btLocalizarFornecedor"
        Me.btLocalizarFornecedor.Size = New System.Drawing.Size(25, 23)
        Me.btLocalizarFornecedor.TabIndex = 7
        Me.btLocalizarFornecedor.TabStop = False
        Me.btLocalizarFornecedor.UseVisualStyleBackColor = True
        '
        'txtDt_fim
        '
        Me.txtDt_fim.AccessibleDescription = "Data Final"
        Me.txtDt_fim.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDt_fim.HidePromptOnLeave = True
        Me.txtDt_fim.Location = New System.Drawing.Point(156, 21)
        Me.txtDt_fim.Mask = "00/00/0000"
        Me.txtDt_fim.Name = "txtDt_fim"
        Me.txtDt_fim.Size = New System.Drawing.Size(70, 23)
        Me.txtDt_fim.TabIndex = 1
        Me.txtDt_fim.Tag = "TODAS"
        Me.txtDt_fim.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtDt_inicio
        '
        Me.txtDt_inicio.AccessibleDescription = "Data Inicial"
        Me.txtDt_inicio.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDt_inicio.HidePromptOnLeave = True
        Me.txtDt_inicio.Location = New System.Drawing.Point(57, 21)
        Me.txtDt_inicio.Mask = "00/00/0000"
        Me.txtDt_inicio.Name = "txtDt_inicio"
        Me.txtDt_inicio.Size = New System.Drawing.Size(70, 23)
        Me.txtDt_inicio.TabIndex = 0
        Me.txtDt_inicio.Tag = "TODAS"
        Me.txtDt_inicio.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtFornecedor
        '
        Me.txtFornecedor.AccessibleDescription = "Fornecedor"
        Me.txtFornecedor.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFornecedor.Location = New System.Drawing.Point(542, 21)
        Me.txtFornecedor.Name = "txtFornecedor"
        Me.txtFornecedor.Size = New System.Drawing.Size(226, 23)
        Me.txtFornecedor.TabIndex = 6
        '
        'txtValorAte
        '
        Me.txtValorAte.AccessibleDescription = "Valor Até"
        Me.txtValorAte.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtValorAte.Location = New System.Drawing.Point(193, 56)
        Me.txtValorAte.Name = "txtValorAte"
        Me.txtValorAte.Size = New System.Drawing.Size(105, 23)
        Me.txtValorAte.TabIndex = 4
        Me.txtValorAte.Visible = False
        '
        'txtValorDe
        '
        Me.txtValorDe.AccessibleDescription = "Valor De"
        Me.txtValorDe.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtValorDe.Location = New System.Drawing.Point(57, 56)
        Me.txtValorDe.Name = "txtValorDe"
        Me.txtValorDe.Size = New System.Drawing.Size(105, 23)
        Me.txtValorDe.TabIndex = 2
        Me.txtValorDe.Visible = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(20, 59)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(37, 15)
        Me.Label3.TabIndex = 18
        Me.Label3.Text = "Valor:"
        Me.Label3.Visible = False
        '
        'txtNumeroDocumento
        '
        Me.txtNumeroDocumento.AccessibleDescription = "Nº Documento"
        Me.txtNumeroDocumento.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNumeroDocumento.Location = New System.Drawing.Point(328, 21)
        Me.txtNumeroDocumento.Name = "txtNumeroDocumento"
        Me.txtNumeroDocumento.Size = New System.Drawing.Size(132, 23)
        Me.txtNumeroDocumento.TabIndex = 5
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(466, 24)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(70, 15)
        Me.Label5.TabIndex = 18
        Me.Label5.Text = "Fornecedor:"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(232, 25)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(90, 15)
        Me.Label6.TabIndex = 18
        Me.Label6.Text = "Nº Documento:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(6, 24)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(51, 15)
        Me.Label2.TabIndex = 16
        Me.Label2.Text = "Período:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(162, 59)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(25, 15)
        Me.Label4.TabIndex = 14
        Me.Label4.Text = "até"
        Me.Label4.Visible = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(130, 25)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(25, 15)
        Me.Label1.TabIndex = 14
        Me.Label1.Text = "até"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btPesquisar, Me.btFechar})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(1140, 54)
        Me.ToolStrip1.TabIndex = 39
        Me.ToolStrip1.Text = "ToolStrip1"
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
        'frmAdiantamento
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1140, 431)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.GroupBox1)
        Me.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "frmAdiantamento"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Baixa de Adiantamento"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents btLocalizarFornecedor As System.Windows.Forms.Button
    Friend WithEvents txtDt_fim As System.Windows.Forms.MaskedTextBox
    Friend WithEvents txtDt_inicio As System.Windows.Forms.MaskedTextBox
    Friend WithEvents txtFornecedor As System.Windows.Forms.TextBox
    Friend WithEvents txtValorAte As System.Windows.Forms.TextBox
    Friend WithEvents txtValorDe As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtNumeroDocumento As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents btPesquisar As System.Windows.Forms.ToolStripButton
    Friend WithEvents btFechar As System.Windows.Forms.ToolStripButton
    Friend WithEvents lvListaContasPagar As System.Windows.Forms.ListView
    Friend WithEvents IdLancamento As System.Windows.Forms.ColumnHeader
    Friend WithEvents dtPagamento As System.Windows.Forms.ColumnHeader
    Friend WithEvents dsNumDocumento As System.Windows.Forms.ColumnHeader
    Friend WithEvents dsHistorico As System.Windows.Forms.ColumnHeader
    Friend WithEvents vlValor As System.Windows.Forms.ColumnHeader
    Friend WithEvents dsFornecedor As System.Windows.Forms.ColumnHeader
    Friend WithEvents btnPesquisa As System.Windows.Forms.Button
End Class
End Namespace
