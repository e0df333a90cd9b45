Namespace Financeiro.NET
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmImportarOrcamento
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

    'OBSERVAÇÃO: O procedimento a seguir é exigido pelo Windows Form Designer
    'Pode ser modificado usando o Windows Form Designer.  
    'Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmImportarOrcamento))
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.btProcessar = New System.Windows.Forms.ToolStripButton()
        Me.btLocalizar = New System.Windows.Forms.ToolStripButton()
        Me.btFechar = New System.Windows.Forms.ToolStripButton()
        Me.grpDados = New System.Windows.Forms.GroupBox()
        Me.txtAbaLancto = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblTotalErros = New System.Windows.Forms.Label()
        Me.lblLocalizarPlanilha = New System.Windows.Forms.Label()
        Me.txtCaminhoPlanilha = New System.Windows.Forms.TextBox()
        Me.lblErros = New System.Windows.Forms.Label()
        Me.lblTotalRegistros = New System.Windows.Forms.Label()
        Me.lblRegistros = New System.Windows.Forms.Label()
        Me.ofd = New System.Windows.Forms.OpenFileDialog()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.pgb = New System.Windows.Forms.ToolStripProgressBar()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStrip1.SuspendLayout()
        Me.grpDados.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btProcessar, Me.btLocalizar, Me.btFechar, Me.ToolStripButton1})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(323, 54)
        Me.ToolStrip1.TabIndex = 3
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
        'grpDados
        '
        Me.grpDados.Controls.Add(Me.txtAbaLancto)
        Me.grpDados.Controls.Add(Me.Label2)
        Me.grpDados.Controls.Add(Me.lblTotalErros)
        Me.grpDados.Controls.Add(Me.lblLocalizarPlanilha)
        Me.grpDados.Controls.Add(Me.txtCaminhoPlanilha)
        Me.grpDados.Controls.Add(Me.lblErros)
        Me.grpDados.Controls.Add(Me.lblTotalRegistros)
        Me.grpDados.Controls.Add(Me.lblRegistros)
        Me.grpDados.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpDados.Location = New System.Drawing.Point(12, 57)
        Me.grpDados.Name = "grpDados"
        Me.grpDados.Size = New System.Drawing.Size(304, 166)
        Me.grpDados.TabIndex = 4
        Me.grpDados.TabStop = False
        Me.grpDados.Text = "Dados"
        '
        'txtAbaLancto
        '
        Me.txtAbaLancto.AccessibleDescription = "Aba de Lançamentos"
        Me.txtAbaLancto.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAbaLancto.Location = New System.Drawing.Point(99, 74)
        Me.txtAbaLancto.Name = "txtAbaLancto"
        Me.txtAbaLancto.Size = New System.Drawing.Size(87, 23)
        Me.txtAbaLancto.TabIndex = 52
        Me.txtAbaLancto.Text = "PREVISÃO"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(17, 77)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(76, 15)
        Me.Label2.TabIndex = 51
        Me.Label2.Text = "Lançamento:"
        '
        'lblTotalErros
        '
        Me.lblTotalErros.AccessibleDescription = "Total Erros"
        Me.lblTotalErros.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTotalErros.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalErros.Location = New System.Drawing.Point(99, 129)
        Me.lblTotalErros.Name = "lblTotalErros"
        Me.lblTotalErros.Size = New System.Drawing.Size(87, 22)
        Me.lblTotalErros.TabIndex = 50
        Me.lblTotalErros.Text = "0"
        Me.lblTotalErros.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblLocalizarPlanilha
        '
        Me.lblLocalizarPlanilha.AccessibleDescription = "Localização da planilha do Excel"
        Me.lblLocalizarPlanilha.AutoSize = True
        Me.lblLocalizarPlanilha.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLocalizarPlanilha.Location = New System.Drawing.Point(14, 27)
        Me.lblLocalizarPlanilha.Name = "lblLocalizarPlanilha"
        Me.lblLocalizarPlanilha.Size = New System.Drawing.Size(178, 15)
        Me.lblLocalizarPlanilha.TabIndex = 49
        Me.lblLocalizarPlanilha.Text = "Localização da planilha do Excel:"
        '
        'txtCaminhoPlanilha
        '
        Me.txtCaminhoPlanilha.AccessibleDescription = "Localizar Planilha em Excel"
        Me.txtCaminhoPlanilha.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCaminhoPlanilha.Location = New System.Drawing.Point(17, 45)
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
        Me.lblErros.Location = New System.Drawing.Point(57, 133)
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
        Me.lblTotalRegistros.Location = New System.Drawing.Point(99, 100)
        Me.lblTotalRegistros.Name = "lblTotalRegistros"
        Me.lblTotalRegistros.Size = New System.Drawing.Size(87, 24)
        Me.lblTotalRegistros.TabIndex = 42
        Me.lblTotalRegistros.Text = "0"
        Me.lblTotalRegistros.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblRegistros
        '
        Me.lblRegistros.AccessibleDescription = "Registros"
        Me.lblRegistros.AutoSize = True
        Me.lblRegistros.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRegistros.Location = New System.Drawing.Point(22, 105)
        Me.lblRegistros.Name = "lblRegistros"
        Me.lblRegistros.Size = New System.Drawing.Size(71, 15)
        Me.lblRegistros.TabIndex = 42
        Me.lblRegistros.Text = "Importados:"
        '
        'ofd
        '
        Me.ofd.Filter = "Arquivos do Excel|*.xls|Arquivos do Excel|*.xlsx"
        Me.ofd.Title = "Seleciona a planilha de importação"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.pgb})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 237)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(323, 22)
        Me.StatusStrip1.TabIndex = 22
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'pgb
        '
        Me.pgb.Name = "pgb"
        Me.pgb.Size = New System.Drawing.Size(100, 16)
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton1.Image = CType(resources.GetObject("ToolStripButton1.Image"), System.Drawing.Image)
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(23, 51)
        Me.ToolStripButton1.Text = "ToolStripButton1"
        '
        'frmImportarOrcamento
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(323, 259)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.grpDados)
        Me.Controls.Add(Me.ToolStrip1)
        Me.MaximizeBox = False
        Me.Name = "frmImportarOrcamento"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Importação de Previsão"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.grpDados.ResumeLayout(False)
        Me.grpDados.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents btFechar As System.Windows.Forms.ToolStripButton
    Friend WithEvents grpDados As System.Windows.Forms.GroupBox
    Friend WithEvents lblErros As System.Windows.Forms.Label
    Friend WithEvents lblRegistros As System.Windows.Forms.Label
    Friend WithEvents lblLocalizarPlanilha As System.Windows.Forms.Label
    Friend WithEvents txtCaminhoPlanilha As System.Windows.Forms.TextBox
    Friend WithEvents lblTotalErros As System.Windows.Forms.Label
    Friend WithEvents lblTotalRegistros As System.Windows.Forms.Label
    Friend WithEvents btProcessar As System.Windows.Forms.ToolStripButton
    Friend WithEvents btLocalizar As System.Windows.Forms.ToolStripButton
    Friend WithEvents ofd As System.Windows.Forms.OpenFileDialog
    Friend WithEvents txtAbaLancto As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents pgb As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
End Class
End Namespace
