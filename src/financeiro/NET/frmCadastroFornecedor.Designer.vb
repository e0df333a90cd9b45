Namespace Financeiro.NET
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCadastroFornecedor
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
        Me.chkFornecedor = New System.Windows.Forms.CheckBox()
        Me.chkFavorecido = New System.Windows.Forms.CheckBox()
        Me.chkAssociado = New System.Windows.Forms.CheckBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtNome = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtCnpj = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtIe = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtTelefone = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtContaCtb = New System.Windows.Forms.TextBox()
        Me.btPesqConta = New System.Windows.Forms.Button()
        Me.btLimparConta = New System.Windows.Forms.Button()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtObs = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtContatoNome = New System.Windows.Forms.TextBox()
        Me.txtContatoTelefone = New System.Windows.Forms.TextBox()
        Me.txtContatoEmail = New System.Windows.Forms.TextBox()
        Me.btAdicionarContato = New System.Windows.Forms.Button()
        Me.btRemoverContato = New System.Windows.Forms.Button()
        Me.lvContatos = New System.Windows.Forms.ListView()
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
        Me.grpDados.Controls.Add(Me.chkFornecedor)
        Me.grpDados.Controls.Add(Me.chkFavorecido)
        Me.grpDados.Controls.Add(Me.chkAssociado)
        Me.grpDados.Controls.Add(Me.Label2)
        Me.grpDados.Controls.Add(Me.txtNome)
        Me.grpDados.Controls.Add(Me.Label3)
        Me.grpDados.Controls.Add(Me.txtCnpj)
        Me.grpDados.Controls.Add(Me.Label4)
        Me.grpDados.Controls.Add(Me.txtIe)
        Me.grpDados.Controls.Add(Me.Label5)
        Me.grpDados.Controls.Add(Me.txtTelefone)
        Me.grpDados.Controls.Add(Me.Label6)
        Me.grpDados.Controls.Add(Me.txtContaCtb)
        Me.grpDados.Controls.Add(Me.btPesqConta)
        Me.grpDados.Controls.Add(Me.btLimparConta)
        Me.grpDados.Controls.Add(Me.Label7)
        Me.grpDados.Controls.Add(Me.txtObs)
        Me.grpDados.Controls.Add(Me.Label8)
        Me.grpDados.Controls.Add(Me.txtContatoNome)
        Me.grpDados.Controls.Add(Me.txtContatoTelefone)
        Me.grpDados.Controls.Add(Me.txtContatoEmail)
        Me.grpDados.Controls.Add(Me.btAdicionarContato)
        Me.grpDados.Controls.Add(Me.btRemoverContato)
        Me.grpDados.Controls.Add(Me.lvContatos)
        Me.grpDados.Location = New System.Drawing.Point(12, 62)
        Me.grpDados.Name = "grpDados"
        Me.grpDados.Size = New System.Drawing.Size(649, 330)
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
        'chkFornecedor
        '
        Me.chkFornecedor.Text = "Fornecedor"
        Me.chkFornecedor.Checked = True
        Me.chkFornecedor.Location = New System.Drawing.Point(280, 22)
        Me.chkFornecedor.Name = "chkFornecedor"
        Me.chkFornecedor.Size = New System.Drawing.Size(100, 24)
        Me.chkFornecedor.TabIndex = 3
        '
        'chkFavorecido
        '
        Me.chkFavorecido.Text = "Favorecido"
        Me.chkFavorecido.Checked = True
        Me.chkFavorecido.Location = New System.Drawing.Point(390, 22)
        Me.chkFavorecido.Name = "chkFavorecido"
        Me.chkFavorecido.Size = New System.Drawing.Size(100, 24)
        Me.chkFavorecido.TabIndex = 4
        '
        'chkAssociado
        '
        Me.chkAssociado.Text = "Associado"
        Me.chkAssociado.Location = New System.Drawing.Point(500, 22)
        Me.chkAssociado.Name = "chkAssociado"
        Me.chkAssociado.Size = New System.Drawing.Size(100, 24)
        Me.chkAssociado.TabIndex = 5
        '
        'Label2
        '
        Me.Label2.Text = "Nome/Razão:"
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(6, 56)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(100, 20)
        Me.Label2.TabIndex = 6
        '
        'txtNome
        '
        Me.txtNome.AccessibleDescription = "Nome/Razão Social"
        Me.txtNome.MaxLength = 150
        Me.txtNome.Location = New System.Drawing.Point(110, 53)
        Me.txtNome.Name = "txtNome"
        Me.txtNome.Size = New System.Drawing.Size(520, 27)
        Me.txtNome.TabIndex = 7
        '
        'Label3
        '
        Me.Label3.Text = "CNPJ/CPF:"
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(6, 87)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(100, 20)
        Me.Label3.TabIndex = 8
        '
        'txtCnpj
        '
        Me.txtCnpj.MaxLength = 20
        Me.txtCnpj.Location = New System.Drawing.Point(110, 84)
        Me.txtCnpj.Name = "txtCnpj"
        Me.txtCnpj.Size = New System.Drawing.Size(180, 27)
        Me.txtCnpj.TabIndex = 9
        '
        'Label4
        '
        Me.Label4.Text = "IE/RG:"
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(310, 87)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(50, 20)
        Me.Label4.TabIndex = 10
        '
        'txtIe
        '
        Me.txtIe.MaxLength = 20
        Me.txtIe.Location = New System.Drawing.Point(370, 84)
        Me.txtIe.Name = "txtIe"
        Me.txtIe.Size = New System.Drawing.Size(150, 27)
        Me.txtIe.TabIndex = 11
        '
        'Label5
        '
        Me.Label5.Text = "Telefone:"
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(6, 118)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(100, 20)
        Me.Label5.TabIndex = 12
        '
        'txtTelefone
        '
        Me.txtTelefone.MaxLength = 30
        Me.txtTelefone.Location = New System.Drawing.Point(110, 115)
        Me.txtTelefone.Name = "txtTelefone"
        Me.txtTelefone.Size = New System.Drawing.Size(180, 27)
        Me.txtTelefone.TabIndex = 13
        '
        'Label6
        '
        Me.Label6.Text = "Conta:"
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(310, 118)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(50, 20)
        Me.Label6.TabIndex = 14
        '
        'txtContaCtb
        '
        Me.txtContaCtb.ReadOnly = True
        Me.txtContaCtb.Location = New System.Drawing.Point(370, 115)
        Me.txtContaCtb.Name = "txtContaCtb"
        Me.txtContaCtb.Size = New System.Drawing.Size(150, 27)
        Me.txtContaCtb.TabIndex = 15
        '
        'btPesqConta
        '
        Me.btPesqConta.Image = My.Resources.Resources.search1
        Me.btPesqConta.TabStop = False
        Me.btPesqConta.Location = New System.Drawing.Point(525, 115)
        Me.btPesqConta.Name = "btPesqConta"
        Me.btPesqConta.Size = New System.Drawing.Size(23, 23)
        Me.btPesqConta.TabIndex = 16
        '
        'btLimparConta
        '
        Me.btLimparConta.Image = My.Resources.Resources.remove1
        Me.btLimparConta.TabStop = False
        Me.btLimparConta.Location = New System.Drawing.Point(550, 115)
        Me.btLimparConta.Name = "btLimparConta"
        Me.btLimparConta.Size = New System.Drawing.Size(23, 23)
        Me.btLimparConta.TabIndex = 17
        '
        'Label7
        '
        Me.Label7.Text = "Obs:"
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(6, 149)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(100, 20)
        Me.Label7.TabIndex = 18
        '
        'txtObs
        '
        Me.txtObs.Location = New System.Drawing.Point(110, 146)
        Me.txtObs.Name = "txtObs"
        Me.txtObs.Size = New System.Drawing.Size(520, 27)
        Me.txtObs.TabIndex = 19
        '
        'Label8
        '
        Me.Label8.Text = "Contato:"
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(6, 180)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(100, 20)
        Me.Label8.TabIndex = 20
        '
        'txtContatoNome
        '
        Me.txtContatoNome.AccessibleDescription = "Nome do Contato"
        Me.txtContatoNome.MaxLength = 100
        Me.txtContatoNome.Location = New System.Drawing.Point(110, 177)
        Me.txtContatoNome.Name = "txtContatoNome"
        Me.txtContatoNome.Size = New System.Drawing.Size(200, 27)
        Me.txtContatoNome.TabIndex = 21
        '
        'txtContatoTelefone
        '
        Me.txtContatoTelefone.MaxLength = 30
        Me.txtContatoTelefone.Location = New System.Drawing.Point(315, 177)
        Me.txtContatoTelefone.Name = "txtContatoTelefone"
        Me.txtContatoTelefone.Size = New System.Drawing.Size(120, 27)
        Me.txtContatoTelefone.TabIndex = 22
        '
        'txtContatoEmail
        '
        Me.txtContatoEmail.MaxLength = 100
        Me.txtContatoEmail.Location = New System.Drawing.Point(440, 177)
        Me.txtContatoEmail.Name = "txtContatoEmail"
        Me.txtContatoEmail.Size = New System.Drawing.Size(140, 27)
        Me.txtContatoEmail.TabIndex = 23
        '
        'btAdicionarContato
        '
        Me.btAdicionarContato.Image = My.Resources.Resources.add1
        Me.btAdicionarContato.TabStop = False
        Me.btAdicionarContato.Location = New System.Drawing.Point(585, 177)
        Me.btAdicionarContato.Name = "btAdicionarContato"
        Me.btAdicionarContato.Size = New System.Drawing.Size(23, 23)
        Me.btAdicionarContato.TabIndex = 24
        '
        'btRemoverContato
        '
        Me.btRemoverContato.Image = My.Resources.Resources.remove1
        Me.btRemoverContato.TabStop = False
        Me.btRemoverContato.Location = New System.Drawing.Point(610, 177)
        Me.btRemoverContato.Name = "btRemoverContato"
        Me.btRemoverContato.Size = New System.Drawing.Size(23, 23)
        Me.btRemoverContato.TabIndex = 25
        '
        'lvContatos
        '
        Me.lvContatos.View = System.Windows.Forms.View.Details
        Me.lvContatos.FullRowSelect = True
        Me.lvContatos.HideSelection = False
        Me.lvContatos.Location = New System.Drawing.Point(110, 208)
        Me.lvContatos.Name = "lvContatos"
        Me.lvContatos.Size = New System.Drawing.Size(520, 110)
        Me.lvContatos.TabIndex = 26
        '
        'frmCadastroFornecedor
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 20.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(669, 402)
        Me.Controls.Add(Me.grpDados)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "frmCadastroFornecedor"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Cadastro de Fornecedores / Favorecidos"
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
    Friend WithEvents chkFornecedor As System.Windows.Forms.CheckBox
    Friend WithEvents chkFavorecido As System.Windows.Forms.CheckBox
    Friend WithEvents chkAssociado As System.Windows.Forms.CheckBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtNome As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtCnpj As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtIe As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtTelefone As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtContaCtb As System.Windows.Forms.TextBox
    Friend WithEvents btPesqConta As System.Windows.Forms.Button
    Friend WithEvents btLimparConta As System.Windows.Forms.Button
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtObs As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtContatoNome As System.Windows.Forms.TextBox
    Friend WithEvents txtContatoTelefone As System.Windows.Forms.TextBox
    Friend WithEvents txtContatoEmail As System.Windows.Forms.TextBox
    Friend WithEvents btAdicionarContato As System.Windows.Forms.Button
    Friend WithEvents btRemoverContato As System.Windows.Forms.Button
    Friend WithEvents lvContatos As System.Windows.Forms.ListView
End Class
End Namespace
