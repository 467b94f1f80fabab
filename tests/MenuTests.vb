''' <summary>
''' Clicks frmMain's menu items and checks the window, the settings files and the programs the items
''' start. For the last kind, a test writes small shell scripts named as those programs into a
''' folder placed first on PATH; each appends its arguments to a log, and the test waits for the log
''' to appear. The constructor and Dispose set and restore PATH around every test.
''' </summary>
Public Class MenuTests
    Inherits ProgramTest

    Implements IDisposable

    ' Stand-ins that a test writes for the programs the menu items hand over to, first on PATH
    Private ReadOnly Tools As String = Path.Combine(Backups, "bin")
    Private ReadOnly SearchPath As String = Environment.GetEnvironmentVariable("PATH")

    Sub New()
        ' A colon joins the folders, as on Unix, where these shell scripts run; xUnit builds a new
        ' instance per test, so each test gets the prefix.
        Environment.SetEnvironmentVariable("PATH", Tools & ":" & SearchPath)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Restored after every test so the changed PATH reaches no other test class.
        Environment.SetEnvironmentVariable("PATH", SearchPath)
    End Sub

    <Fact>
    Sub LanguageItemsRelabelSaveAndAreRestored()
        WithProgram(
            Sub(main)
                ' Each tuple holds a menu item, the value it must save to language.ini, and the
                ' texts Label4 and Button2 must then show; English is saved as 2, the rest by
                ' name.
                For Each language In {
                        Tuple.Create(main.EnglishToolStripMenuItem, "2", "Range One", "Cancel"),
                        Tuple.Create(main.PortuguêsToolStripMenuItem, "portuguese", "Intervalo 1", "Cancelar"),
                        Tuple.Create(main.FrançaisToolStripMenuItem, "french", "Gamme Une", "Annuler"),
                        Tuple.Create(main.DeutschToolStripMenuItem, "german", "Bereich Eins", "Abbrechen"),
                        Tuple.Create(main.EspañolToolStripMenuItem, "spanish", "Rango Inicial Uno", "Cancelar"),
                        Tuple.Create(main.ItalianoToolStripMenuItem, "italian", "Uno di media", "Cancella")}
                    language.Item1.PerformClick()
                    Assert.Equal(language.Item2, File.ReadAllText(Path.Combine(Config, "language.ini")))
                    Assert.Equal(language.Item3, main.Label4.Text)
                    Assert.Equal(language.Item4, main.Button2.Text)
                    ' Exactly one language item stays checked after each click.
                    Assert.Equal(1, main.LenguajeToolStripMenuItem.DropDownItems.Cast(Of ToolStripMenuItem)().Count(Function(i) i.Checked))
                    Assert.True(language.Item1.Checked)
                Next
            End Sub)
        ' A second start reads language.ini back, so the last choice, Italian, is in force.
        WithProgram(
            Sub(main)
                Assert.Equal("Uno di media", main.Label4.Text)
                Assert.True(main.ItalianoToolStripMenuItem.Checked)
            End Sub)
    End Sub

    <Fact>
    Sub PasswordAndGridToggle()
        WithProgram(
            Sub(main)
                main.ContraseñaToolStripMenuItem.PerformClick()
                ' Checked means the password is shown in clear.
                Assert.False(main.txtPass.UseSystemPasswordChar)
                Assert.True(main.ContraseñaToolStripMenuItem.Checked)
                main.ContraseñaToolStripMenuItem.PerformClick()
                Assert.True(main.txtPass.UseSystemPasswordChar)
                Assert.False(main.ContraseñaToolStripMenuItem.Checked)

                main.GrillaToolStripMenuItem.PerformClick()
                ' Grid lines start on: the first click turns them off and unchecks the item.
                Assert.False(main.ListView1.GridLines)
                Assert.False(main.GrillaToolStripMenuItem.Checked)
                main.GrillaToolStripMenuItem.PerformClick()
                Assert.True(main.ListView1.GridLines)
            End Sub)
    End Sub

    <Fact>
    Sub DeleteSelectedRowAndClearList()
        WithProgram(
            Sub(main)
                For Each ip In {"127.0.0.1", "127.0.0.2", "127.0.0.3"}
                    main.ListView1.Items.Add(ip).SubItems.Add("Copiado")
                Next
                ' Only the selected row goes; the others keep their order.
                main.ListView1.Items(1).Selected = True
                main.EliminarToolStripMenuItem.PerformClick()
                Assert.Equal({"127.0.0.1", "127.0.0.3"}, main.ListView1.Items.Cast(Of ListViewItem)().Select(Function(i) i.Text))
                main.LimpiarToolStripMenuItem.PerformClick()
                Assert.Empty(main.ListView1.Items)
            End Sub)
    End Sub

    <Fact>
    Sub OctetsMirrorAndTakeOnlyDigits()
        WithProgram(
            Sub(main)
                Dim starts = {main.ip_ini1, main.ip_ini2, main.ip_ini3}
                Dim ends = {main.ip_end1, main.ip_end2, main.ip_end3}
                ' The first three octets mirror both ways: 10 typed in the first start box appears
                ' in the first end box, and 20 typed there goes back to the start box.
                For i = 0 To 2
                    starts(i).Text = CStr(10 + i)
                    Assert.Equal(CStr(10 + i), ends(i).Text)
                    ends(i).Text = CStr(20 + i)
                    Assert.Equal(CStr(20 + i), starts(i).Text)
                Next
                ' OnKeyPress is protected, so it is called through reflection to raise KeyPress as
                ' a keystroke would and let the box's handler set Handled.
                Dim onKeyPress = GetType(Control).GetMethod("OnKeyPress", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                For Each octet In starts.Concat(ends).Concat({main.ip_ini4, main.ip_end4})
                    For Each key In {"a"c, "."c, "7"c, ChrW(8)}
                        Dim press As New KeyPressEventArgs(key)
                        onKeyPress.Invoke(octet, {press})
                        ' Handled true means the key is dropped: letters and dots are, digits and
                        ' backspace (character 8) pass, in all eight boxes.
                        Assert.Equal(Not (Char.IsDigit(key) OrElse key = ChrW(8)), press.Handled)
                    Next
                Next
            End Sub)
    End Sub

    <Fact>
    Sub MinimisingHidesIntoTheTrayAndDoubleClickBringsBack()
        WithProgram(
            Sub(main)
                main.WindowState = FormWindowState.Minimized
                Pump()
                ' Minimising takes the window off the taskbar and shows the tray icon instead.
                Assert.False(main.ShowInTaskbar)
                Assert.True(main.NotifyIcon1.Visible)
                ' NotifyIcon has no public way to raise DoubleClick, so its protected
                ' OnDoubleClick is invoked.
                GetType(NotifyIcon).GetMethod("OnDoubleClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(main.NotifyIcon1, {EventArgs.Empty})
                Pump()
                Assert.Equal(FormWindowState.Normal, main.WindowState)
                Assert.True(main.ShowInTaskbar)
                Assert.False(main.NotifyIcon1.Visible)
            End Sub)
    End Sub

    <Fact>
    Sub SalirClosesTheWindow()
        WithProgram(
            Sub(main)
                Assert.True(WaitFor(Function() Form.ActiveForm Is main, 5))
                main.SalirToolStripMenuItem.PerformClick()
                Pump()
                Assert.True(main.IsDisposed)
            End Sub)
    End Sub

    <Fact>
    Sub FolderPingAndTracertAreHandedToExplorerAndCmd()
        ' Recorder returns the log's path, which exists only once the script has run.
        Dim explorer = Recorder(Path.Combine(Tools, "explorer.exe"))
        Dim cmd = Recorder(Path.Combine(Tools, "CMD"))
        WithProgram(
            Sub(main)
                main.CarpetaHTMLToolStripMenuItem.PerformClick()
                Assert.True(WaitFor(Function() File.Exists(explorer), 10))
                ' The folder item opens the configured backup folder, here the test's own.
                Assert.Equal(Backups, File.ReadAllText(explorer).Trim())

                main.ListView1.Items.Add("127.0.0.1").Selected = True
                main.PingToolStripMenuItem.PerformClick()
                Assert.True(WaitFor(Function() File.Exists(cmd), 10))
                main.TracertToolStripMenuItem.PerformClick()
                ' Ping and tracert each add one line, so two lines mean both ran, each as cmd /k
                ' with the selected row's address.
                Assert.True(WaitFor(Function() File.ReadAllLines(cmd).Length = 2, 10))
                Assert.Equal({"/k ping 127.0.0.1", "/k tracert 127.0.0.1"}, File.ReadAllLines(cmd))
            End Sub)
    End Sub

    <Fact>
    Sub BrowserItemsHandOverTheirAddresses()
        ' Mono looks a whole address up as a program on PATH first: a recorder there stands for the browser
        Dim issues = Recorder(Path.Combine(Tools, "https:/repo.example/Ubiquiti-Backup/issues"))
        Dim release = Recorder(Path.Combine(Tools, "https:/repo.example/Ubiquiti-Backup/releases/tag/v1.3.0.0"))
        ' On a Unix path the two slashes after the scheme count as one separator, so these names
        ' are written with a single slash.
        Dim device = Recorder(Path.Combine(Tools, "http:/127.0.0.1"))
        WithProgram(
            Sub(main)
                main.ReportarBugToolStripMenuItem.PerformClick()
                main.ListView1.Items.Add("127.0.0.1").Selected = True
                main.WebToolStripMenuItem.PerformClick()
                Assert.True(WaitFor(Function() File.Exists(issues) AndAlso File.Exists(device), 10))

                Assert.True(WaitFor(Function() Form.ActiveForm Is main, 5))
                main.CheckForUpdatesToolStripMenuItem.PerformClick()
                Assert.True(WaitFor(Function() File.Exists(release), 10))
                ' Checking for updates hands over the release page and also closes the main
                ' window.
                Assert.True(main.IsDisposed)
            End Sub)
    End Sub
End Class
