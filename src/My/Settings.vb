Namespace My

    Partial Friend NotInheritable Class MySettings

        ' Every setting is set to its own value before a save, so a settings provider that writes
        ' only changed values properly (Mono's) does not write the defaults back empty.
        Private Sub MySettings_SettingsSaving(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.SettingsSaving
            For Each prop As System.Configuration.SettingsProperty In Me.Properties
                Me(prop.Name) = Me(prop.Name)
            Next
        End Sub

    End Class

End Namespace
