Namespace My
    Partial Friend NotInheritable Class MySettings
        ''' <summary>
        ''' Mono's Save writes a setting still at its default value as empty text, which is what is
        ''' read back afterwards; giving each setting its own value first makes Save write it.
        ''' </summary>
        Private Sub MySettings_SettingsSaving(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.SettingsSaving
            For Each v As System.Configuration.SettingsPropertyValue In PropertyValues
                v.PropertyValue = v.PropertyValue
            Next
        End Sub
    End Class
End Namespace
