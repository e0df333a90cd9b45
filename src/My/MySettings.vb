' The program's own part of My.MySettings (the settings themselves are in MySettings.Designer.vb).
Namespace My

    Partial Friend NotInheritable Class MySettings

        ''' <summary>
        ''' Mono's settings provider writes a user setting that this run has not set as an empty
        ''' value, so a save (frmMySqlConfig, or the save on exit) would empty the connection. Each
        ''' user setting is set to its own value first, so every one is written as it is.
        ''' </summary>
        Private Sub MySettings_SettingsSaving(sender As Object, e As Global.System.ComponentModel.CancelEventArgs) Handles Me.SettingsSaving
            For Each propriedade As Global.System.Configuration.SettingsProperty In Me.Properties
                If propriedade.Attributes.Contains(GetType(Global.System.Configuration.UserScopedSettingAttribute)) Then
                    Me(propriedade.Name) = Me(propriedade.Name)
                End If
            Next
        End Sub

    End Class

End Namespace
