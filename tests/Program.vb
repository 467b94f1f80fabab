' Starts and drives the program's own forms as a user would, all on the test's own thread.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public MustInherit Class ProgramTest
    Protected ReadOnly Config As String = Path.Combine(Application.StartupPath, "config")
    Protected ReadOnly Backups As String = Path.Combine(Path.GetTempPath(), "ubnt-tests-" & Guid.NewGuid().ToString("N"))

    Sub New()
        ' the program is started from its own folder, with the backups in a folder of the test's
        Environment.CurrentDirectory = Application.StartupPath
        Directory.CreateDirectory(Backups)
        File.WriteAllText(Path.Combine(Config, "language.ini"), "spanish")
        File.WriteAllText(Path.Combine(Config, "sshport.ini"), "2222")
        File.WriteAllText(Path.Combine(Config, "scp_path.ini"), Backups)
    End Sub

    ' Opens the main window as My.Application does, runs the body, then closes every window it left open
    Protected Sub WithProgram(ByVal body As Action(Of frmMain))
        Dim main = My.Forms.frmMain
        Try
            main.Show()
            Pump()
            body(main)
        Finally
            For Each f In Application.OpenForms.Cast(Of Form)().ToArray()
                f.Dispose()
            Next
            main.Dispose()
            ' Mono finalizes a NotifyIcon that has shown a balloon even after Dispose, and that crashes the runner at exit
            GC.SuppressFinalize(main.NotifyIcon1)
            Pump()
        End Try
    End Sub

    ' The address range 127.0.0.first to 127.0.0.last, on the device stand-in
    Protected Shared Sub SetRange(ByVal main As frmMain, ByVal first As String, ByVal last As String)
        main.ip_ini1.Text = "127"
        main.ip_ini2.Text = "0"
        main.ip_ini3.Text = "0"
        main.ip_ini4.Text = first
        main.ip_end4.Text = last
    End Sub

    Protected Shared Sub Pump(Optional ByVal ms As Integer = 100)
        Dim until = Date.Now.AddMilliseconds(ms)
        Do
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop While Date.Now < until
    End Sub

    Protected Shared Function WaitFor(ByVal done As Func(Of Boolean), Optional ByVal seconds As Integer = 30) As Boolean
        Dim until = Date.Now.AddSeconds(seconds)
        Do Until done() OrElse Date.Now > until
            Pump(50)
        Loop
        Return done()
    End Function

    ' An executable at this path that writes its name and arguments to the returned log
    Protected Shared Function Recorder(ByVal program As String) As String
        Dim log = program & ".log"
        Directory.CreateDirectory(Path.GetDirectoryName(program))
        File.WriteAllText(program, "#!/bin/sh" & vbLf & "echo ""$*"" >> '" & log & "'" & vbLf)
        Process.Start("chmod", "+x """ & program & """").WaitForExit()
        Return log
    End Function
End Class
