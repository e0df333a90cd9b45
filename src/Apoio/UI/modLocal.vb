' Apoio.UI.modLocal: state of the shared UI library (the running system's name).
Namespace Apoio.UI

    Public Module modLocal
        Public strNomeSistema As String = ""
    End Module

End Namespace
