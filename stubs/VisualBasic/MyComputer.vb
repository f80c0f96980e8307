' Stand-in for one member of Mono's Visual Basic runtime: My.Computer.FileSystem.DeleteFile(file,
' UIOption, RecycleOption), which throws DirectoryNotFoundException for a file under Mono. The
' project builds this file in off Windows only; it shadows My.Computer.FileSystem with the members
' the program calls, and each of them hands on to the runtime's own code.
Namespace My

    Partial Friend Class MyComputer

        Public Shadows ReadOnly Property FileSystem As New FileSystemStandIn(MyBase.FileSystem)
    End Class

    Friend Class FileSystemStandIn
        Private ReadOnly runtime As Global.Microsoft.VisualBasic.MyServices.FileSystemProxy

        Public Sub New(runtime As Global.Microsoft.VisualBasic.MyServices.FileSystemProxy)
            Me.runtime = runtime
        End Sub

        Public ReadOnly Property SpecialDirectories As Global.Microsoft.VisualBasic.MyServices.SpecialDirectoriesProxy
            Get
                Return runtime.SpecialDirectories
            End Get
        End Property

        Public Function FileExists(file As String) As Boolean
            Return runtime.FileExists(file)
        End Function

        ''' <summary>The shared FileIO.FileSystem.DeleteFile of the same runtime deletes files right.</summary>
        Public Sub DeleteFile(file As String, showUI As FileIO.UIOption, recycle As FileIO.RecycleOption)
            FileIO.FileSystem.DeleteFile(file, showUI, recycle)
        End Sub
    End Class
End Namespace
