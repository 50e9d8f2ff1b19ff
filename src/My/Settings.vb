Namespace My

    Partial Friend NotInheritable Class MySettings

        ' Mono's settings provider saves a setting still at its default as an empty value, which the
        ' next start reads back: each value is set once more before saving, so it is saved as it is.
        Private Sub MySettings_SettingsSaving(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.SettingsSaving
            For Each setting As System.Configuration.SettingsProperty In Me.Properties
                Me(setting.Name) = Me(setting.Name)
            Next
        End Sub
    End Class
End Namespace
