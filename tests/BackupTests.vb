' Needs the device stand-in (stubs/device-standin) on 127.0.0.1 and 127.0.0.2, port 2222.
Public Class BackupTests
    Inherits ProgramTest

    ''' <summary>
    ''' Flattens the list into "address status" strings, one per row in list order, so a whole run
    ''' is compared in one assertion.
    ''' </summary>
    Private Shared Function Rows(ByVal main As frmMain) As String()
        Return main.ListView1.Items.Cast(Of ListViewItem)().Select(Function(i) i.Text & " " & i.SubItems(1).Text).ToArray()
    End Function

    <Fact>
    Sub BackupOfARangeCopiesEachDeviceAndMarksFailures()
        WithProgram(
            Sub(main)
                SetRange(main, "1", "3")
                ' the list and the progress bar are changed on the window's own thread only
                Dim fromWorker = False
                ' InvokeRequired is true only when read off the window's thread, so ORing it in at
                ' every repaint records whether any update came from the worker.
                AddHandler main.ListView1.Invalidated, Sub() fromWorker = fromWorker Or main.InvokeRequired
                AddHandler main.ProgressBar1.ProgressBar.Invalidated, Sub() fromWorker = fromWorker Or main.InvokeRequired
                main.Button1.PerformClick()
                ' Read straight after the click: the button is disabled at once and only
                ' re-enabled when the run ends, which the wait below relies on.
                Assert.False(main.Button1.Enabled)
                Assert.True(WaitFor(Function() main.Button1.Enabled))
                ' One row per address of the range, in order; nothing listens on the third
                ' address, so only it fails.
                Assert.Equal({"127.0.0.1 Copiado", "127.0.0.2 Copiado", "127.0.0.3 Error SSH"}, Rows(main))
                Assert.Equal(Color.Red, main.ListView1.Items(2).BackColor)
                Assert.NotEqual(Color.Red, main.ListView1.Items(0).BackColor)
                Assert.Equal(3, main.ProgressBar1.Value)
                Assert.False(fromWorker)
                Assert.StartsWith("Terminado", main.NotifyIcon1.BalloonTipText)
                ' Copies go under the configured folder, in ubntbackups and a folder named by
                ' today's date as yyyyMMdd; only the two hosts that answered leave a file.
                Dim copies = Directory.GetFiles(Path.Combine(Backups, "ubntbackups", Date.Today.ToString("yyyyMMdd")))
                Assert.Equal(2, copies.Length)
                For Each copy In copies
                    ' Each name is the address, an 8-digit date and a 6-digit time, with the .unf
                    ' extension.
                    Assert.Matches("127\.0\.0\.[12]-\d{8}-\d{6}\.unf$", copy)
                    ' The server runs on this machine, so the device file it serves is read here
                    ' from the same path.
                    Assert.Equal(File.ReadAllText("/home/ubnt/system.cfg"), File.ReadAllText(copy))
                Next
            End Sub)
    End Sub

    <Fact>
    Sub WrongPasswordIsAnSshError()
        WithProgram(
            Sub(main)
                SetRange(main, "1", "1")
                main.txtPass.Text = "wrong"
                main.Button1.PerformClick()
                Assert.True(WaitFor(Function() main.Button1.Enabled))
                Assert.Equal({"127.0.0.1 Error SSH"}, Rows(main))
                ' A refused login leaves no partial .unf file anywhere under the backup folder.
                Assert.False(Directory.EnumerateFiles(Backups, "*.unf", SearchOption.AllDirectories).Any())
            End Sub)
    End Sub

    <Fact>
    Sub EmptyUserShowsTheMessageAndStartsNothing()
        WithProgram(
            Sub(main)
                SetRange(main, "1", "1")
                main.txtUser.Text = ""
                Dim shown As String = Nothing
                ' The click below blocks inside the modal box, so a timer polling every 200 ms
                ' runs in its loop, keeps its title and closes it.
                Dim closer As New Timer With {.Interval = 200}
                AddHandler closer.Tick,
                    Sub()
                        ' the message box is modal: close it as a user would
                        Dim box = Form.ActiveForm
                        If box IsNot Nothing AndAlso box IsNot main Then
                            closer.Stop()
                            shown = box.Text
                            box.Close()
                        End If
                    End Sub
                closer.Start()
                main.Button1.PerformClick()
                closer.Stop()
                Assert.Equal("Ubiquiti-Backup", shown)
                Assert.True(main.Button1.Enabled)
                Assert.False(main.Hilo.IsBusy)
                Assert.Empty(main.ListView1.Items)
            End Sub)
    End Sub

    <Fact>
    Sub CancelStopsTheRunAndGivesBackTheInputs()
        WithProgram(
            Sub(main)
                ' 254 addresses keep the run going long enough for Cancel to land mid-way.
                SetRange(main, "1", "254")
                main.Button1.PerformClick()
                Assert.False(main.ip_ini4.Enabled)
                Assert.True(WaitFor(Function() main.ListView1.Items.Count > 0))
                main.Button2.PerformClick()
                Assert.True(WaitFor(Function() main.Button1.Enabled))
                ' Cancel stopped the run after at least one address and before the last.
                Assert.InRange(main.ListView1.Items.Count, 1, 253)
                Assert.True(main.ip_ini4.Enabled AndAlso main.txtUser.Enabled AndAlso main.txtPass.Enabled)
                Assert.False(main.Button2.Enabled)
                Assert.Equal("Cancelado", main.NotifyIcon1.BalloonTipText)
            End Sub)
    End Sub
End Class
