''' <summary>
''' Edits the SSH port and the backup folder: on load it shows frmMain's current PortSSH and DirSCP,
''' and each button writes its box's text unchecked over its own file under config, then sets the
''' matching frmMain field at once.
''' </summary>
Public Class frmConfig
    Private Sub frmConfig_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Valores en uso
        TextBox1.Text = frmMain.PortSSH
        TextBox2.Text = frmMain.DirSCP
    End Sub

    Private Sub GuardarPuerto(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button1.Click
        My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\config\sshport.ini", TextBox1.Text, False)
        frmMain.PortSSH = TextBox1.Text
    End Sub

    Private Sub GuardarCarpeta(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button2.Click
        My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\config\scp_path.ini", TextBox2.Text, False)
        frmMain.DirSCP = TextBox2.Text
    End Sub
End Class
