Namespace Financeiro.NET
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmListPadrao
    Inherits System.Windows.Forms.Form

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

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.btImprimir = New System.Windows.Forms.ToolStripButton()
        Me.btFechar = New System.Windows.Forms.ToolStripButton()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.RbtSaida = New System.Windows.Forms.RadioButton()
        Me.RbtEntrada = New System.Windows.Forms.RadioButton()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.dtpFinal = New System.Windows.Forms.DateTimePicker()
        Me.dtpInicial = New System.Windows.Forms.DateTimePicker()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.chkFiltro = New System.Windows.Forms.CheckBox()
        Me.grbFiltro = New System.Windows.Forms.GroupBox()
        Me.btLimparFiltro = New System.Windows.Forms.Button()
        Me.btPesqFiltro = New System.Windows.Forms.Button()
        Me.txtDescFiltro = New System.Windows.Forms.TextBox()
        Me.txtCodFiltro = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.ToolStrip1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.grbFiltro.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btImprimir, Me.btFechar})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(465, 54)
        Me.ToolStrip1.TabIndex = 22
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
        Me.RbtSaida.AutoSize = True
        Me.RbtSaida.Checked = True
        Me.RbtSaida.Location = New System.Drawing.Point(364, 44)
        Me.RbtSaida.Name = "RbtSaida"
        Me.RbtSaida.Size = New System.Drawing.Size(54, 19)
        Me.RbtSaida.TabIndex = 19
        Me.RbtSaida.TabStop = True
        Me.RbtSaida.Text = "Saida"
        Me.RbtSaida.UseVisualStyleBackColor = True
        Me.RbtSaida.Visible = False
        '
        'RbtEntrada
        '
        Me.RbtEntrada.AutoSize = True
        Me.RbtEntrada.Location = New System.Drawing.Point(364, 13)
        Me.RbtEntrada.Name = "RbtEntrada"
        Me.RbtEntrada.Size = New System.Drawing.Size(67, 19)
        Me.RbtEntrada.TabIndex = 18
        Me.RbtEntrada.Text = "Entrada"
        Me.RbtEntrada.UseVisualStyleBackColor = True
        Me.RbtEntrada.Visible = False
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
        'chkFiltro
        '
        Me.chkFiltro.AutoSize = True
        Me.chkFiltro.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkFiltro.Location = New System.Drawing.Point(8, 141)
        Me.chkFiltro.Name = "chkFiltro"
        Me.chkFiltro.Size = New System.Drawing.Size(115, 19)
        Me.chkFiltro.TabIndex = 29
        Me.chkFiltro.UseVisualStyleBackColor = True
        '
        'grbFiltro
        '
        Me.grbFiltro.Controls.Add(Me.btLimparFiltro)
        Me.grbFiltro.Controls.Add(Me.btPesqFiltro)
        Me.grbFiltro.Controls.Add(Me.txtDescFiltro)
        Me.grbFiltro.Controls.Add(Me.txtCodFiltro)
        Me.grbFiltro.Controls.Add(Me.Label5)
        Me.grbFiltro.Enabled = False
        Me.grbFiltro.Location = New System.Drawing.Point(8, 153)
        Me.grbFiltro.Name = "grbFiltro"
        Me.grbFiltro.Size = New System.Drawing.Size(437, 49)
        Me.grbFiltro.TabIndex = 30
        Me.grbFiltro.TabStop = False
        '
        'btLimparFiltro
        '
        Me.btLimparFiltro.Image = My.Resources.Resources.remove
        Me.btLimparFiltro.Location = New System.Drawing.Point(167, 13)
        Me.btLimparFiltro.Name = "btLimparFiltro"
        Me.btLimparFiltro.Size = New System.Drawing.Size(25, 23)
        Me.btLimparFiltro.TabIndex = 10
        Me.btLimparFiltro.UseVisualStyleBackColor = True
        '
        'btPesqFiltro
        '
        Me.btPesqFiltro.Image = My.Resources.Resources.search
        Me.btPesqFiltro.Location = New System.Drawing.Point(142, 13)
        Me.btPesqFiltro.Name = "btPesqFiltro"
        Me.btPesqFiltro.Size = New System.Drawing.Size(25, 23)
        Me.btPesqFiltro.TabIndex = 9
        Me.btPesqFiltro.UseVisualStyleBackColor = True
        '
        'txtDescFiltro
        '
        Me.txtDescFiltro.BackColor = System.Drawing.SystemColors.Control
        Me.txtDescFiltro.Enabled = False
        Me.txtDescFiltro.Location = New System.Drawing.Point(196, 13)
        Me.txtDescFiltro.Name = "txtDescFiltro"
        Me.txtDescFiltro.Size = New System.Drawing.Size(235, 23)
        Me.txtDescFiltro.TabIndex = 15
        '
        'txtCodFiltro
        '
        Me.txtCodFiltro.Location = New System.Drawing.Point(55, 13)
        Me.txtCodFiltro.Name = "txtCodFiltro"
        Me.txtCodFiltro.Size = New System.Drawing.Size(86, 23)
        Me.txtCodFiltro.TabIndex = 8
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(6, 16)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(49, 15)
        Me.Label5.TabIndex = 16
        Me.Label5.Text = "Código:"
        '
        'frmListPadrao
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(465, 215)
        Me.Controls.Add(Me.chkFiltro)
        Me.Controls.Add(Me.grbFiltro)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "frmListPadrao"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.grbFiltro.ResumeLayout(False)
        Me.grbFiltro.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents btImprimir As System.Windows.Forms.ToolStripButton
    Friend WithEvents btFechar As System.Windows.Forms.ToolStripButton
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents dtpFinal As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpInicial As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents chkFiltro As System.Windows.Forms.CheckBox
    Friend WithEvents grbFiltro As System.Windows.Forms.GroupBox
    Friend WithEvents btLimparFiltro As System.Windows.Forms.Button
    Friend WithEvents btPesqFiltro As System.Windows.Forms.Button
    Friend WithEvents txtDescFiltro As System.Windows.Forms.TextBox
    Friend WithEvents txtCodFiltro As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents RbtSaida As System.Windows.Forms.RadioButton
    Friend WithEvents RbtEntrada As System.Windows.Forms.RadioButton
End Class
End Namespace
