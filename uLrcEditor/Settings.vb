Namespace My

    Partial Friend NotInheritable Class MySettings

        ' Mono saves a setting that still holds its default value as an empty value, so each value
        ' is given back to its setting before saving, which makes it saved as it is.
        Private Sub MySettings_SettingsSaving(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.SettingsSaving
            For Each value As Global.System.Configuration.SettingsPropertyValue In PropertyValues
                value.PropertyValue = value.PropertyValue
            Next
        End Sub

    End Class

End Namespace
