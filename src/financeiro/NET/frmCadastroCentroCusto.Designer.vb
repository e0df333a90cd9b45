Namespace Financeiro.NET
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCadastroCentroCusto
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCadastroCentroCusto))
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.btNovo = New System.Windows.Forms.ToolStripButton()
        Me.btSalvar = New System.Windows.Forms.ToolStripButton()
        Me.btAlterar = New System.Windows.Forms.ToolStripButton()
        Me.btExcluir = New System.Windows.Forms.ToolStripButton()
        Me.btPesquisar = New System.Windows.Forms.ToolStripButton()
        Me.btImprimir = New System.Windows.Forms.ToolStripButton()
        Me.btFechar = New System.Windows.Forms.ToolStripButton()
        Me.grpDados = New System.Windows.Forms.GroupBox()
        Me.chkSaida = New System.Windows.Forms.CheckBox()
        Me.chkEntrada = New System.Windows.Forms.CheckBox()
        Me.chkAnalitico = New System.Windows.Forms.CheckBox()
        Me.txtDescricaoConta = New System.Windows.Forms.TextBox()
        Me.txtConta = New System.Windows.Forms.TextBox()
        Me.btLimparConta = New System.Windows.Forms.Button()
        Me.btPesqConta = New System.Windows.Forms.Button()
        Me.txtCodigoConta = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtCodigoString = New System.Windows.Forms.TextBox()
        Me.chkAtivo = New System.Windows.Forms.CheckBox()
        Me.txtDescricao = New System.Windows.Forms.TextBox()
        Me.txtCodigo = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtCodigoPrincipal = New System.Windows.Forms.TextBox()
        Me.fbd = New System.Windows.Forms.FolderBrowserDialog()
        Me.ToolStrip1.SuspendLayout()
        Me.grpDados.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btNovo, Me.btSalvar, Me.btAlterar, Me.btExcluir, Me.btPesquisar, Me.btImprimir, Me.btFechar})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(669, 59)
        Me.ToolStrip1.TabIndex = 1
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'btNovo
        '
        Me.btNovo.Image = My.Resources.Resources.add
        Me.btNovo.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btNovo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btNovo.Name = "btNovo"
        Me.btNovo.Size = New System.Drawing.Size(49, 56)
        Me.btNovo.Text = "&Novo"
        Me.btNovo.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'btSalvar
        '
        Me.btSalvar.Image = My.Resources.Resources.accept
        Me.btSalvar.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btSalvar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btSalvar.Name = "btSalvar"
        Me.btSalvar.Size = New System.Drawing.Size(53, 56)
        Me.btSalvar.Text = "&Salvar"
        Me.btSalvar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'btAlterar
        '
        Me.btAlterar.Image = CType(resources.GetObject("btAlterar.Image"), System.Drawing.Image)
        Me.btAlterar.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btAlterar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btAlterar.Name = "btAlterar"
        Me.btAlterar.Size = New System.Drawing.Size(72, 56)
        Me.btAlterar.Text = "&Atualizar"
        Me.btAlterar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'btExcluir
        '
        Me.btExcluir.Image = My.Resources.Resources.remove
        Me.btExcluir.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btExcluir.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btExcluir.Name = "btExcluir"
        Me.btExcluir.Size = New System.Drawing.Size(56, 56)
        Me.btExcluir.Text = "&Excluir"
        Me.btExcluir.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'btPesquisar
        '
        Me.btPesquisar.Image = My.Resources.Resources.search
        Me.btPesquisar.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btPesquisar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btPesquisar.Name = "btPesquisar"
        Me.btPesquisar.Size = New System.Drawing.Size(74, 56)
        Me.btPesquisar.Text = "&Pesquisar"
        Me.btPesquisar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'btImprimir
        '
        Me.btImprimir.Image = My.Resources.Resources.printer
        Me.btImprimir.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btImprimir.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btImprimir.Name = "btImprimir"
        Me.btImprimir.Size = New System.Drawing.Size(70, 56)
        Me.btImprimir.Text = "&Imprimir"
        Me.btImprimir.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'btFechar
        '
        Me.btFechar.Image = My.Resources.Resources.home
        Me.btFechar.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btFechar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btFechar.Name = "btFechar"
        Me.btFechar.Size = New System.Drawing.Size(56, 56)
        Me.btFechar.Text = "&Fechar"
        Me.btFechar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'grpDados
        '
        Me.grpDados.Controls.Add(Me.chkSaida)
        Me.grpDados.Controls.Add(Me.chkEntrada)
        Me.grpDados.Controls.Add(Me.chkAnalitico)
        Me.grpDados.Controls.Add(Me.txtDescricaoConta)
        Me.grpDados.Controls.Add(Me.txtConta)
        Me.grpDados.Controls.Add(Me.btLimparConta)
        Me.grpDados.Controls.Add(Me.btPesqConta)
        Me.grpDados.Controls.Add(Me.txtCodigoConta)
        Me.grpDados.Controls.Add(Me.Label2)
        Me.grpDados.Controls.Add(Me.txtCodigoString)
        Me.grpDados.Controls.Add(Me.chkAtivo)
        Me.grpDados.Controls.Add(Me.txtDescricao)
        Me.grpDados.Controls.Add(Me.txtCodigo)
        Me.grpDados.Controls.Add(Me.Label6)
        Me.grpDados.Controls.Add(Me.Label1)
        Me.grpDados.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpDados.Location = New System.Drawing.Point(12, 57)
        Me.grpDados.Name = "grpDados"
        Me.grpDados.Size = New System.Drawing.Size(649, 163)
        Me.grpDados.TabIndex = 0
        Me.grpDados.TabStop = False
        Me.grpDados.Text = "Dados"
        '
        'chkSaida
        '
        Me.chkSaida.AutoSize = True
        Me.chkSaida.Checked = True
        Me.chkSaida.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkSaida.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkSaida.Location = New System.Drawing.Point(527, 21)
        Me.chkSaida.Name = "chkSaida"
        Me.chkSaida.Size = New System.Drawing.Size(146, 24)
        Me.chkSaida.TabIndex = 13
        Me.chkSaida.Text = "Só Lanc. Pagar"
        Me.chkSaida.UseVisualStyleBackColor = True
        '
        'chkEntrada
        '
        Me.chkEntrada.AutoSize = True
        Me.chkEntrada.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkEntrada.Location = New System.Drawing.Point(527, 46)
        Me.chkEntrada.Name = "chkEntrada"
        Me.chkEntrada.Size = New System.Drawing.Size(126, 24)
        Me.chkEntrada.TabIndex = 12
        Me.chkEntrada.Text = "Só Lacto Receber"
        Me.chkEntrada.UseVisualStyleBackColor = True
        '
        'chkAnalitico
        '
        Me.chkAnalitico.AutoSize = True
        Me.chkAnalitico.Checked = True
        Me.chkAnalitico.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkAnalitico.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkAnalitico.Location = New System.Drawing.Point(420, 21)
        Me.chkAnalitico.Name = "chkAnalitico"
        Me.chkAnalitico.Size = New System.Drawing.Size(90, 24)
        Me.chkAnalitico.TabIndex = 4
        Me.chkAnalitico.Text = "Analítico"
        Me.chkAnalitico.UseVisualStyleBackColor = True
        '
        'txtDescricaoConta
        '
        Me.txtDescricaoConta.AccessibleDescription = "Descrição Conta"
        Me.txtDescricaoConta.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDescricaoConta.Location = New System.Drawing.Point(73, 130)
        Me.txtDescricaoConta.MaxLength = 255
        Me.txtDescricaoConta.Name = "txtDescricaoConta"
        Me.txtDescricaoConta.ReadOnly = True
        Me.txtDescricaoConta.Size = New System.Drawing.Size(570, 27)
        Me.txtDescricaoConta.TabIndex = 11
        '
        'txtConta
        '
        Me.txtConta.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtConta.Location = New System.Drawing.Point(73, 100)
        Me.txtConta.Name = "txtConta"
        Me.txtConta.ReadOnly = True
        Me.txtConta.Size = New System.Drawing.Size(150, 27)
        Me.txtConta.TabIndex = 10
        Me.txtConta.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btLimparConta
        '
        Me.btLimparConta.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btLimparConta.Image = My.Resources.Resources.remove1
        Me.btLimparConta.Location = New System.Drawing.Point(253, 100)
        Me.btLimparConta.Name = "btLimparConta"
        Me.btLimparConta.Size = New System.Drawing.Size(23, 23)
        Me.btLimparConta.TabIndex = 7
        Me.btLimparConta.TabStop = False
        Me.btLimparConta.UseVisualStyleBackColor = True
        '
        'btPesqConta
        '
        Me.btPesqConta.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btPesqConta.Image = My.Resources.Resources.search1
        Me.btPesqConta.Location = New System.Drawing.Point(229, 100)
        Me.btPesqConta.Name = "btPesqConta"
        Me.btPesqConta.Size = New System.Drawing.Size(23, 23)
        Me.btPesqConta.TabIndex = 6
        Me.btPesqConta.TabStop = False
        Me.btPesqConta.UseVisualStyleBackColor = True
        '
        'txtCodigoConta
        '
        Me.txtCodigoConta.Enabled = False
        Me.txtCodigoConta.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCodigoConta.Location = New System.Drawing.Point(282, 101)
        Me.txtCodigoConta.Name = "txtCodigoConta"
        Me.txtCodigoConta.ReadOnly = True
        Me.txtCodigoConta.Size = New System.Drawing.Size(50, 27)
        Me.txtCodigoConta.TabIndex = 7
        Me.txtCodigoConta.Visible = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(25, 103)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(51, 20)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "Conta:"
        '
        'txtCodigoString
        '
        Me.txtCodigoString.AcceptsReturn = True
        Me.txtCodigoString.AcceptsTab = True
        Me.txtCodigoString.AccessibleDescription = "Codigo Centro de Custo"
        Me.txtCodigoString.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCodigoString.Location = New System.Drawing.Point(129, 22)
        Me.txtCodigoString.Name = "txtCodigoString"
        Me.txtCodigoString.Size = New System.Drawing.Size(203, 27)
        Me.txtCodigoString.TabIndex = 2
        '
        'chkAtivo
        '
        Me.chkAtivo.AutoSize = True
        Me.chkAtivo.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkAtivo.Location = New System.Drawing.Point(360, 21)
        Me.chkAtivo.Name = "chkAtivo"
        Me.chkAtivo.Size = New System.Drawing.Size(66, 24)
        Me.chkAtivo.TabIndex = 3
        Me.chkAtivo.Text = "Ativo"
        Me.chkAtivo.UseVisualStyleBackColor = True
        '
        'txtDescricao
        '
        Me.txtDescricao.AccessibleDescription = "Descrição"
        Me.txtDescricao.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDescricao.Location = New System.Drawing.Point(73, 71)
        Me.txtDescricao.MaxLength = 255
        Me.txtDescricao.Name = "txtDescricao"
        Me.txtDescricao.Size = New System.Drawing.Size(570, 27)
        Me.txtDescricao.TabIndex = 5
        '
        'txtCodigo
        '
        Me.txtCodigo.BackColor = System.Drawing.SystemColors.Control
        Me.txtCodigo.Enabled = False
        Me.txtCodigo.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCodigo.Location = New System.Drawing.Point(73, 22)
        Me.txtCodigo.Name = "txtCodigo"
        Me.txtCodigo.Size = New System.Drawing.Size(50, 27)
        Me.txtCodigo.TabIndex = 1
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(6, 74)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(77, 20)
        Me.Label6.TabIndex = 4
        Me.Label6.Text = "Descrição:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(18, 25)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(61, 20)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Código:"
        '
        'txtCodigoPrincipal
        '
        Me.txtCodigoPrincipal.Location = New System.Drawing.Point(605, 12)
        Me.txtCodigoPrincipal.Name = "txtCodigoPrincipal"
        Me.txtCodigoPrincipal.ReadOnly = True
        Me.txtCodigoPrincipal.Size = New System.Drawing.Size(50, 27)
        Me.txtCodigoPrincipal.TabIndex = 3
        Me.txtCodigoPrincipal.TabStop = False
        '
        'frmCadastroCentroCusto
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 20.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(669, 230)
        Me.Controls.Add(Me.txtCodigoPrincipal)
        Me.Controls.Add(Me.grpDados)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "frmCadastroCentroCusto"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Cadastro de Centro de Custos"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.grpDados.ResumeLayout(False)
        Me.grpDados.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents btNovo As System.Windows.Forms.ToolStripButton
    Friend WithEvents btFechar As System.Windows.Forms.ToolStripButton
    Friend WithEvents btSalvar As System.Windows.Forms.ToolStripButton
    Friend WithEvents btExcluir As System.Windows.Forms.ToolStripButton
    Friend WithEvents btPesquisar As System.Windows.Forms.ToolStripButton
    Friend WithEvents grpDados As System.Windows.Forms.GroupBox
    Friend WithEvents chkAtivo As System.Windows.Forms.CheckBox
    Friend WithEvents txtDescricao As System.Windows.Forms.TextBox
    Friend WithEvents txtCodigo As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtCodigoPrincipal As System.Windows.Forms.TextBox
    Friend WithEvents txtDescricaoConta As System.Windows.Forms.TextBox
    Friend WithEvents txtConta As System.Windows.Forms.TextBox
    Friend WithEvents btLimparConta As System.Windows.Forms.Button
    Friend WithEvents btPesqConta As System.Windows.Forms.Button
    Friend WithEvents txtCodigoConta As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtCodigoString As System.Windows.Forms.TextBox
    Friend WithEvents chkAnalitico As System.Windows.Forms.CheckBox
    Friend WithEvents btImprimir As System.Windows.Forms.ToolStripButton
    Friend WithEvents fbd As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents chkSaida As System.Windows.Forms.CheckBox
    Friend WithEvents chkEntrada As System.Windows.Forms.CheckBox
    Friend WithEvents btAlterar As System.Windows.Forms.ToolStripButton
End Class
End Namespace
