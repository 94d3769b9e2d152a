Namespace My
    Partial Friend NotInheritable Class MySettings
        ''' <summary>
        ''' Sets every value anew before saving: Mono writes a value that still stands at its default as empty
        ''' into user.config, which would empty Server, SQLTimeOut and ReportMail on the next start.
        ''' </summary>
        Private Sub MySettings_SettingsSaving(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.SettingsSaving
            For Each value As System.Configuration.SettingsPropertyValue In PropertyValues
                Me(value.Name) = value.PropertyValue
            Next
        End Sub
    End Class
End Namespace
