Namespace My

    Partial Friend NotInheritable Class MySettings

        ''' <summary>
        ''' Mono's Save writes a String setting that still holds its default as an empty value.
        ''' Assigning each setting its own value first makes Save write the value itself.
        ''' </summary>
        Private Sub MySettings_SettingsSaving(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.SettingsSaving
            For Each SettingProperty As System.Configuration.SettingsProperty In Me.Properties
                Me(SettingProperty.Name) = Me(SettingProperty.Name)
            Next
        End Sub

    End Class

End Namespace
