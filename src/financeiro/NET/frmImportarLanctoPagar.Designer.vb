Namespace Financeiro.NET
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmImportarLanctoPagar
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
        Me.grpDados = New System.Windows.Forms.GroupBox()
        Me.lblTotalErros = New System.Windows.Forms.Label()
        Me.lblLocalizarPlanilha = New System.Windows.Forms.Label()
        Me.txtCaminhoPlanilha = New System.Windows.Forms.TextBox()
        Me.lblErros = New System.Windows.Forms.Label()
        Me.lblTotalRegistros = New System.Windows.Forms.Label()
        Me.lblRegistros = New System.Windows.Forms.Label()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.btProcessar = New System.Windows.Forms.ToolStripButton()
        Me.btLocalizar = New System.Windows.Forms.ToolStripButton()
        Me.btFechar = New System.Windows.Forms.ToolStripButton()
        Me.ofd = New System.Windows.Forms.OpenFileDialog()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.pgb = New System.Windows.Forms.ToolStripProgressBar()
        Me.rbtCReceber = New System.Windows.Forms.RadioButton()
        Me.rbtCPagar = New System.Windows.Forms.RadioButton()
        Me.grpDados.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'grpDados
        '
        Me.grpDados.Controls.Add(Me.rbtCReceber)
        Me.grpDados.Controls.Add(Me.rbtCPagar)
        Me.grpDados.Controls.Add(Me.lblTotalErros)
        Me.grpDados.Controls.Add(Me.lblLocalizarPlanilha)
        Me.grpDados.Controls.Add(Me.txtCaminhoPlanilha)
        Me.grpDados.Controls.Add(Me.lblErros)
        Me.grpDados.Controls.Add(Me.lblTotalRegistros)
        Me.grpDados.Controls.Add(Me.lblRegistros)
        Me.grpDados.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpDados.Location = New System.Drawing.Point(9, 65)
        Me.grpDados.Name = "grpDados"
        Me.grpDados.Size = New System.Drawing.Size(301, 176)
        Me.grpDados.TabIndex = 6
        Me.grpDados.TabStop = False
        Me.grpDados.Text = "Dados"
        '
        'lblTotalErros
        '
        Me.lblTotalErros.AccessibleDescription = "Total Erros"
        Me.lblTotalErros.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTotalErros.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalErros.Location = New System.Drawing.Point(86, 106)
        Me.lblTotalErros.Name = "lblTotalErros"
        Me.lblTotalErros.Size = New System.Drawing.Size(87, 27)
        Me.lblTotalErros.TabIndex = 50
        Me.lblTotalErros.Text = "0"
        Me.lblTotalErros.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblLocalizarPlanilha
        '
        Me.lblLocalizarPlanilha.AccessibleDescription = "Localização da planilha do Excel"
        Me.lblLocalizarPlanilha.AutoSize = True
        Me.lblLocalizarPlanilha.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLocalizarPlanilha.Location = New System.Drawing.Point(9, 34)
        Me.lblLocalizarPlanilha.Name = "lblLocalizarPlanilha"
        Me.lblLocalizarPlanilha.Size = New System.Drawing.Size(178, 15)
        Me.lblLocalizarPlanilha.TabIndex = 49
        Me.lblLocalizarPlanilha.Text = "Localização da planilha do Excel:"
        '
        'txtCaminhoPlanilha
        '
        Me.txtCaminhoPlanilha.AccessibleDescription = "Localizar Planilha em Excel"
        Me.txtCaminhoPlanilha.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCaminhoPlanilha.Location = New System.Drawing.Point(12, 52)
        Me.txtCaminhoPlanilha.Name = "txtCaminhoPlanilha"
        Me.txtCaminhoPlanilha.ReadOnly = True
        Me.txtCaminhoPlanilha.Size = New System.Drawing.Size(280, 23)
        Me.txtCaminhoPlanilha.TabIndex = 48
        '
        'lblErros
        '
        Me.lblErros.AccessibleDescription = "Erros"
        Me.lblErros.AutoSize = True
        Me.lblErros.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblErros.Location = New System.Drawing.Point(49, 112)
        Me.lblErros.Name = "lblErros"
        Me.lblErros.Size = New System.Drawing.Size(36, 15)
        Me.lblErros.TabIndex = 47
        Me.lblErros.Text = "Erros:"
        '
        'lblTotalRegistros
        '
        Me.lblTotalRegistros.AccessibleDescription = "Total Registros"
        Me.lblTotalRegistros.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTotalRegistros.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalRegistros.Location = New System.Drawing.Point(86, 78)
        Me.lblTotalRegistros.Name = "lblTotalRegistros"
        Me.lblTotalRegistros.Size = New System.Drawing.Size(87, 25)
        Me.lblTotalRegistros.TabIndex = 42
        Me.lblTotalRegistros.Text = "0"
        Me.lblTotalRegistros.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblRegistros
        '
        Me.lblRegistros.AccessibleDescription = "Registros"
        Me.lblRegistros.AutoSize = True
        Me.lblRegistros.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRegistros.Location = New System.Drawing.Point(14, 83)
        Me.lblRegistros.Name = "lblRegistros"
        Me.lblRegistros.Size = New System.Drawing.Size(71, 15)
        Me.lblRegistros.TabIndex = 42
        Me.lblRegistros.Text = "Importados:"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btProcessar, Me.btLocalizar, Me.btFechar})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(317, 54)
        Me.ToolStrip1.TabIndex = 5
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'btProcessar
        '
        Me.btProcessar.AccessibleDescription = "Importar"
        Me.btProcessar.Enabled = False
        Me.btProcessar.Image = My.Resources.Resources.Excel_icon
        Me.btProcessar.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btProcessar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btProcessar.Name = "btProcessar"
        Me.btProcessar.Size = New System.Drawing.Size(57, 51)
        Me.btProcessar.Text = "&Importar"
        Me.btProcessar.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btProcessar.TextDirection = System.Windows.Forms.ToolStripTextDirection.Horizontal
        Me.btProcessar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'btLocalizar
        '
        Me.btLocalizar.AccessibleDescription = "Localizar Excel"
        Me.btLocalizar.Image = My.Resources.Resources.folder_search
        Me.btLocalizar.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btLocalizar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btLocalizar.Name = "btLocalizar"
        Me.btLocalizar.Size = New System.Drawing.Size(57, 51)
        Me.btLocalizar.Text = "&Localizar"
        Me.btLocalizar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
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
        'ofd
        '
        Me.ofd.Filter = "Arquivos do Excel|*.xlsx|Arquivos do Excel|*.xls"
        Me.ofd.Title = "Seleciona a planilha de importação"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.pgb})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 251)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(317, 22)
        Me.StatusStrip1.TabIndex = 23
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'pgb
        '
        Me.pgb.Name = "pgb"
        Me.pgb.Size = New System.Drawing.Size(100, 16)
        '
        'rbtCReceber
        '
        Me.rbtCReceber.AutoSize = True
        Me.rbtCReceber.Location = New System.Drawing.Point(168, 151)
        Me.rbtCReceber.Name = "rbtCReceber"
        Me.rbtCReceber.Size = New System.Drawing.Size(121, 19)
        Me.rbtCReceber.TabIndex = 52
        Me.rbtCReceber.TabStop = True
        Me.rbtCReceber.Text = "Contas a Receber"
        Me.rbtCReceber.UseVisualStyleBackColor = True
        '
        'rbtCPagar
        '
        Me.rbtCPagar.AutoSize = True
        Me.rbtCPagar.Checked = True
        Me.rbtCPagar.Location = New System.Drawing.Point(30, 151)
        Me.rbtCPagar.Name = "rbtCPagar"
        Me.rbtCPagar.Size = New System.Drawing.Size(105, 19)
        Me.rbtCPagar.TabIndex = 51
        Me.rbtCPagar.TabStop = True
        Me.rbtCPagar.Text = "Contas a Pagar"
        Me.rbtCPagar.UseVisualStyleBackColor = True
        '
        'frmImportarLanctoPagar
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(317, 273)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.grpDados)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MaximizeBox = False
        Me.Name = "frmImportarLanctoPagar"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Importação de Lançametos"
        Me.grpDados.ResumeLayout(False)
        Me.grpDados.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents grpDados As System.Windows.Forms.GroupBox
    Friend WithEvents lblTotalErros As System.Windows.Forms.Label
    Friend WithEvents lblLocalizarPlanilha As System.Windows.Forms.Label
    Friend WithEvents txtCaminhoPlanilha As System.Windows.Forms.TextBox
    Friend WithEvents lblErros As System.Windows.Forms.Label
    Friend WithEvents lblTotalRegistros As System.Windows.Forms.Label
    Friend WithEvents lblRegistros As System.Windows.Forms.Label
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents btProcessar As System.Windows.Forms.ToolStripButton
    Friend WithEvents btLocalizar As System.Windows.Forms.ToolStripButton
    Friend WithEvents btFechar As System.Windows.Forms.ToolStripButton
    Friend WithEvents ofd As System.Windows.Forms.OpenFileDialog
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents pgb As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents rbtCReceber As System.Windows.Forms.RadioButton
    Friend WithEvents rbtCPagar As System.Windows.Forms.RadioButton
End Class
End Namespace
