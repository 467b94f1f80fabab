''' <summary>
''' Checks what the main window does as it starts: it reads the language, port and folder files
''' under config into its menu, its fields and the configuration dialog, writes a missing file with
''' a default, and offers Exit on the tray icon's menu.
''' </summary>
Public Class StartTests
    Inherits ProgramTest

    <Fact>
    Sub StartRestoresSavedSettings()
        ' English is saved as 2, so this start must show English texts and leave the file as it
        ' was.
        File.WriteAllText(Path.Combine(Config, "language.ini"), "2")
        WithProgram(
            Sub(main)
                Assert.True(main.Visible)
                Assert.Equal("Range One", main.Label4.Text)
                Assert.True(main.EnglishToolStripMenuItem.Checked)
                Assert.Equal("2", File.ReadAllText(Path.Combine(Config, "language.ini")))
                Assert.Equal("2222", main.PortSSH)
                Assert.Equal(Backups, main.DirSCP)
                ' My.Forms creates the configuration dialog on first use here, and it loads the
                ' values frmMain read at start.
                Assert.Equal("2222", My.Forms.frmConfig.TextBox1.Text)
                Assert.Equal(Backups, My.Forms.frmConfig.TextBox2.Text)
                Assert.Equal("Monitor-Backups", main.NotifyIcon1.BalloonTipText)
                Assert.Equal("1.2.0.0", FileVersionInfo.GetVersionInfo(GetType(frmMain).Assembly.Location).ProductVersion)
            End Sub)
    End Sub

    <Fact>
    Sub MissingSettingsAreWrittenWithDefaults()
        ' With these two files gone the defaults are Spanish and the program's own folder;
        ' sshport.ini stays in place.
        File.Delete(Path.Combine(Config, "language.ini"))
        File.Delete(Path.Combine(Config, "scp_path.ini"))
        WithProgram(
            Sub(main)
                Assert.Equal("spanish", File.ReadAllText(Path.Combine(Config, "language.ini")))
                Assert.True(main.EspañolToolStripMenuItem.Checked)
                Assert.Equal(Application.StartupPath, File.ReadAllText(Path.Combine(Config, "scp_path.ini")))
                Assert.Equal(Application.StartupPath, main.DirSCP)
            End Sub)
    End Sub

    <Fact>
    Sub TrayMenuExitClosesTheWindow()
        WithProgram(
            Sub(main)
                Assert.Equal("Exit", main.NotifyIcon1.ContextMenu.MenuItems(0).Text)
                main.NotifyIcon1.ContextMenu.MenuItems(0).PerformClick()
                Pump()
                Assert.True(main.IsDisposed)
            End Sub)
    End Sub
End Class
