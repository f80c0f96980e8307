Namespace My

    Partial Friend NotInheritable Class MySettings

        ''' <summary>
        ''' Replaces a setting's value for this run, also for a setting with application scope,
        ''' whose property has no setter; Save keeps the new value only for user scope.
        ''' </summary>
        Public Sub SetUserOverride(ByVal settingName As String, ByVal value As Object)
            Me(settingName) = value
        End Sub
    End Class
End Namespace
