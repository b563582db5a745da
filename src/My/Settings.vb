Namespace My

    Partial Friend NotInheritable Class MySettings

        ' Mono's settings provider saves a setting still at its default value as an empty one, so
        ' the hotkey's key would come back empty; giving each its own value saves it as it is.
        Private Sub MySettings_SettingsSaving(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.SettingsSaving
            For Each value As System.Configuration.SettingsPropertyValue In PropertyValues
                value.PropertyValue = value.PropertyValue
            Next
        End Sub
    End Class
End Namespace
