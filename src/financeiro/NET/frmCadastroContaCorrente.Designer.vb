Namespace Financeiro.NET
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCadastroContaCorrente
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
        Me.btNovo = New System.Windows.Forms.ToolStripButton()
        Me.btSalvar = New System.Windows.Forms.ToolStripButton()
        Me.btExcluir = New System.Windows.Forms.ToolStripButton()
        Me.btPesquisar = New System.Windows.Forms.ToolStripButton()
        Me.btFechar = New System.Windows.Forms.ToolStripButton()
        Me.grpDados = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtCodigo = New System.Windows.Forms.TextBox()
        Me.chkAtivo = New System.Windows.Forms.CheckBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtNumeroBanco = New System.Windows.Forms.TextBox()
        Me.txtDescricaoBanco = New System.Windows.Forms.TextBox()
        Me.txtCodigoBanco = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtAgencia = New System.Windows.Forms.TextBox()
        Me.txtAgenciaDigito = New System.Windows.Forms.TextBox()
        Me.btPesqAgencia = New System.Windows.Forms.Button()
        Me.txtCodigoAgencia = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtContaCorrente = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtDigito = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtContaContabil = New System.Windows.Forms.TextBox()
        Me.btPesqConta = New System.Windows.Forms.Button()
        Me.txtDescricaoContaContabil = New System.Windows.Forms.TextBox()
        Me.txtIdContaContabil = New System.Windows.Forms.TextBox()
        Me.ToolStrip1.SuspendLayout()
        Me.grpDados.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btNovo, Me.btSalvar, Me.btExcluir, Me.btPesquisar, Me.btFechar})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(669, 59)
        Me.ToolStrip1.TabIndex = 1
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
        Me.grpDados.Controls.Add(Me.Label1)
        Me.grpDados.Controls.Add(Me.txtCodigo)
        Me.grpDados.Controls.Add(Me.chkAtivo)
        Me.grpDados.Controls.Add(Me.Label2)
        Me.grpDados.Controls.Add(Me.txtNumeroBanco)
        Me.grpDados.Controls.Add(Me.txtDescricaoBanco)
        Me.grpDados.Controls.Add(Me.txtCodigoBanco)
        Me.grpDados.Controls.Add(Me.Label3)
        Me.grpDados.Controls.Add(Me.txtAgencia)
        Me.grpDados.Controls.Add(Me.txtAgenciaDigito)
        Me.grpDados.Controls.Add(Me.btPesqAgencia)
        Me.grpDados.Controls.Add(Me.txtCodigoAgencia)
        Me.grpDados.Controls.Add(Me.Label4)
        Me.grpDados.Controls.Add(Me.txtContaCorrente)
        Me.grpDados.Controls.Add(Me.Label5)
        Me.grpDados.Controls.Add(Me.txtDigito)
        Me.grpDados.Controls.Add(Me.Label6)
        Me.grpDados.Controls.Add(Me.txtContaContabil)
        Me.grpDados.Controls.Add(Me.btPesqConta)
        Me.grpDados.Controls.Add(Me.txtDescricaoContaContabil)
        Me.grpDados.Controls.Add(Me.txtIdContaContabil)
        Me.grpDados.Location = New System.Drawing.Point(12, 62)
        Me.grpDados.Name = "grpDados"
        Me.grpDados.Size = New System.Drawing.Size(649, 185)
        Me.grpDados.TabIndex = 0
        Me.grpDados.TabStop = False
        Me.grpDados.Text = "Dados"
        '
        'Label1
        '
        Me.Label1.Text = "Código:"
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(18, 25)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(61, 20)
        Me.Label1.TabIndex = 0
        '
        'txtCodigo
        '
        Me.txtCodigo.ReadOnly = True
        Me.txtCodigo.TabStop = False
        Me.txtCodigo.Location = New System.Drawing.Point(110, 22)
        Me.txtCodigo.Name = "txtCodigo"
        Me.txtCodigo.Size = New System.Drawing.Size(70, 27)
        Me.txtCodigo.TabIndex = 1
        '
        'chkAtivo
        '
        Me.chkAtivo.Text = "Ativo"
        Me.chkAtivo.Checked = True
        Me.chkAtivo.Location = New System.Drawing.Point(200, 22)
        Me.chkAtivo.Name = "chkAtivo"
        Me.chkAtivo.Size = New System.Drawing.Size(70, 24)
        Me.chkAtivo.TabIndex = 2
        '
        'Label2
        '
        Me.Label2.Text = "Banco:"
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(6, 56)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(100, 20)
        Me.Label2.TabIndex = 3
        '
        'txtNumeroBanco
        '
        Me.txtNumeroBanco.ReadOnly = True
        Me.txtNumeroBanco.Location = New System.Drawing.Point(110, 53)
        Me.txtNumeroBanco.Name = "txtNumeroBanco"
        Me.txtNumeroBanco.Size = New System.Drawing.Size(60, 27)
        Me.txtNumeroBanco.TabIndex = 4
        '
        'txtDescricaoBanco
        '
        Me.txtDescricaoBanco.AccessibleDescription = "Banco/Agência"
        Me.txtDescricaoBanco.ReadOnly = True
        Me.txtDescricaoBanco.Location = New System.Drawing.Point(175, 53)
        Me.txtDescricaoBanco.Name = "txtDescricaoBanco"
        Me.txtDescricaoBanco.Size = New System.Drawing.Size(400, 27)
        Me.txtDescricaoBanco.TabIndex = 5
        '
        'txtCodigoBanco
        '
        Me.txtCodigoBanco.Visible = False
        Me.txtCodigoBanco.Location = New System.Drawing.Point(610, 53)
        Me.txtCodigoBanco.Name = "txtCodigoBanco"
        Me.txtCodigoBanco.Size = New System.Drawing.Size(20, 27)
        Me.txtCodigoBanco.TabIndex = 6
        '
        'Label3
        '
        Me.Label3.Text = "Agência:"
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(6, 87)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(100, 20)
        Me.Label3.TabIndex = 7
        '
        'txtAgencia
        '
        Me.txtAgencia.ReadOnly = True
        Me.txtAgencia.Location = New System.Drawing.Point(110, 84)
        Me.txtAgencia.Name = "txtAgencia"
        Me.txtAgencia.Size = New System.Drawing.Size(90, 27)
        Me.txtAgencia.TabIndex = 8
        '
        'txtAgenciaDigito
        '
        Me.txtAgenciaDigito.ReadOnly = True
        Me.txtAgenciaDigito.Location = New System.Drawing.Point(205, 84)
        Me.txtAgenciaDigito.Name = "txtAgenciaDigito"
        Me.txtAgenciaDigito.Size = New System.Drawing.Size(40, 27)
        Me.txtAgenciaDigito.TabIndex = 9
        '
        'btPesqAgencia
        '
        Me.btPesqAgencia.Image = My.Resources.Resources.search1
        Me.btPesqAgencia.TabStop = False
        Me.btPesqAgencia.Location = New System.Drawing.Point(250, 84)
        Me.btPesqAgencia.Name = "btPesqAgencia"
        Me.btPesqAgencia.Size = New System.Drawing.Size(23, 23)
        Me.btPesqAgencia.TabIndex = 10
        '
        'txtCodigoAgencia
        '
        Me.txtCodigoAgencia.Visible = False
        Me.txtCodigoAgencia.Location = New System.Drawing.Point(610, 84)
        Me.txtCodigoAgencia.Name = "txtCodigoAgencia"
        Me.txtCodigoAgencia.Size = New System.Drawing.Size(20, 27)
        Me.txtCodigoAgencia.TabIndex = 11
        '
        'Label4
        '
        Me.Label4.Text = "Conta:"
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(6, 118)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(100, 20)
        Me.Label4.TabIndex = 12
        '
        'txtContaCorrente
        '
        Me.txtContaCorrente.AccessibleDescription = "Conta Corrente"
        Me.txtContaCorrente.MaxLength = 20
        Me.txtContaCorrente.Location = New System.Drawing.Point(110, 115)
        Me.txtContaCorrente.Name = "txtContaCorrente"
        Me.txtContaCorrente.Size = New System.Drawing.Size(130, 27)
        Me.txtContaCorrente.TabIndex = 13
        '
        'Label5
        '
        Me.Label5.Text = "Dígito:"
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(250, 118)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(50, 20)
        Me.Label5.TabIndex = 14
        '
        'txtDigito
        '
        Me.txtDigito.MaxLength = 2
        Me.txtDigito.Location = New System.Drawing.Point(305, 115)
        Me.txtDigito.Name = "txtDigito"
        Me.txtDigito.Size = New System.Drawing.Size(40, 27)
        Me.txtDigito.TabIndex = 15
        '
        'Label6
        '
        Me.Label6.Text = "Conta Contábil:"
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(6, 149)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(100, 20)
        Me.Label6.TabIndex = 16
        '
        'txtContaContabil
        '
        Me.txtContaContabil.AccessibleDescription = "Conta Contábil"
        Me.txtContaContabil.ReadOnly = True
        Me.txtContaContabil.Location = New System.Drawing.Point(110, 146)
        Me.txtContaContabil.Name = "txtContaContabil"
        Me.txtContaContabil.Size = New System.Drawing.Size(130, 27)
        Me.txtContaContabil.TabIndex = 17
        '
        'btPesqConta
        '
        Me.btPesqConta.Image = My.Resources.Resources.search1
        Me.btPesqConta.TabStop = False
        Me.btPesqConta.Location = New System.Drawing.Point(245, 146)
        Me.btPesqConta.Name = "btPesqConta"
        Me.btPesqConta.Size = New System.Drawing.Size(23, 23)
        Me.btPesqConta.TabIndex = 18
        '
        'txtDescricaoContaContabil
        '
        Me.txtDescricaoContaContabil.ReadOnly = True
        Me.txtDescricaoContaContabil.Location = New System.Drawing.Point(275, 146)
        Me.txtDescricaoContaContabil.Name = "txtDescricaoContaContabil"
        Me.txtDescricaoContaContabil.Size = New System.Drawing.Size(355, 27)
        Me.txtDescricaoContaContabil.TabIndex = 19
        '
        'txtIdContaContabil
        '
        Me.txtIdContaContabil.Visible = False
        Me.txtIdContaContabil.Location = New System.Drawing.Point(610, 146)
        Me.txtIdContaContabil.Name = "txtIdContaContabil"
        Me.txtIdContaContabil.Size = New System.Drawing.Size(20, 27)
        Me.txtIdContaContabil.TabIndex = 20
        '
        'frmCadastroContaCorrente
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 20.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(669, 257)
        Me.Controls.Add(Me.grpDados)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "frmCadastroContaCorrente"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Cadastro de Contas Correntes"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.grpDados.ResumeLayout(False)
        Me.grpDados.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents btNovo As System.Windows.Forms.ToolStripButton
    Friend WithEvents btSalvar As System.Windows.Forms.ToolStripButton
    Friend WithEvents btExcluir As System.Windows.Forms.ToolStripButton
    Friend WithEvents btPesquisar As System.Windows.Forms.ToolStripButton
    Friend WithEvents btFechar As System.Windows.Forms.ToolStripButton
    Friend WithEvents grpDados As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtCodigo As System.Windows.Forms.TextBox
    Friend WithEvents chkAtivo As System.Windows.Forms.CheckBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtNumeroBanco As System.Windows.Forms.TextBox
    Friend WithEvents txtDescricaoBanco As System.Windows.Forms.TextBox
    Friend WithEvents txtCodigoBanco As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtAgencia As System.Windows.Forms.TextBox
    Friend WithEvents txtAgenciaDigito As System.Windows.Forms.TextBox
    Friend WithEvents btPesqAgencia As System.Windows.Forms.Button
    Friend WithEvents txtCodigoAgencia As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtContaCorrente As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtDigito As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtContaContabil As System.Windows.Forms.TextBox
    Friend WithEvents btPesqConta As System.Windows.Forms.Button
    Friend WithEvents txtDescricaoContaContabil As System.Windows.Forms.TextBox
    Friend WithEvents txtIdContaContabil As System.Windows.Forms.TextBox
End Class
End Namespace
