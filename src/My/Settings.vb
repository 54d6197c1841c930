Namespace My

    Partial Friend NotInheritable Class MySettings

        ''' <summary>
        ''' Mono saves a user setting that still holds its default as an empty value, and a string
        ''' setting reads that back as "": APILang then goes back to its default.
        ''' </summary>
        Private Sub MySettings_SettingsLoaded(sender As Object, e As Configuration.SettingsLoadedEventArgs) Handles Me.SettingsLoaded
            If String.IsNullOrEmpty(APILang) Then APILang = CStr(Properties("APILang").DefaultValue)
        End Sub

    End Class

End Namespace
