Namespace My

    Partial Friend NotInheritable Class MySettings

        ' Mono's settings provider saves a setting that was read but never set as an empty value,
        ' which the next start then reads in place of the default. Setting every loaded value
        ' again before a save makes the provider write them all.
        Private Sub MySettings_SettingsSaving(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.SettingsSaving
            For Each value As System.Configuration.SettingsPropertyValue In PropertyValues
                value.PropertyValue = value.PropertyValue
            Next
        End Sub

    End Class

End Namespace
