' frmManutencaoPosicaoMensal: the accounting month that is open (configuracoes 'ano_mes' of the
' accounting database, "Mês Aberto" in frmPrincipal) and the monthly balances. Closing the open
' month builds its saldo (each plan: R, F, S) and saldo_diario from the journal with modLocal's
' routines and opens the next month; reopening the last closed month drops its balances and makes
' it the open month again.
Imports ADODB
Imports Modulos.classPrincipal
Imports Modulos.classMySQL
Imports Modulos

Namespace Financeiro.NET
Partial Public Class frmManutencaoPosicaoMensal

    ''' <summary>
    ''' The open month as yyyyMM. It is read at Load and afterwards changed only by GravarMesAberto,
    ''' and both buttons check the month typed against it.
    ''' </summary>
    Private anoMesAberto As Integer = 0

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub frmManutencaoPosicaoMensal_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' A consultation profile can still see the open month and the balances, but it can neither
        ' close nor reopen a month.
        If usuario.perfil_menus = IdConsulta Then
            btFecharMes.Enabled = False
            btReabrirMes.Enabled = False
        End If
        ' Val turns a missing or non-numeric setting into 0, which MesAno shows as "00/0000".
        anoMesAberto = CInt(Val(GetConfig("ano_mes", "0", strBD_Contab, "")))
        txtMesAberto.Text = MesAno(anoMesAberto)
        ' The month field starts with the open month, so closing needs no typing.
        txtMesAno.Text = txtMesAberto.Text
        PreencherSaldos()
    End Sub

    ''' <summary>yyyyMM as MM/yyyy, e.g. 202612 gives "12/2026".</summary>
    Private Shared Function MesAno(anoMes As Integer) As String
        ' Mod 100 keeps the month and integer division keeps the year.
        Return Format(anoMes Mod 100, "00") & "/" & Format(anoMes \ 100, "0000")
    End Function

    ''' <summary>MM/yyyy as yyyyMM; 0 when the text is no month.</summary>
    Private Shared Function AnoMes(texto As String) As Integer
        Dim partes() As String = Trim(texto).Split("/"c)
        If partes.Length <> 2 OrElse Not IsNumeric(partes(0)) OrElse Not IsNumeric(partes(1)) Then Return 0
        Dim mes As Integer = CInt(partes(0)), ano As Integer = CInt(partes(1))
        ' Example: "3/2026" gives 202603, while "13/2026" and "05/1899" give 0.
        If mes < 1 OrElse mes > 12 OrElse ano < 1900 Then Return 0
        Return ano * 100 + mes
    End Function

    ''' <summary>
    ''' Goes through the first day of the month, so year boundaries work: 202612 with +1 gives
    ''' 202701, and 202601 with -1 gives 202512. anoMes must be a real month, because 0 makes the
    ''' Date constructor throw.
    ''' </summary>
    Private Shared Function Deslocar(anoMes As Integer, meses As Integer) As Integer
        Return CInt(Format(New Date(anoMes \ 100, anoMes Mod 100, 1).AddMonths(meses), "yyyyMM"))
    End Function

    Private Sub PreencherSaldos()
        Dim rs As New Recordset
        lvSaldos.Items.Clear()
        ' Gives one row per month and plan type, newest month first. contas counts the saldo rows
        ' of that group, and the sums are shown with the "Standard" format.
        If Consultar("select anomes, tipo, count(*) as contas, sum(debito) as debito, sum(credito) as credito from saldo group by anomes, tipo order by anomes desc, tipo", rs) Then
            While Not rs.EOF
                Dim item As ListViewItem = lvSaldos.Items.Add(MesAno(CInt(rs.Fields("anomes").Value)))
                item.SubItems.Add(rs.Fields("tipo").Value.ToString)
                item.SubItems.Add(rs.Fields("contas").Value.ToString)
                item.SubItems.Add(Format(rs.Fields("debito").Value, "Standard"))
                item.SubItems.Add(Format(rs.Fields("credito").Value, "Standard"))
                rs.MoveNext()
            End While
        End If
    End Sub

    ''' <summary>The month asked for in txtMesAno; 0 (with its message) when it is missing or no month.</summary>
    Private Function MesInformado() As Integer
        Dim campos() As Control = {txtMesAno}
        Dim sm As String = TestarCampos(campos)
        ' A non-empty message from TestarCampos means the field did not pass its check.
        If sm.Length > 0 Then
            MsgBox(sm, MsgBoxStyle.Exclamation, "Informação requerida")
            txtMesAno.Focus()
            Return 0
        End If
        Dim valor As Integer = AnoMes(txtMesAno.Text)
        If valor = 0 Then
            MsgBox("Digite o mês no formato MM/AAAA!", MsgBoxStyle.Exclamation)
            txtMesAno.Focus()
        End If
        Return valor
    End Function

    Private Function GravarMesAberto(valor As Integer) As Boolean
        ' The in-memory copies below change only after the update succeeds, so a failed write
        ' leaves the screen on the old month.
        If Not ExecutarParametros("update `" & strBD_Contab & "`.`configuracoes` set valor = ? where nome = 'ano_mes'", CStr(valor)) Then Return False
        anoMesAberto = valor
        ' intAnoMesAberto is the shared value that frmPagamento's delete compares dates against.
        intAnoMesAberto = valor
        txtMesAberto.Text = MesAno(valor)
        frmPrincipal.labelMesAbertoValor.Text = txtMesAberto.Text
        Return True
    End Function

    Private Sub btFecharMes_Click(sender As Object, e As EventArgs) Handles btFecharMes.Click
        Dim mes As Integer = MesInformado()
        If mes = 0 Then Exit Sub
        If mes <> anoMesAberto Then
            MsgBox("Só o mês aberto (" & MesAno(anoMesAberto) & ") pode ser fechado!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        If MsgBox("Confirma o fechamento do mês " & MesAno(mes) & "?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Posição Mensal") <> MsgBoxResult.Yes Then Exit Sub
        Cursor = Cursors.WaitCursor
        ' The daily balance comes first, then the monthly balance for each plan in the order R, F,
        ' S.
        Dim ok As Boolean = ProcessarSaldoDiario(mes, pgb)
        For Each tipo As String In {"R", "F", "S"}
            ProcessarSaldoMensal(mes, pgb, tipo)
        Next
        ' With AndAlso the next month is opened only when ok is still True. Example: closing
        ' 202612 makes 202701 the open month.
        ok = ok AndAlso GravarMesAberto(Deslocar(mes, 1))
        Cursor = Cursors.Default
        ' The list is refreshed before the result is checked, so it shows the saldo table either
        ' way.
        PreencherSaldos()
        If Not ok Then
            MsgBox("Não foi possível fechar o mês " & MesAno(mes) & ".", MsgBoxStyle.Critical, "Erro")
            Exit Sub
        End If
        GravaRastreamento("POSICAO MENSAL " & MesAno(mes) & " Foi Fechado")
        ' anoMesAberto has already been moved forward by GravarMesAberto, so this names the new
        ' open month.
        MsgBox("Mês " & MesAno(mes) & " fechado. Mês aberto: " & MesAno(anoMesAberto) & ".", MsgBoxStyle.Information, "Salvo.")
    End Sub

    Private Sub btReabrirMes_Click(sender As Object, e As EventArgs) Handles btReabrirMes.Click
        Dim mes As Integer = MesInformado()
        If mes = 0 Then Exit Sub
        ' Example: with 202701 open, only 202612 can be reopened.
        If mes <> Deslocar(anoMesAberto, -1) Then
            MsgBox("Só o último mês fechado (" & MesAno(Deslocar(anoMesAberto, -1)) & ") pode ser reaberto!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        If MsgBox("Confirma a reabertura do mês " & MesAno(mes) & "?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Posição Mensal") <> MsgBoxResult.Yes Then Exit Sub
        ' Both deletes and the settings update share one transaction, so a rollback keeps the
        ' balances and the stored open month together.
        Executar("START TRANSACTION")
        Dim ok As Boolean = ExecutarParametros("delete from saldo where anomes = ?", mes)
        ok = ok And ExecutarParametros("delete from saldo_diario where anomes = ?", mes)
        ' AndAlso skips the settings update once a delete has failed, and GravarMesAberto leaves
        ' anoMesAberto untouched when its own update fails.
        ok = ok AndAlso GravarMesAberto(mes)
        If Not ok Then
            Executar("ROLLBACK")
            MsgBox("Não foi possível reabrir o mês " & MesAno(mes) & ".", MsgBoxStyle.Critical, "Erro")
            Exit Sub
        End If
        Executar("COMMIT")
        PreencherSaldos()
        GravaRastreamento("POSICAO MENSAL " & MesAno(mes) & " Foi Reaberto")
        MsgBox("Mês " & MesAno(mes) & " reaberto.", MsgBoxStyle.Information, "Salvo.")
    End Sub

    Private Sub btFechar_Click(sender As Object, e As EventArgs) Handles btFechar.Click
        Close()
    End Sub

End Class
End Namespace
