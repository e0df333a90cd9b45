Namespace Financeiro.NET
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmListOrcamentosSintetico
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmListOrcamentosSintetico))
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.btImprimir = New System.Windows.Forms.ToolStripButton()
        Me.btExportar = New System.Windows.Forms.ToolStripButton()
        Me.btFechar = New System.Windows.Forms.ToolStripButton()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.RbtSaida = New System.Windows.Forms.RadioButton()
        Me.RbtEntrada = New System.Windows.Forms.RadioButton()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.dtpFinal = New System.Windows.Forms.DateTimePicker()
        Me.dtpInicial = New System.Windows.Forms.DateTimePicker()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.fbd = New System.Windows.Forms.FolderBrowserDialog()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.pgb = New System.Windows.Forms.ToolStripProgressBar()
        Me.chkCentroCusto = New System.Windows.Forms.CheckBox()
        Me.grbCentroCusto = New System.Windows.Forms.GroupBox()
        Me.btLimparCentroCusto = New System.Windows.Forms.Button()
        Me.btPesqCentroCusto = New System.Windows.Forms.Button()
        Me.txtDescCentroCusto = New System.Windows.Forms.TextBox()
        Me.txtCodCentroCusto = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.ToolStrip1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.grbCentroCusto.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btImprimir, Me.btExportar, Me.btFechar})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(465, 54)
        Me.ToolStrip1.TabIndex = 22
        Me.ToolStrip1.Text = "ToolStrip1"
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
        'btExportar
        '
        Me.btExportar.Image = My.Resources.Resources.Excel_icon
        Me.btExportar.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btExportar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btExportar.Name = "btExportar"
        Me.btExportar.Size = New System.Drawing.Size(54, 51)
        Me.btExportar.Text = "&Exportar"
        Me.btExportar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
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
        Me.GroupBox1.Controls.Add(Me.RbtSaida)
        Me.GroupBox1.Controls.Add(Me.RbtEntrada)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.dtpFinal)
        Me.GroupBox1.Controls.Add(Me.dtpInicial)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(8, 66)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(437, 69)
        Me.GroupBox1.TabIndex = 24
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Parâmetros"
        '
        'RbtSaida
        '
        Me.RbtSaida.AccessibleDescription = "Saida"
        Me.RbtSaida.AutoSize = True
        Me.RbtSaida.Location = New System.Drawing.Point(364, 44)
        Me.RbtSaida.Name = "RbtSaida"
        Me.RbtSaida.Size = New System.Drawing.Size(54, 19)
        Me.RbtSaida.TabIndex = 19
        Me.RbtSaida.Text = "Saida"
        Me.RbtSaida.UseVisualStyleBackColor = True
        '
        'RbtEntrada
        '
        Me.RbtEntrada.AccessibleDescription = "Entradas"
        Me.RbtEntrada.AutoSize = True
        Me.RbtEntrada.Checked = True
        Me.RbtEntrada.Location = New System.Drawing.Point(364, 13)
        Me.RbtEntrada.Name = "RbtEntrada"
        Me.RbtEntrada.Size = New System.Drawing.Size(67, 19)
        Me.RbtEntrada.TabIndex = 18
        Me.RbtEntrada.TabStop = True
        Me.RbtEntrada.Text = "Entrada"
        Me.RbtEntrada.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(200, 26)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(13, 15)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "à"
        '
        'dtpFinal
        '
        Me.dtpFinal.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpFinal.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpFinal.Location = New System.Drawing.Point(224, 22)
        Me.dtpFinal.Name = "dtpFinal"
        Me.dtpFinal.Size = New System.Drawing.Size(110, 23)
        Me.dtpFinal.TabIndex = 1
        '
        'dtpInicial
        '
        Me.dtpInicial.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpInicial.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpInicial.Location = New System.Drawing.Point(82, 22)
        Me.dtpInicial.Name = "dtpInicial"
        Me.dtpInicial.Size = New System.Drawing.Size(110, 23)
        Me.dtpInicial.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(10, 26)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(67, 15)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Período de:"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.pgb})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 225)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Padding = New System.Windows.Forms.Padding(1, 0, 19, 0)
        Me.StatusStrip1.Size = New System.Drawing.Size(465, 27)
        Me.StatusStrip1.TabIndex = 25
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'pgb
        '
        Me.pgb.Name = "pgb"
        Me.pgb.Size = New System.Drawing.Size(136, 21)
        '
        'chkCentroCusto
        '
        Me.chkCentroCusto.AutoSize = True
        Me.chkCentroCusto.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkCentroCusto.Location = New System.Drawing.Point(8, 141)
        Me.chkCentroCusto.Name = "chkCentroCusto"
        Me.chkCentroCusto.Size = New System.Drawing.Size(115, 19)
        Me.chkCentroCusto.TabIndex = 29
        Me.chkCentroCusto.Text = "Centro de Custo"
        Me.chkCentroCusto.UseVisualStyleBackColor = True
        '
        'grbCentroCusto
        '
        Me.grbCentroCusto.Controls.Add(Me.btLimparCentroCusto)
        Me.grbCentroCusto.Controls.Add(Me.btPesqCentroCusto)
        Me.grbCentroCusto.Controls.Add(Me.txtDescCentroCusto)
        Me.grbCentroCusto.Controls.Add(Me.txtCodCentroCusto)
        Me.grbCentroCusto.Controls.Add(Me.Label5)
        Me.grbCentroCusto.Enabled = False
        Me.grbCentroCusto.Location = New System.Drawing.Point(8, 153)
        Me.grbCentroCusto.Name = "grbCentroCusto"
        Me.grbCentroCusto.Size = New System.Drawing.Size(437, 49)
        Me.grbCentroCusto.TabIndex = 30
        Me.grbCentroCusto.TabStop = False
        '
        'btLimparCentroCusto
        '
        Me.btLimparCentroCusto.Image = CType(resources.GetObject("btLimparCentroCusto.Image"), System.Drawing.Image)
        Me.btLimparCentroCusto.Location = New System.Drawing.Point(167, 13)
        Me.btLimparCentroCusto.Name = "btLimparCentroCusto"
        Me.btLimparCentroCusto.Size = New System.Drawing.Size(25, 23)
        Me.btLimparCentroCusto.TabIndex = 10
        Me.btLimparCentroCusto.UseVisualStyleBackColor = True
        '
        'btPesqCentroCusto
        '
        Me.btPesqCentroCusto.Image = CType(resources.GetObject("btPesqCentroCusto.Image"), System.Drawing.Image)
        Me.btPesqCentroCusto.Location = New System.Drawing.Point(142, 13)
        Me.btPesqCentroCusto.Name = "btPesqCentroCusto"
        Me.btPesqCentroCusto.Size = New System.Drawing.Size(25, 23)
        Me.btPesqCentroCusto.TabIndex = 9
        Me.btPesqCentroCusto.UseVisualStyleBackColor = True
        '
        'txtDescCentroCusto
        '
        Me.txtDescCentroCusto.BackColor = System.Drawing.SystemColors.Control
        Me.txtDescCentroCusto.Enabled = False
        Me.txtDescCentroCusto.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDescCentroCusto.Location = New System.Drawing.Point(196, 13)
        Me.txtDescCentroCusto.Name = "txtDescCentroCusto"
        Me.txtDescCentroCusto.Size = New System.Drawing.Size(235, 23)
        Me.txtDescCentroCusto.TabIndex = 15
        '
        'txtCodCentroCusto
        '
        Me.txtCodCentroCusto.AccessibleDescription = "Centro de Custo"
        Me.txtCodCentroCusto.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCodCentroCusto.Location = New System.Drawing.Point(55, 13)
        Me.txtCodCentroCusto.Name = "txtCodCentroCusto"
        Me.txtCodCentroCusto.Size = New System.Drawing.Size(86, 23)
        Me.txtCodCentroCusto.TabIndex = 8
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(6, 16)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(49, 15)
        Me.Label5.TabIndex = 16
        Me.Label5.Text = "Código:"
        '
        'frmListOrcamentosSintetico
        '
        Me.AccessibleDescription = "Orçamento - Sintético"
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(465, 252)
        Me.Controls.Add(Me.chkCentroCusto)
        Me.Controls.Add(Me.grbCentroCusto)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "frmListOrcamentosSintetico"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Listagem de Previsão - Centro de Custo"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.grbCentroCusto.ResumeLayout(False)
        Me.grbCentroCusto.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents btImprimir As System.Windows.Forms.ToolStripButton
    Friend WithEvents btExportar As System.Windows.Forms.ToolStripButton
    Friend WithEvents btFechar As System.Windows.Forms.ToolStripButton
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents dtpFinal As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpInicial As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents fbd As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents pgb As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents chkCentroCusto As System.Windows.Forms.CheckBox
    Friend WithEvents grbCentroCusto As System.Windows.Forms.GroupBox
    Friend WithEvents btLimparCentroCusto As System.Windows.Forms.Button
    Friend WithEvents btPesqCentroCusto As System.Windows.Forms.Button
    Friend WithEvents txtDescCentroCusto As System.Windows.Forms.TextBox
    Friend WithEvents txtCodCentroCusto As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents RbtSaida As System.Windows.Forms.RadioButton
    Friend WithEvents RbtEntrada As System.Windows.Forms.RadioButton
End Class
End Namespace
