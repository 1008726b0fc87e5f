Namespace My

    Partial Friend NotInheritable Class MySettings

        ''' <summary>
        ''' Mono writes a setting that still holds its default value as empty, so a later start would
        ''' read Type as "" (the keyboard layout) instead of "A00D100". Each value is set again before
        ''' saving so that it is written as it reads.
        ''' </summary>
        Private Sub MySettings_SettingsSaving(sender As Object, e As ComponentModel.CancelEventArgs) Handles Me.SettingsSaving
            For Each p As Configuration.SettingsProperty In Properties : Me(p.Name) = Me(p.Name) : Next
        End Sub
    End Class
End Namespace
