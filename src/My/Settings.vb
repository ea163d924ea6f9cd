Namespace My

    ' Mono's settings provider keeps no earlier versions, and it saves a setting that was not read
    ' yet as empty (each setting is therefore set anew before saving); these two members keep the
    ' defaults there.
    Partial Friend NotInheritable Class MySettings

        ''' <summary>
        ''' Takes the settings of an earlier version. Under Mono there is none to take (its Upgrade
        ''' would only empty every setting).
        ''' </summary>
        Public Shadows Sub Upgrade()
            If Global.System.Type.GetType("Mono.Runtime") Is Nothing Then MyBase.Upgrade()
        End Sub

        Private Sub MySettings_SettingsSaving(sender As Object, e As Global.System.ComponentModel.CancelEventArgs) Handles Me.SettingsSaving
            For Each setting As Global.System.Configuration.SettingsProperty In Me.Properties
                Me(setting.Name) = Me(setting.Name)
            Next
        End Sub

    End Class

End Namespace
