Namespace Financeiro.NET
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmOrcamentoMedia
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
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.btSalvar = New System.Windows.Forms.ToolStripButton()
        Me.btExcluir = New System.Windows.Forms.ToolStripButton()
        Me.btFechar = New System.Windows.Forms.ToolStripButton()
        Me.grpDados = New System.Windows.Forms.GroupBox()
        Me.dtpFimMedia = New System.Windows.Forms.DateTimePicker()
        Me.lblAte = New System.Windows.Forms.Label()
        Me.dtpInicioMedia = New System.Windows.Forms.DateTimePicker()
        Me.lblMedia = New System.Windows.Forms.Label()
        Me.lblDataLancto = New System.Windows.Forms.Label()
        Me.dtDataLancamento = New Apoio.UI.DateTimePickerEx()
        Me.txtHistorico = New System.Windows.Forms.TextBox()
        Me.lblHistorico = New System.Windows.Forms.Label()
        Me.chkExcluirPeriodo = New System.Windows.Forms.CheckBox()
        Me.ToolStrip1.SuspendLayout()
        Me.grpDados.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btSalvar, Me.btExcluir, Me.btFechar})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(465, 54)
        Me.ToolStrip1.TabIndex = 2
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'btSalvar
        '
        Me.btSalvar.Image = Global.My.Resources.Resources.accept
        Me.btSalvar.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btSalvar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btSalvar.Name = "btSalvar"
        Me.btSalvar.Size = New System.Drawing.Size(42, 51)
        Me.btSalvar.Text = "&Salvar"
        Me.btSalvar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'btExcluir
        '
        Me.btExcluir.Enabled = False
        Me.btExcluir.Image = Global.My.Resources.Resources.remove
        Me.btExcluir.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btExcluir.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btExcluir.Name = "btExcluir"
        Me.btExcluir.Size = New System.Drawing.Size(45, 51)
        Me.btExcluir.Text = "&Excluir"
        Me.btExcluir.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'btFechar
        '
        Me.btFechar.Image = Global.My.Resources.Resources.home
        Me.btFechar.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btFechar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btFechar.Name = "btFechar"
        Me.btFechar.Size = New System.Drawing.Size(46, 51)
        Me.btFechar.Text = "&Fechar"
        Me.btFechar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'grpDados
        '
        Me.grpDados.Controls.Add(Me.dtpFimMedia)
        Me.grpDados.Controls.Add(Me.lblAte)
        Me.grpDados.Controls.Add(Me.dtpInicioMedia)
        Me.grpDados.Controls.Add(Me.lblMedia)
        Me.grpDados.Controls.Add(Me.lblDataLancto)
        Me.grpDados.Controls.Add(Me.dtDataLancamento)
        Me.grpDados.Controls.Add(Me.txtHistorico)
        Me.grpDados.Controls.Add(Me.lblHistorico)
        Me.grpDados.Controls.Add(Me.chkExcluirPeriodo)
        Me.grpDados.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpDados.Location = New System.Drawing.Point(10, 56)
        Me.grpDados.Name = "grpDados"
        Me.grpDados.Size = New System.Drawing.Size(449, 181)
        Me.grpDados.TabIndex = 3
        Me.grpDados.TabStop = False
        Me.grpDados.Text = "Dados"
        '
        'dtpFimMedia
        '
        Me.dtpFimMedia.CustomFormat = "MM/yyyy"
        Me.dtpFimMedia.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpFimMedia.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpFimMedia.Location = New System.Drawing.Point(195, 24)
        Me.dtpFimMedia.Name = "dtpFimMedia"
        Me.dtpFimMedia.Size = New System.Drawing.Size(87, 23)
        Me.dtpFimMedia.TabIndex = 1
        '
        'lblAte
        '
        Me.lblAte.AutoSize = True
        Me.lblAte.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAte.Location = New System.Drawing.Point(166, 28)
        Me.lblAte.Name = "lblAte"
        Me.lblAte.Size = New System.Drawing.Size(25, 15)
        Me.lblAte.TabIndex = 46
        Me.lblAte.Text = "até"
        '
        'dtpInicioMedia
        '
        Me.dtpInicioMedia.CustomFormat = "MM/yyyy"
        Me.dtpInicioMedia.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpInicioMedia.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpInicioMedia.Location = New System.Drawing.Point(73, 24)
        Me.dtpInicioMedia.Name = "dtpInicioMedia"
        Me.dtpInicioMedia.Size = New System.Drawing.Size(87, 23)
        Me.dtpInicioMedia.TabIndex = 0
        '
        'lblMedia
        '
        Me.lblMedia.AutoSize = True
        Me.lblMedia.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMedia.Location = New System.Drawing.Point(8, 26)
        Me.lblMedia.Name = "lblMedia"
        Me.lblMedia.Size = New System.Drawing.Size(60, 15)
        Me.lblMedia.TabIndex = 45
        Me.lblMedia.Text = "Média De:"
        '
        'lblDataLancto
        '
        Me.lblDataLancto.AccessibleDescription = "Data Lançamento"
        Me.lblDataLancto.AutoSize = True
        Me.lblDataLancto.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDataLancto.Location = New System.Drawing.Point(4, 55)
        Me.lblDataLancto.Name = "lblDataLancto"
        Me.lblDataLancto.Size = New System.Drawing.Size(67, 15)
        Me.lblDataLancto.TabIndex = 42
        Me.lblDataLancto.Text = "Data LCTO:"
        '
        'dtDataLancamento
        '
        Me.dtDataLancamento.AccessibleDescription = "Data Lançamento"
        Me.dtDataLancamento.CustomFormat = ""
        Me.dtDataLancamento.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtDataLancamento.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtDataLancamento.Location = New System.Drawing.Point(73, 51)
        Me.dtDataLancamento.Name = "dtDataLancamento"
        Me.dtDataLancamento.Size = New System.Drawing.Size(103, 23)
        Me.dtDataLancamento.TabIndex = 2
        '
        'txtHistorico
        '
        Me.txtHistorico.AccessibleDescription = "Histórico"
        Me.txtHistorico.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtHistorico.Location = New System.Drawing.Point(73, 78)
        Me.txtHistorico.Multiline = True
        Me.txtHistorico.Name = "txtHistorico"
        Me.txtHistorico.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtHistorico.Size = New System.Drawing.Size(369, 89)
        Me.txtHistorico.TabIndex = 4
        '
        'lblHistorico
        '
        Me.lblHistorico.AccessibleDescription = "Histórico"
        Me.lblHistorico.AutoSize = True
        Me.lblHistorico.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHistorico.Location = New System.Drawing.Point(12, 83)
        Me.lblHistorico.Name = "lblHistorico"
        Me.lblHistorico.Size = New System.Drawing.Size(58, 15)
        Me.lblHistorico.TabIndex = 40
        Me.lblHistorico.Text = "Histórico:"
        '
        'chkExcluirPeriodo
        '
        Me.chkExcluirPeriodo.AccessibleDescription = "Excluir Período"
        Me.chkExcluirPeriodo.AutoSize = True
        Me.chkExcluirPeriodo.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkExcluirPeriodo.Location = New System.Drawing.Point(195, 51)
        Me.chkExcluirPeriodo.Name = "chkExcluirPeriodo"
        Me.chkExcluirPeriodo.Size = New System.Drawing.Size(114, 21)
        Me.chkExcluirPeriodo.TabIndex = 3
        Me.chkExcluirPeriodo.Text = "Excluir Período"
        Me.chkExcluirPeriodo.UseVisualStyleBackColor = True
        '
        'frmOrcamentoMedia
        '
        Me.AccessibleDescription = "Orçamento Média"
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(465, 241)
        Me.Controls.Add(Me.grpDados)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "frmOrcamentoMedia"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Lançamento de Média - Orçamento"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.grpDados.ResumeLayout(False)
        Me.grpDados.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents btSalvar As System.Windows.Forms.ToolStripButton
    Friend WithEvents btExcluir As System.Windows.Forms.ToolStripButton
    Friend WithEvents btFechar As System.Windows.Forms.ToolStripButton
    Friend WithEvents grpDados As System.Windows.Forms.GroupBox
    Friend WithEvents chkExcluirPeriodo As System.Windows.Forms.CheckBox
    Friend WithEvents txtHistorico As System.Windows.Forms.TextBox
    Friend WithEvents lblHistorico As System.Windows.Forms.Label
    Friend WithEvents lblDataLancto As System.Windows.Forms.Label
    Friend WithEvents dtDataLancamento As Apoio.UI.DateTimePickerEx
    Friend WithEvents dtpFimMedia As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblAte As System.Windows.Forms.Label
    Friend WithEvents dtpInicioMedia As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblMedia As System.Windows.Forms.Label

End Class
End Namespace
