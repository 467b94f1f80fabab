''' <summary>
''' Drives the configuration and about dialogs from frmMain's menu. The configuration test saves a
''' new port and folder, checks both the ini files and frmMain's fields, reopens the dialog to see
''' the saved values, and then runs a one-address backup that must land in the new folder.
''' </summary>
Public Class DialogTests
    Inherits ProgramTest

    <Fact>
    Sub ConfigurationChangesPortAndFolderForTheNextBackup()
        ' Starting from 22 rather than 2222 shows that the dialog's first value is the one read at
        ' start.
        File.WriteAllText(Path.Combine(Config, "sshport.ini"), "22")
        Dim other = Path.Combine(Backups, "other")
        WithProgram(
            Sub(main)
                main.ConfiguraciónToolStripMenuItem.PerformClick()
                Dim dialog = My.Forms.frmConfig
                Pump()
                Assert.True(dialog.Visible)
                Assert.Equal("22", dialog.TextBox1.Text)
                dialog.TextBox1.Text = "2222"
                dialog.Button1.PerformClick()
                dialog.TextBox2.Text = other
                dialog.Button2.PerformClick()
                Assert.Equal("2222", File.ReadAllText(Path.Combine(Config, "sshport.ini")))
                Assert.Equal(other, File.ReadAllText(Path.Combine(Config, "scp_path.ini")))
                Assert.Equal("2222", main.PortSSH)
                Assert.Equal(other, main.DirSCP)

                ' opened again after it was closed, it shows the values in force
                dialog.Close()
                Pump()
                main.ConfiguraciónToolStripMenuItem.PerformClick()
                Pump()
                Assert.Equal("2222", My.Forms.frmConfig.TextBox1.Text)
                Assert.Equal(other, My.Forms.frmConfig.TextBox2.Text)

                ' The backup succeeds only on port 2222, so a Copiado row shows the saved port was
                ' used, and the single file under the new folder shows the folder was.
                SetRange(main, "1", "1")
                main.Button1.PerformClick()
                Assert.True(WaitFor(Function() main.Button1.Enabled))
                Assert.Equal("Copiado", main.ListView1.Items(0).SubItems(1).Text)
                Assert.Single(Directory.GetFiles(Path.Combine(other, "ubntbackups"), "*.unf", SearchOption.AllDirectories))
            End Sub)
    End Sub

    <Fact>
    Sub AboutShowsTheVersion()
        WithProgram(
            Sub(main)
                main.AcercaDeToolStripMenuItem.PerformClick()
                Pump()
                Dim about = My.Forms.frmAbout
                Assert.True(about.Visible)
                Assert.Contains(Application.ProductVersion, about.Label1.Text)
                about.Button1.PerformClick()
                Pump()
                Assert.False(about.Visible)
            End Sub)
    End Sub
End Class
