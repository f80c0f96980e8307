Namespace My

    Partial Friend NotInheritable Class MySettings

        ''' <summary>
        ''' Replaces a setting's value for this run, also for a setting with application scope,
        ''' whose property has no setter; Save keeps the new value only for user scope.
        ''' </summary>
        Public Sub SetUserOverride(ByVal settingName As String, ByVal value As Object)
            Me(settingName) = value
        End Sub

        ''' <summary>
        ''' Mono's settings provider saves a value that was never set as empty text, which reads
        ''' back as an empty date, so each value is set to itself as it is loaded.
        ''' </summary>
        Private Sub MySettings_SettingsLoaded(sender As Object, e As Global.System.Configuration.SettingsLoadedEventArgs) Handles Me.SettingsLoaded
            For Each value As Global.System.Configuration.SettingsPropertyValue In Me.PropertyValues
                value.PropertyValue = value.PropertyValue
            Next
        End Sub
    End Class
End Namespace
