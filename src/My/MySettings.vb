Namespace My
    ''' <summary>
    ''' Mono's settings provider writes a setting that still holds its default as empty text, so
    ''' every value is set to itself before a save, which makes the provider write the value.
    ''' </summary>
    Partial Friend NotInheritable Class MySettings
        Private Sub MySettings_SettingsSaving(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.SettingsSaving
            For Each Value As System.Configuration.SettingsPropertyValue In PropertyValues
                Value.PropertyValue = Value.PropertyValue
            Next
        End Sub
    End Class
End Namespace
