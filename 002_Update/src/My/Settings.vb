Namespace My

    Partial Friend NotInheritable Class MySettings

        ' Mono saves a setting still at its default (read or not) as an empty value, which reads back
        ' as "" on the next start; the default is written instead.
        Private Sub MySettings_SettingsSaving(sender As Object, e As ComponentModel.CancelEventArgs) Handles Me.SettingsSaving
            For Each value As Configuration.SettingsPropertyValue In PropertyValues
                Dim current = value.PropertyValue
                If value.UsingDefaultValue Then value.SerializedValue = value.Property.DefaultValue
            Next
        End Sub

    End Class

End Namespace
