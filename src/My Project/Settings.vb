Namespace My

    Partial Friend NotInheritable Class MySettings

        ''' <summary>
        ''' Under Mono a setting that still holds its default is saved as an empty value, so after
        ''' the first Save the next start reads Language as "" instead of "DE". Each default is
        ''' assigned explicitly before saving, which makes it be written with its value.
        ''' </summary>
        Private Sub MySettings_SettingsSaving(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.SettingsSaving
            For Each value As Global.System.Configuration.SettingsPropertyValue In Me.PropertyValues
                ' Reading PropertyValue first loads the value, so UsingDefaultValue is known.
                Dim current As Object = value.PropertyValue
                If value.UsingDefaultValue Then
                    Me(value.Name) = current
                End If
            Next
        End Sub
    End Class
End Namespace
