' AutoUpdate.modPrincipal: who asks for an update check (program, system, company, user).
Namespace AutoUpdate

    Public Module modPrincipal

        Public Enum TipoUpdate
            Normal = 0
        End Enum

        Public strAssemblyName As String = ""
        Public strNomeSistema As String = ""
        Public intIdEmpresa As Integer
        Public intIdUsuario As Integer

    End Module

End Namespace
