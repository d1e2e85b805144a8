Namespace My
    Partial Friend NotInheritable Class MySettings

        ' Mono's settings provider writes a setting that was not changed since the start as an empty
        ' value, so each setting is marked as changed before it is saved.
        Private Sub MySettings_SettingsSaving(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.SettingsSaving
            For Each Value As System.Configuration.SettingsPropertyValue In Me.PropertyValues
                Value.PropertyValue = Value.PropertyValue
            Next
        End Sub
    End Class
End Namespace
