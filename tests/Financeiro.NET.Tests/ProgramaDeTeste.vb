' Starts Financeiro.NET as the program starts itself (App.exe's Main: My.MyApplication, frmLogin
' first) in an AppDomain of its own on an STA thread, so that its entry assembly is App.exe; and
' drives its windows from there (ControleDoPrograma runs inside that AppDomain).
Imports System.IO
Imports System.Reflection
Imports System.Threading

Public NotInheritable Class ProgramaDeTeste
    Implements IDisposable

    Private ReadOnly dominio As AppDomain
    Private ReadOnly linha As Thread
    Public ReadOnly Controle As ControleDoPrograma

    Public Sub New()
        Dim pasta As String = Path.GetDirectoryName(GetType(ProgramaDeTeste).Assembly.Location)
        Dim config As String = Path.Combine(pasta, "App.exe.config")
        Dim setup As New AppDomainSetup With {.ApplicationBase = pasta}
        If File.Exists(config) Then setup.ConfigurationFile = config
        dominio = AppDomain.CreateDomain("Financeiro.NET", Nothing, setup)
        Controle = CType(dominio.CreateInstanceAndUnwrap(GetType(ControleDoPrograma).Assembly.FullName, GetType(ControleDoPrograma).FullName), ControleDoPrograma)
        Dim programa As String = Path.Combine(pasta, "App.exe")
        linha = New Thread(Sub() dominio.ExecuteAssembly(programa))
        linha.SetApartmentState(ApartmentState.STA)
        linha.IsBackground = True
        linha.Start()
        Esperar(Function() Controle.Aberta("frmLogin"), "o programa não abriu frmLogin")
    End Sub

    ''' <summary>Waits (at most 60 s) until condicao holds.</summary>
    Public Shared Sub Esperar(condicao As Func(Of Boolean), falha As String)
        Dim fim As Date = Now.AddSeconds(60)
        Do Until condicao()
            If Now > fim Then Throw New TimeoutException(falha)
            Thread.Sleep(100)
        Loop
    End Sub

    ''' <summary>Logs in and waits until frmPrincipal has loaded (open period shown, login closed).</summary>
    Public Sub EntrarEEsperar(usuario As String, senha As String)
        Controle.Entrar(usuario, senha)
        Esperar(AddressOf Controle.PrincipalPronta, "frmPrincipal não abriu")
    End Sub

    ''' <summary>Creates a remote-control object of type T inside the program's AppDomain.</summary>
    Public Function Criar(Of T As MarshalByRefObject)() As T
        Return CType(dominio.CreateInstanceAndUnwrap(GetType(T).Assembly.FullName, GetType(T).FullName), T)
    End Function

    ''' <summary>True once the program's last window has closed and its Main has returned.</summary>
    Public Function Terminou() As Boolean
        Return Not linha.IsAlive
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        Try
            Controle.FecharTudo()
            linha.Join(TimeSpan.FromSeconds(20))
        Catch ex As Exception
        End Try
        Try
            AppDomain.Unload(dominio)
        Catch ex As Exception
        End Try
    End Sub
End Class

''' <summary>Runs inside the program's AppDomain; each call acts on its windows through their own thread.</summary>
Public Class ControleDoPrograma
    Inherits MarshalByRefObject

    Private ReadOnly recebidas As New List(Of String)

    Private Shared Function Formularios() As List(Of Form)
        Return Application.OpenForms.Cast(Of Form)().ToList()
    End Function

    Private Shared Function Achar(nomeTipo As String) As Form
        Return Formularios().FirstOrDefault(Function(f) f.GetType().Name = nomeTipo AndAlso Not f.IsDisposed AndAlso LoadConcluido(f))
    End Function

    Public Function Aberta(nomeTipo As String) As Boolean
        Dim f As Form = Achar(nomeTipo)
        Return f IsNot Nothing AndAlso CBool(f.Invoke(New Func(Of Boolean)(Function() f.Visible)))
    End Function

    ''' <summary>Types user and password into frmLogin and clicks Entrar (without waiting for what follows).</summary>
    Public Sub Entrar(usuario As String, senha As String)
        Dim login As Financeiro.NET.frmLogin = CType(Achar("frmLogin"), Financeiro.NET.frmLogin)
        ' frmLogin_Load (which empties the password) has run once it has written the server line.
        ProgramaDeTeste.Esperar(Function() CStr(login.Invoke(New Func(Of String)(Function() login.lblServidor.Text))) <> "", "frmLogin não carregou")
        login.Invoke(New Action(Sub()
                                    login.txtUsuario.Text = usuario
                                    login.txtSenha.Text = senha
                                End Sub))
        login.BeginInvoke(New Action(Sub() login.btEntrar.PerformClick()))
    End Sub

    ''' <summary>Answers what pops up: closes message boxes (keeping their captions) and confirms the company dialog.</summary>
    Public Sub Responder()
        For Each f As Form In Formularios()
            Dim janela As Form = f
            If janela.GetType().Name.Contains("MessageBox") Then
                janela.Invoke(New Action(Sub()
                                             If janela.Visible Then
                                                 recebidas.Add(janela.Text)
                                                 janela.Close()
                                             End If
                                         End Sub))
            ElseIf TypeOf janela Is Financeiro.NET.frmSelecionarRegional Then
                janela.BeginInvoke(New Action(Sub() If janela.Visible Then CType(janela, Financeiro.NET.frmSelecionarRegional).btOK.PerformClick()))
            End If
        Next
    End Sub

    ''' <summary>Answers what pops up, then tells whether frmPrincipal has loaded and frmLogin is gone.</summary>
    Public Function PrincipalPronta() As Boolean
        Responder()
        Dim p = Principal()
        Return p IsNot Nothing AndAlso p("periodo") <> "-" AndAlso p("periodo") <> "" AndAlso Not Aberta("frmLogin")
    End Function

    Public Function Mensagens() As String()
        Return recebidas.ToArray()
    End Function

    ''' <summary>What frmPrincipal shows: user, open period, company, top menu texts.</summary>
    Public Function Principal() As Dictionary(Of String, String)
        Dim janela As Financeiro.NET.frmPrincipal = CType(Achar("frmPrincipal"), Financeiro.NET.frmPrincipal)
        If janela Is Nothing Then Return Nothing
        Return CType(janela.Invoke(New Func(Of Dictionary(Of String, String))(
            Function() New Dictionary(Of String, String) From {
                {"visivel", janela.Visible.ToString},
                {"usuario", janela.labelUsername.Text},
                {"periodo", janela.labelMesAbertoValor.Text},
                {"empresa", janela.labelNomeEmpresa.Text},
                {"menu", String.Join("|", janela.menuPrincipal.Items.Cast(Of ToolStripItem)().Where(Function(i) i.Visible).Select(Function(i) i.Text.Replace("&", "")))},
                {"idEmpresa", Financeiro.NET.modLocal.intIdEmpresa.ToString},
                {"login", Modulos.classPrincipal.usuario.login},
                {"bdFornecedor", Modulos.classPrincipal.strBD_Fornecedor},
                {"bdContab", Modulos.classPrincipal.strBD_Contab}})), Dictionary(Of String, String))
    End Function

    Public Sub FecharTudo()
        For Each f As Form In Formularios()
            Dim janela As Form = f
            If Not janela.IsDisposed Then janela.BeginInvoke(New Action(Sub() janela.Close()))
        Next
    End Sub
End Class
