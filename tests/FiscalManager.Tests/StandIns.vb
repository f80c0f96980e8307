Imports System.IO
Imports System.Threading
Imports Fiscal_Manager

' The forms share one display and one serial line: the tests run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Points the program at the stand-ins that stubs/run starts: the SQL Server stand-in named in
''' FISCAL_SQL_SERVER, and a scale on /dev/ttyACM0 started here with the options a test needs.
''' </summary>
Module StandIns
    ReadOnly root As String = Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "..", "..", "..", ".."))

    ''' <summary>Starts the program's database as FormMain_Load does, on a new database.</summary>
    Function NewDatabase() As DatabaseManagement
        Dim settings = Global.Fiscal_Manager.My.MySettings.Default
        settings.SetUserOverride("DatabaseServer", Environment.GetEnvironmentVariable("FISCAL_SQL_SERVER"))
        settings.SetUserOverride("DatabaseName", "Test" & Guid.NewGuid().ToString("N"))
        settings.SetUserOverride("DatabaseUser", "test")
        settings.SetUserOverride("DatabasePassword", "test")
        Dim database As New DatabaseManagement
        database.InitializeDatabase()
        Return database
    End Function

    ''' <summary>Starts the scale stand-in on /dev/ttyACM0 with a memory of these lines.</summary>
    Function StartScale(options As String, ParamArray weighings As String()) As Process
        Dim memory = Path.GetTempFileName()
        File.WriteAllLines(memory, weighings)
        Dim scale = Process.Start(New ProcessStartInfo("socat", "pty,link=/dev/ttyACM0,raw,echo=0 EXEC:""dotnet " &
            Path.Combine(root, "stubs/Scale/bin/Release/net10.0/Scale.dll") & " " & (memory & " " & options).Trim() & """") With {.UseShellExecute = False})
        WaitUntil(Function() File.Exists("/dev/ttyACM0"), 10)
        Return scale
    End Function

    ''' <summary>Closes what a test leaves open: FormMain closes its port and opens the list.</summary>
    Sub CloseForms()
        For Each form In Application.OpenForms.OfType(Of FormMain).ToList()
            form.Close()
        Next
        For Each form In Application.OpenForms.Cast(Of Form).ToList()
            form.Dispose()
        Next
    End Sub

    Sub StopScale(scale As Process)
        CloseForms()
        ' socat removes the link when it is asked to end, not when it is killed.
        Process.Start("kill", scale.Id.ToString()).WaitForExit()
        scale.WaitForExit()
        WaitUntil(Function() Not File.Exists("/dev/ttyACM0"), 10)
    End Sub

    ''' <summary>Runs the message loop until the condition holds; fails after the seconds given.</summary>
    Sub WaitUntil(condition As Func(Of Boolean), seconds As Integer)
        Dim limit = Now.AddSeconds(seconds)
        Do Until condition()
            If Now > limit Then Throw New TimeoutException("condition not met in " & seconds & " s")
            Application.DoEvents()
            Thread.Sleep(20)
        Loop
    End Sub
End Module
