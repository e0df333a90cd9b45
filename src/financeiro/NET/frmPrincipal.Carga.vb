' Main window of the finance module. Its Load handler runs startup after login: it resolves the
' system id, applies the user's menu profile, asks for the regional company, reads the open
' accounting period and two permission ids from configuration, restricts maintenance to the admin
' login, and, outside the debugger and the launcher, starts an update check. That check and
' TimerCheckUpdate share the flag AutoUpdate.modUpdate.strAtualizacaoDisponivel: each caller
' resets it to "" and enables the timer, and the timer acts once the check sets it. confMenus
' feeds permission rows to setMenuEnabled, which walks the menu tree recursively through
' setChildNodes. The remaining handlers open forms owned by this window.
Imports Modulos.classMySQL
Imports Modulos.classPrincipal
Imports GemBox.Spreadsheet
Imports Apoio.UI.modLocal
Imports Financeiro.NET.modLocal

Namespace Financeiro.NET
Partial Public Class frmPrincipal
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The order of steps matters: confMenus needs intIdSistema, the period query must succeed
    ''' before the open-period dates are derived, and the version check at the end writes
    ''' configuration only after atualizaBancoDeDados has run.
    ''' </summary>
    Private Sub frmPrincipal_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Stops any running timer so a Tick cannot react to the update flag before Load resets it
        ' and starts a new check further down.
        If TimerCheckUpdate.Enabled Then TimerCheckUpdate.Enabled = False

        Dim frmAguarde As frmAguarde
        Dim strSQL As String
        Dim rsConsulta As ADODB.Recordset
        Dim TipoMovimentoManual As Boolean

        Try
            ' The GemBox license call is wrapped in a Try with an empty Catch, so a failure there
            ' never stops startup. The argument is passed through Crypt before use.
            SpreadsheetInfo.SetLicense(Crypt("ÅÔÆÖ­ÆÔ¸×­¶Ò·È­´ÅÂÂ"))
        Catch ex As Exception

        End Try

        frmLogin.Close()
        ' The lookup key is the table prefix followed by an underscore. A result of 0 is treated
        ' as not found and falls back to system id 1.
        intIdSistema = GetIdSistema(strPrefixoTabelas & "_")
        If intIdSistema = 0 Then intIdSistema = 1

        labelNumeroVersao.Text = Application.ProductVersion
        labelHostname.Text = mySqlHostName
        labelUsername.Text = usuario.nome

        ' A profile id of 0 or less skips confMenus, so every menu keeps its designer state.
        If usuario.perfil_menus > 0 Then
            Call confMenus()
        End If
        ' The dialog is modal, so the rest of Load waits until it is closed.
        frmSelecionarRegional.ShowDialog(Me)


        ' The main form stays disabled behind the wait form until re-enabled further down. If
        ' either End below runs, the process exits in this state.
        Me.Enabled = False
        frmAguarde = New frmAguarde()
        frmAguarde.Show(Me)


        ' Reads ano_mes from the accounting database's configuracoes table. With no row or a
        ' failed query the application terminates with End, because the period dates derived below
        ' cannot be built without it.
        strSQL = "select nome,valor from " & strBD_Contab & ".`configuracoes` where nome='ano_mes'"
        Dim periodoAuxiliar As String
        rsConsulta = New ADODB.Recordset()
        If Consultar(strSQL, rsConsulta, True, True) Then
            If rsConsulta.RecordCount > 0 Then
                labelMesAbertoValor.Text = rsConsulta.Fields("valor").Value
            Else
                MsgBox("Nenhum período aberto encontrado!", MsgBoxStyle.Exclamation, "Atenção")
                End
            End If
        Else
            MsgBox("Erro ao consultar configurações.", MsgBoxStyle.Critical, "Erro")
            End
        End If
        rsConsulta.Close()


        ' Unlike the query above, this configuracoes table is not qualified with strBD_Contab, so
        ' it comes from the connection's current database. Every row is scanned, and rows with
        ' other names are ignored. If neither name is present, IdConsulta and IdADM keep whatever
        ' values they already had.
        strSQL = "select * from configuracoes"
        If Consultar(strSQL, rsConsulta, True, True) Then
            Do While Not rsConsulta.EOF
                If rsConsulta.Fields("nome").Value = "id_permissao_usuario_consulta" Then
                    IdConsulta = rsConsulta.Fields("valor").Value
                ElseIf rsConsulta.Fields("nome").Value = "id_permissao_usuario_ADM" Then
                    IdADM = rsConsulta.Fields("valor").Value
                End If
                rsConsulta.MoveNext()
            Loop
        End If
        rsConsulta.Close()

        '----------------------------------------------------------------------------------------
        'configurações iniciais do sistema
        '
        periodoAuxiliar = labelMesAbertoValor.Text
        ' ano_mes is handled as YYYYMM. Its raw text is stored in intAnoMesAberto, and the label
        ' is then reformatted for display.
        intAnoMesAberto = periodoAuxiliar
        ' Rearranges YYYYMM into MM/YYYY: "202403" becomes "03/2024".
        periodoAuxiliar = Strings.Right(periodoAuxiliar, 2) & "/" & Strings.Left(periodoAuxiliar, 4)
        labelMesAbertoValor.Text = periodoAuxiliar
        ' CDate parses with the current culture. Under a day/month culture "01/03/2024" becomes 1
        ' March 2024.
        DataInicialAberto = CDate("01/" & periodoAuxiliar)
        ' Adding one month and then subtracting one day gives the last day of the month: 1 March
        ' 2024 gives 31 March 2024, and 1 February 2024 gives 29 February 2024.
        DataFinalAberto = DataInicialAberto.AddMonths(1).AddDays(-1)
        '
        '--------------------------------------------------------------------------------------------
        TipoMovimentoManual = True

        ' Both the login and senha_admin must match to keep the maintenance menu. Any other user
        ' gets it disabled and hidden.
        If Not (usuario.login = "admin" And usuario.senha = senha_admin) Then
            MenuManutencao.Enabled = False
            MenuManutencao.Visible = False
        Else

            TipoMovimentoManual = False

        End If

        frmAguarde.Close()

        ' The supplier database name is set to the same value as strBD_Almox.
        strBD_Fornecedor = strBD_Almox

        GravaRastreamento("Entrou no Modulo Financeiro.")

        ' blnPlanoUnico is True only when the setting is exactly "S". Any other value, including
        ' an empty one, gives False.
        blnPlanoUnico = IIf(GetConfig("ctb.plano_contas.unico", Nothing, "", "") = "S", True, False)

        Me.Enabled = True

        ' Hands the system name to the shared UI library before its forms are opened from this
        ' window.
        Apoio.UI.modLocal.strNomeSistema = nomeSistema

        atualizaBancoDeDados(Me)

        If Not Diagnostics.Debugger.IsAttached And Not modLocal.launchedByLauncher Then
            'verifica se há updates! Caso haja, é necessário fechar o sistema
            'para que o launcher assuma o controle e realize a atualização.

            AutoUpdate.modPrincipal.strAssemblyName = LCase(Reflection.Assembly.GetEntryAssembly().GetName().Name)
            ' The AutoUpdate module fields are filled before IniciaVerificacao because the check
            ' reads them. Resetting strAtualizacaoDisponivel to "" before enabling the timer makes
            ' the timer wait for a fresh result. With bolVerificacaoInicial set to True, "N" and
            ' "E" results stay silent at startup.
            AutoUpdate.modPrincipal.strNomeSistema = nomeSistema
            AutoUpdate.modPrincipal.intIdEmpresa = intIdEmpresa
            AutoUpdate.modPrincipal.intIdUsuario = usuario.id
            AutoUpdate.modUpdate.strAtualizacaoDisponivel = ""
            TimerCheckUpdate.Enabled = True
            AutoUpdate.modUpdate.bolVerificacaoInicial = True
            AutoUpdate.modUpdate.IniciaVerificacao("S", AutoUpdate.modPrincipal.TipoUpdate.Normal)
        End If


        '
        ' Atualiza a estrutura padrão dos menus, caso seja alterada a versão
        ' do sistema
        '
        Dim intVersaoAtual As New System.Version(Application.ProductVersion)
        Dim intVersaoSistema As New System.Version(GetConfig("sistema.versaoExecutavel", "0.0.0.0", "", ""))
        Dim strNovaVersao As String

        strNovaVersao = Application.ProductVersion
        If intVersaoAtual > intVersaoSistema Then
            frmAguarde = New frmAguarde("Atualizando estrutura padrão dos menus do sistema...")
            frmAguarde.Show(Me)
            ' The new version is stored before GravaMenusSistema runs, with False as its second
            ' argument. The maintenance menu handler calls the same routine with True.
            SetConfig("sistema.versaoExecutavel", "String", strNovaVersao, "0.0.0.0", "", 0, "", "")
            Modulos.modPermissaoMenu.GravaMenusSistema(menuPrincipal, False)
            frmAguarde.Close()
        End If


    End Sub

    ''' <summary>
    ''' Reads the menu permission rows for this system and profile in id_detalhe order. When a later
    ''' row has the same name as an earlier one, it overrides the earlier one. Four names also
    ''' control toolbar buttons that open the same forms as those menu items. Those buttons are only
    ''' ever hidden here, never shown again.
    ''' </summary>
    Private Sub confMenus()

        Dim strSQL As String = ""
        Dim rsConsulta As New ADODB.Recordset()

        strSQL = "SELECT * "
        strSQL &= "FROM `selteza`.`permissao_menu_det` "
        strSQL &= "WHERE `id_sistema` = " & intIdSistema & " "
        strSQL &= "AND `id_permissao` = " & usuario.perfil_menus & " "
        strSQL &= "ORDER BY `id_detalhe` "
        If Consultar(strSQL, rsConsulta, True, True) Then
            Do While Not rsConsulta.EOF
                If rsConsulta.Fields("name").Value = "menuMovimentacaoContasPagarLancamento" And rsConsulta.Fields("habilitado").Value = 0 Then
                    btLanctoPagar.Visible = False
                End If
                If rsConsulta.Fields("name").Value = "LançamentoToolStripMenuItem" And rsConsulta.Fields("habilitado").Value = 0 Then
                    btLanctoReceber.Visible = False
                End If
                If rsConsulta.Fields("name").Value = "PesquisaLançamentoToolStripMenuItem" And rsConsulta.Fields("habilitado").Value = 0 Then
                    btListaLanctoPagar.Visible = False
                End If
                If rsConsulta.Fields("name").Value = "PesquisaLançÀReceberToolStripMenuItem" And rsConsulta.Fields("habilitado").Value = 0 Then
                    btListaLanctoReceber.Visible = False
                End If
                ' habilitado is converted to the Boolean parameter, so 0 disables and hides the
                ' item and any other number enables and shows it.
                setMenuEnabled(menuPrincipal, rsConsulta.Fields("name").Value, rsConsulta.Fields("habilitado").Value)
                rsConsulta.MoveNext()
            Loop
        End If
        ' The recordset is closed only if it is open, because a failed Consultar may leave it
        ' closed.
        If rsConsulta.State <> ADODB.ObjectStateEnum.adStateClosed Then rsConsulta.Close()

    End Sub

    ''' <summary>
    ''' Matches items by Name, not by displayed text. The search does not stop at the first match:
    ''' every item with that name, at any depth, gets the same Enabled and Visible value.
    ''' </summary>
    Public Sub setMenuEnabled(ByRef pMenu As MenuStripEx,
                              pMenuOptionName As String,
                              pEnabled As Boolean)
        For Each objMenu As ToolStripMenuItem In pMenu.Items
            If objMenu.Name = pMenuOptionName Then
                objMenu.Enabled = pEnabled
                objMenu.Visible = pEnabled
            End If
            setChildNodes(objMenu, pMenuOptionName, pEnabled)
        Next
    End Sub

    ''' <summary>
    ''' Recurses through drop-down items. A separator is compared by name but not descended into,
    ''' because it has no children. Every other item is searched again at the next level.
    ''' </summary>
    Private Sub setChildNodes(pDropDownItem As ToolStripDropDownItem,
                              pMenuOptionName As String,
                              pEnabled As Boolean)
        For Each objMenu In pDropDownItem.DropDownItems
            If TypeOf (objMenu) Is ToolStripSeparator Then
                If objMenu.Name = pMenuOptionName Then
                    objMenu.Enabled = pEnabled
                    objMenu.Visible = pEnabled
                End If
            Else
                If objMenu.Name = pMenuOptionName Then
                    objMenu.Enabled = pEnabled
                    objMenu.Visible = pEnabled
                End If
                setChildNodes(objMenu, pMenuOptionName, pEnabled)
            End If
        Next
    End Sub


    ''' <summary>
    ''' Polls the flag set by the update check. "S", "N" and "E" each stop the timer. Any other
    ''' value, including the initial "", leaves the timer running, so the next tick looks again.
    ''' </summary>
    Private Sub TimerCheckUpdate_Tick(sender As Object, e As EventArgs) Handles TimerCheckUpdate.Tick

        Select Case AutoUpdate.modUpdate.strAtualizacaoDisponivel
            Case "S"
                TimerCheckUpdate.Enabled = False
                ' Logins are compared in lower case. The two named logins may decline the update,
                ' while every other user is informed and the update starts right away.
                If LCase(usuario.login) = "admin" Or LCase(usuario.login) = "selteza" Then
                    If MsgBox("Existem atualizações disponíveis!" & vbNewLine & vbNewLine & "Deseja atualizar agora?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then

                        Dim frmAtualizacaoAutomatica As New AutoUpdate.frmAtualizacaoAutomatica()
                        frmAtualizacaoAutomatica.Show(Me)
                        frmAtualizacaoAutomatica.ExecutarAtualizacao()

                    End If
                Else

                    MsgBox("Existem atualizações disponíveis!" & vbNewLine & vbNewLine & "Clique no botão OK para iniciar o processo de atualização. Assim que o processo for concluído, o sistema reiniciará automaticamente.",
                               MsgBoxStyle.Information, "Atualização Automática")

                    Dim frmAtualizacaoAutomatica As New AutoUpdate.frmAtualizacaoAutomatica()
                    frmAtualizacaoAutomatica.Show(Me)
                    frmAtualizacaoAutomatica.ExecutarAtualizacao()

                End If

                Try
                    ' Aborts the check thread after the update has been started. Any exception
                    ' from Abort is swallowed so the tick handler always completes.
                    AutoUpdate.modUpdate.threadAutoUpdate.Abort()
                Catch ex As Exception

                End Try

            Case "N"
                TimerCheckUpdate.Enabled = False
                ' The "up to date" and error messages appear only for checks started from the
                ' menu, where bolVerificacaoInicial is False.
                If Not AutoUpdate.modUpdate.bolVerificacaoInicial Then MsgBox("O sistema já está atualizado!", MsgBoxStyle.Information)

            Case "E"
                TimerCheckUpdate.Enabled = False
                If Not AutoUpdate.modUpdate.bolVerificacaoInicial Then
                    ' When strMensagemErro holds text, it is appended below the generic error
                    ' line.
                    If AutoUpdate.modUpdate.strMensagemErro = "" Then
                        MsgBox("Ocorreu um erro ao verificar se existem atualizações disponíveis!",
                               MsgBoxStyle.Exclamation,
                               "Atualização Automática")
                    Else
                        MsgBox("Ocorreu um erro ao verificar se existem atualizações disponíveis!" & vbNewLine & vbNewLine & AutoUpdate.modUpdate.strMensagemErro,
                               MsgBoxStyle.Exclamation,
                               "Atualização Automática")
                    End If
                End If

        End Select

    End Sub

    Private Sub GerarUpdatedatToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles GerarUpdatedatToolStripMenuItem.Click
        ' Passes two file names as one semicolon-separated string.
        AutoUpdate.modUpdate.MontaUpdateDat("update.dat;version.dat", "")
    End Sub


    ''' <summary>
    ''' Repeats the startup setup, but with bolVerificacaoInicial set to False, so the timer reports
    ''' "N" and "E" results to the user as well.
    ''' </summary>
    Private Sub VerificarAtualizaçõesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles VerificarAtualizaçõesToolStripMenuItem.Click
        AutoUpdate.modPrincipal.strAssemblyName = Reflection.Assembly.GetEntryAssembly().GetName().Name.ToLower
        AutoUpdate.modPrincipal.strNomeSistema = nomeSistema
        AutoUpdate.modPrincipal.intIdEmpresa = intIdEmpresa
        AutoUpdate.modPrincipal.intIdUsuario = usuario.id
        AutoUpdate.modUpdate.strAtualizacaoDisponivel = ""
        TimerCheckUpdate.Enabled = True
        AutoUpdate.modUpdate.bolVerificacaoInicial = False
        AutoUpdate.modUpdate.IniciaVerificacao("S", AutoUpdate.modPrincipal.TipoUpdate.Normal)
    End Sub

    ''' <summary>
    ''' The login form is shown before this window closes, so the program goes on. The connection is
    ''' closed once this window has closed (its FormClosing still audits the exit), so the next
    ''' login opens its own connection.
    ''' </summary>
    Private Sub TrocarDeUsuárioToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles TrocarDeUsuárioToolStripMenuItem1.Click
        frmLogin.Show()
        Me.Close()
        Modulos.classMySQL.Desconectar()
    End Sub

    ''' <summary>
    ''' Like the other menu handlers below, this creates a new instance on every click and shows it
    ''' modelessly with this form as owner, so repeated clicks open several windows.
    ''' </summary>
    Private Sub UsuáriosToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles UsuáriosToolStripMenuItem.Click
        Dim frmCadUsuarios As New Apoio.UI.frmCadastroUsuarios()
        frmCadUsuarios.Show(Me)
    End Sub

    Private Sub PermissãoDeMenusToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PermissãoDeMenusToolStripMenuItem.Click

        ' The permission form receives the live menu strip, the same tree that confMenus and
        ' GravaMenusSistema walk.
        Dim frmPermissao As New Apoio.UI.frmCadastroPermissaoMenu(menuPrincipal)
        frmPermissao.Show(Me)

    End Sub

    Private Sub SairToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SairToolStripMenuItem.Click
        Me.Close()
    End Sub

    Private Sub ConfiguraçõesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ConfiguraçõesToolStripMenuItem.Click
        Dim frmConfig As New Apoio.UI.frmConfiguracoes()
        frmConfig.Show(Me)
    End Sub

    Private Sub TrocarEmpresaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TrocarEmpresaToolStripMenuItem.Click
        ' The same dialog as at the start: it sets intIdEmpresa and the status bar's company.
        frmSelecionarRegional.ShowDialog(Me)
    End Sub

    Private Sub HistóricoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles HistóricoToolStripMenuItem.Click
        Dim frmHistorico As New frmCadastroHistorico()
        frmHistorico.Show(Me)
    End Sub

    ''' <summary>
    ''' On Error Resume Next makes any drawing failure leave the background as it is. The first
    ''' image sits 10 pixels from the right edge and 32 pixels from the bottom: with an 800x600
    ''' client and a 100x40 image it is drawn at (690, 528). The second image is centred using
    ''' integer division: with a 300x200 image it is drawn at (250, 200).
    ''' </summary>
    Private Sub frmPrincipal_Paint(sender As Object, e As PaintEventArgs) Handles Me.Paint
        On Error Resume Next
        e.Graphics.DrawImage(My.Resources.drarorix_logo, Me.ClientSize.Width - My.Resources.drarorix_logo.Width - 10, Me.ClientSize.Height - My.Resources.drarorix_logo.Height - 10 - 22, My.Resources.drarorix_logo.Width, My.Resources.drarorix_logo.Height)
        e.Graphics.DrawImage(My.Resources.logo_financeiro_fw, Me.ClientSize.Width \ 2 - My.Resources.logo_financeiro_fw.Width \ 2, Me.ClientSize.Height \ 2 - My.Resources.logo_financeiro_fw.Height \ 2, My.Resources.logo_financeiro_fw.Width, My.Resources.logo_financeiro_fw.Height)
    End Sub

    Private Sub frmPrincipal_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        ' Both image positions depend on ClientSize, so the whole client area is repainted on
        ' every resize. Without this, copies drawn at the previous size would remain.
        Refresh()
    End Sub

    Private Sub TestesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TestesToolStripMenuItem.Click
        Dim frmTeste As New frmTeste()
        frmTeste.Show(Me)
    End Sub

    Private Sub ManutençãoDaPosiçãoMensalToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ManutençãoDaPosiçãoMensalToolStripMenuItem.Click
        Dim frmPosicao As New frmManutencaoPosicaoMensal()
        frmPosicao.Show(Me)
    End Sub

    Private Sub ConfigurarConexãoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ConfigurarConexãoToolStripMenuItem.Click
        Dim frmMyConfig As New frmMySqlConfig()
        frmMyConfig.Show(Me)
    End Sub

    Private Sub CriarBackupToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CriarBackupToolStripMenuItem.Click
        Dim frmMyBackup As New frmMySqlBackUp()
        frmMyBackup.Show(Me)
    End Sub

    Private Sub RestaurarBackupToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RestaurarBackupToolStripMenuItem.Click
        Dim frmMyRestore As New frmMySqlRestore()
        frmMyRestore.Show(Me)
    End Sub

    Private Sub ContratoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ContratoToolStripMenuItem.Click
        Dim frmCadastro As New frmCadastroContrato()
        frmCadastro.Show(Me)
    End Sub

    Private Sub CentroDeCustosToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CentroDeCustosToolStripMenuItem.Click
        Dim frmCadastro As New frmCadastroCentroCusto()
        frmCadastro.Show(Me)
    End Sub

    ''' <summary>
    ''' Opens the same form as btLanctoPagar. confMenus hides that button when this menu item is
    ''' disabled.
    ''' </summary>
    Private Sub menuMovimentacaoContasPagarLancamento_Click(sender As Object, e As EventArgs) Handles menuMovimentacaoContasPagarLancamento.Click
        Dim frmLancto As New frmLanctoPagar()
        frmLancto.Show(Me)
    End Sub

    Private Sub menuMovimentacaoContasPagarLancamentoSimplificado_Click(sender As Object, e As EventArgs) Handles menuMovimentacaoContasPagarLancamentoSimplificado.Click

        Dim frmLancto As New frmLanctoPagarSimples()
        frmLancto.Show(Me)

    End Sub

    ''' <summary>
    ''' The toolbar twin of the pay-entry menu item. confMenus may have hidden it according to the
    ''' profile.
    ''' </summary>
    Private Sub btLanctoPagar_Click(sender As Object, e As EventArgs) Handles btLanctoPagar.Click

        Dim frmLancto As New frmLanctoPagar()
        frmLancto.Show(Me)

    End Sub

    Private Sub AgênciaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AgênciaToolStripMenuItem.Click
        Dim frmCadastro As New frmCadastroAgencia()
        frmCadastro.Show(Me)
    End Sub

    Private Sub BancoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BancoToolStripMenuItem.Click
        Dim frmCadastro As New frmCadastroBanco()
        frmCadastro.Show(Me)
    End Sub

    Private Sub ContaCorrenteToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ContaCorrenteToolStripMenuItem.Click
        Dim frmCadastro As New frmCadastroContaCorrente()
        frmCadastro.Show(Me)
    End Sub

    Private Sub TipoDeCustoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TipoDeCustoToolStripMenuItem.Click
        Dim frmCadastro As New frmCadastroTipoCusto()
        frmCadastro.Show(Me)
    End Sub

    Private Sub ContabilidadeToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ContabilidadeToolStripMenuItem.Click
        Dim frmExportContab As New frmExportacaoContab()
        frmExportContab.Show(Me)
    End Sub

    ''' <summary>
    ''' Records the menu structure on demand, using the True variant of the routine that Load runs
    ''' on a version change.
    ''' </summary>
    Private Sub AtualizarEstruturaPadrãoDosMenusToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AtualizarEstruturaPadrãoDosMenusToolStripMenuItem.Click
        Dim frmAguarde As New frmAguarde("Atualizando estrutura padrão dos menus do sistema...")
        frmAguarde.Show(Me)
        Modulos.modPermissaoMenu.GravaMenusSistema(menuPrincipal, True)
        frmAguarde.Close()
    End Sub

    Private Sub RecebimentoSimplificadoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RecebimentoSimplificadoToolStripMenuItem.Click
        Dim frmLanctoReceberSimples As New frmLanctoReceberSimples()
        frmLanctoReceberSimples.Show(Me)
    End Sub

    ''' <summary>
    ''' Opens the same form as btLanctoReceber, which confMenus hides when this item is disabled.
    ''' </summary>
    Private Sub LançamentoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles LançamentoToolStripMenuItem.Click
        Dim frmLanctoReceber As New frmLanctoReceber()
        frmLanctoReceber.Show(Me)
    End Sub

    Private Sub btLanctoReceber_Click(sender As Object, e As EventArgs) Handles btLanctoReceber.Click

        Dim frmLanctoReceber As New frmLanctoReceber()
        frmLanctoReceber.Show(Me)

    End Sub

    Private Sub TransferênciaEntreContasToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TransferênciaEntreContasToolStripMenuItem.Click
        Dim frmTransferencia As New frmTransferenciaEntreContas()
        frmTransferencia.Show(Me)
    End Sub

    Private Sub PagamentoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PagamentoToolStripMenuItem.Click
        Dim frmPagamento As New frmPagamento()
        frmPagamento.Show(Me)
    End Sub

    Private Sub RecebimentoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RecebimentoToolStripMenuItem.Click
        Dim frmRecebimento As New frmRecebimento()
        frmRecebimento.Show(Me)
    End Sub

    ''' <summary>
    ''' Shares its form with btListaLanctoPagar. Both are governed by the same permission row in
    ''' confMenus.
    ''' </summary>
    Private Sub PesquisaLançamentoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PesquisaLançamentoToolStripMenuItem.Click
        Dim frmListagem As New frmContasPagar()
        frmListagem.Show(Me)
    End Sub

    ''' <summary>
    ''' Shares its form with btListaLanctoReceber, and the same permission row in confMenus hides
    ''' that button.
    ''' </summary>
    Private Sub PesquisaLançÀReceberToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PesquisaLançÀReceberToolStripMenuItem.Click
        Dim frmListagem As New frmContasReceber()
        frmListagem.Show(Me)
    End Sub

    Private Sub btListaLanctoPagar_Click(sender As Object, e As EventArgs) Handles btListaLanctoPagar.Click
        Dim frmListagem As New frmContasPagar()
        frmListagem.Show(Me)
    End Sub

    ''' <summary>
    ''' The toolbar twin of the receivables listing menu item, hidden by confMenus when that item is
    ''' disabled.
    ''' </summary>
    Private Sub btListaLanctoReceber_Click(sender As Object, e As EventArgs) Handles btListaLanctoReceber.Click
        Dim frmListagem As New frmContasReceber()
        frmListagem.Show(Me)
    End Sub

    Private Sub AContabilToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AContabilToolStripMenuItem.Click
        Dim frmListagem As New frmContasContabil()
        frmListagem.Show(Me)
    End Sub

    Private Sub PagasListagemToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PagasListagemToolStripMenuItem.Click
        Dim frmListagem As New frmPesquisaPagamentos()
        frmListagem.Show(Me)
    End Sub

    Private Sub ConciliaçãoDeContratoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ConciliaçãoDeContratoToolStripMenuItem.Click
        Dim frmLista As New frmConciliacaoContratos()
        frmLista.Show(Me)
    End Sub

    Private Sub ContasAPagarToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles ContasAPagarToolStripMenuItem1.Click
        Dim frmLista As New frmListContasPagar()
        frmLista.Show(Me)
    End Sub

    Private Sub ControleFinanceiroDeContratosToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles ControleFinanceiroDeContratosToolStripMenuItem1.Click
        Dim frmLista As New frmListControleFinanceiroContrato()
        frmLista.Show(Me)
    End Sub

    Private Sub RazãoDeLançamentoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RazãoDeLançamentoToolStripMenuItem.Click
        Dim frmLista As New frmListRazaoLancamentos()
        frmLista.Show(Me)
    End Sub

    Private Sub LançamentoSemClassificaçãoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles LançamentoSemClassificaçãoToolStripMenuItem.Click
        Dim frmLista As New frmListLancamento_SemClassificacao()
        frmLista.Show(Me)
    End Sub

    Private Sub ConciliaçãoDeFornecedoresToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ConciliaçãoDeFornecedoresToolStripMenuItem.Click
        Dim frmLista As New frmListConciliaPagFornecedor()
        frmLista.Show(Me)
    End Sub

    Private Sub ContasPagasToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles ContasPagasToolStripMenuItem1.Click
        Dim frmLista As New frmListContasPagas()
        frmLista.Show(Me)
    End Sub

    Private Sub ContasPagasLançamentosToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ContasPagasLançamentosToolStripMenuItem.Click
        Dim frmLista As New frmListContasPagasLancto()
        frmLista.Show(Me)
    End Sub

    Private Sub ContasAReceberToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles ContasAReceberToolStripMenuItem1.Click
        Dim frmLista As New frmListContasReceber()
        frmLista.Show(Me)
    End Sub

    Private Sub ContasRecebidasToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ContasRecebidasToolStripMenuItem.Click
        Dim frmLista As New frmListContasRecebidas()
        frmLista.Show(Me)
    End Sub

    Private Sub MovimentaçãoSaidasToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MovimentaçãoSaidasToolStripMenuItem.Click
        Dim frmLista As New frmListCCPagas()
        frmLista.Show(Me)
    End Sub

    Private Sub APagarToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles APagarToolStripMenuItem.Click
        Dim frmLista As New frmListCCPagar()
        frmLista.Show(Me)
    End Sub

    Private Sub AReceberToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AReceberToolStripMenuItem.Click
        Dim frmLista As New frmListCCReceber()
        frmLista.Show(Me)
    End Sub


    Private Sub MovimentaçãoEntradasToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MovimentaçãoEntradasToolStripMenuItem.Click
        Dim frmLista As New frmListCCRecebidas()
        frmLista.Show(Me)
    End Sub

    Private Sub PrevisãoDePagamentoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PrevisãoDePagamentoToolStripMenuItem.Click
        ' Opens the payment forecast entry form. Like the others, it is modeless and owned by this
        ' window.
        Dim frmLancto As New frmLanctoOrcamentoPagto()
        frmLancto.Show(Me)
    End Sub

End Class
End Namespace
