Imports System.IO
Imports System.Threading
Imports WinSCP
Imports System.Net.NetworkInformation

Public Class frmMain
    ''' <summary>
    ''' Form-wide strings shared across handlers and the worker. PortSSH holds the port text read
    ''' from sshport.ini and is parsed only when UBNT_BACKUP builds a session. DirSCP is the local
    ''' root under which dated backup folders are created, and it is the folder the backups-folder
    ''' menu opens. host is rebuilt from the four start boxes on each Backup click.
    ''' </summary>
    Public sig, mode, host, concha, PortSSH, DirSCP As String
    ''' <summary>
    ''' Startup restores three settings from text files in the config folder under the application's
    ''' start path, in a fixed order: language, then SSH port, then local backup root. Any missing
    ''' file is recreated with a default (Spanish, "22", the start path), so later runs find it. The
    ''' order matters because the port branch can re-apply Spanish, which replaces whatever language
    ''' the first block selected.
    ''' </summary>
    Private Sub frmMain_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'VARIABLES & SETTINGS
        Me.Text = "Ubiquiti-Backup v" & Application.ProductVersion

        'REVISO LENGUAJE Y EL PUERTO
        Dim DirFileLeng As String = Application.StartupPath & "\config\language.ini"
        ' The whole file content is compared exactly against each keyword. A trailing newline or
        ' an unknown word therefore selects nothing, and the designer's labels stay as they are.
        If System.IO.File.Exists(DirFileLeng) = True Then
            Dim objLeng As String
            objLeng = System.IO.File.ReadAllText(DirFileLeng)
            If objLeng = "spanish" Then
                ' PerformClick raises the item's Click event, so MenuEspañol runs. That handler
                ' rewrites language.ini with the same keyword and relabels every control.
                EspañolToolStripMenuItem.PerformClick()
                EspañolToolStripMenuItem.Checked = True
            End If
            ' English is stored as the string "2" rather than a word, matching what MenuEnglish
            ' writes. Changing one side without the other means English is no longer restored at
            ' startup.
            If objLeng = "2" Then
                EnglishToolStripMenuItem.PerformClick()
                EnglishToolStripMenuItem.Checked = True
            End If
            If objLeng = "portuguese" Then
                PortuguêsToolStripMenuItem.PerformClick()
                PortuguêsToolStripMenuItem.Checked = True
            End If
            If objLeng = "french" Then
                FrançaisToolStripMenuItem.PerformClick()
                FrançaisToolStripMenuItem.Checked = True
            End If
            If objLeng = "german" Then
                DeutschToolStripMenuItem.PerformClick()
                DeutschToolStripMenuItem.Checked = True
            End If
            If objLeng = "italian" Then
                ItalianoToolStripMenuItem.PerformClick()
                ItalianoToolStripMenuItem.Checked = True
            End If

        Else
            ' Reached only when File.Exists returned False above. Either way the default keyword
            ' "spanish" is written with append on, which creates the file, and Spanish is applied
            ' through its menu handler.
            If My.Computer.FileSystem.FileExists(DirFileLeng) = True Then
                My.Computer.FileSystem.DeleteFile(DirFileLeng)
                My.Computer.FileSystem.WriteAllText(DirFileLeng, "spanish", True)
                EspañolToolStripMenuItem.PerformClick()
                EspañolToolStripMenuItem.Checked = True
            Else
                My.Computer.FileSystem.WriteAllText(DirFileLeng, "spanish", True)
                EspañolToolStripMenuItem.PerformClick()
                EspañolToolStripMenuItem.Checked = True
            End If
        End If

        ' The port is kept as raw text. It is shown in the settings form's first text box and
        ' stored in PortSSH, and it is only converted to a number per session at the PortNumber
        ' assignment in UBNT_BACKUP.
        Dim DirFilePort As String = Application.StartupPath & "\config\sshport.ini"
        If System.IO.File.Exists(DirFilePort) = True Then
            Dim objPort As String
            objPort = System.IO.File.ReadAllText(DirFilePort)
            frmConfig.TextBox1.Text = objPort
            PortSSH = objPort
        Else
            If My.Computer.FileSystem.FileExists(DirFilePort) = True Then
                My.Computer.FileSystem.DeleteFile(DirFilePort)
                My.Computer.FileSystem.WriteAllText(DirFilePort, "22", True)
                PortSSH = "22"
                EspañolToolStripMenuItem.PerformClick()
                EspañolToolStripMenuItem.Checked = True
            Else
                My.Computer.FileSystem.WriteAllText(DirFilePort, "22", True)
                PortSSH = "22"
                EspañolToolStripMenuItem.PerformClick()
                EspañolToolStripMenuItem.Checked = True
            End If
        End If

        ' The backup root defaults to the application's own start path. The settings form's second
        ' text box mirrors whichever value ends up in DirSCP.
        Dim DirFileSCP As String = Application.StartupPath & "\config\scp_path.ini"
        If System.IO.File.Exists(DirFileSCP) = True Then
            Dim objDirSCP As String
            objDirSCP = System.IO.File.ReadAllText(DirFileSCP)
            frmConfig.TextBox2.Text = objDirSCP
            DirSCP = objDirSCP

        Else
            If My.Computer.FileSystem.FileExists(DirFileSCP) = True Then
                My.Computer.FileSystem.DeleteFile(DirFileSCP)
                My.Computer.FileSystem.WriteAllText(DirFileSCP, Application.StartupPath, True)
                DirSCP = Application.StartupPath
                frmConfig.TextBox2.Text = DirSCP
            Else
                My.Computer.FileSystem.WriteAllText(DirFileSCP, Application.StartupPath, True)
                DirSCP = Application.StartupPath
                frmConfig.TextBox2.Text = DirSCP
            End If
        End If

        ' A 1500 ms tray balloon announces the version taken from the assembly, unlike the fixed
        ' version text the language handlers put in GroupBox2.
        NotifyIcon1.BalloonTipTitle = "Ubiquiti-Backup v" & Application.ProductVersion
        NotifyIcon1.BalloonTipText = "Monitor-Backups"
        NotifyIcon1.ShowBalloonTip(1500)

        'Funcion que crea menu en barra de tareas
        CreateContextMenu()

    End Sub
    'BARRA MENU TRAY
    Sub CreateContextMenu()
        'Create ContextMenu
        Dim notifyMenu As New ContextMenu
        'Create Menu Items
        Dim closeItem As New MenuItem("Exit")
        'If you will use more than one menu item repeat the two lines above for each menu item.
        'Adding the menu items to the ContextMenu
        notifyMenu.MenuItems.Add(closeItem)
        ' The tray icon's right-click menu holds a single Exit item, whose Click is wired to
        ' CloseMe just below.
        NotifyIcon1.ContextMenu = notifyMenu


        'Assign routine ot be called when item is clicked
        AddHandler closeItem.Click, New EventHandler(AddressOf CloseMe)

    End Sub

    ''' <summary>
    ''' Closes the main form from the tray menu, the same as closing its window.
    ''' </summary>
    Private Sub CloseMe(ByVal sender As Object, ByVal e As System.EventArgs)
        'Closing Application
        Me.Close()
    End Sub
    'FIN BARRA MENU TRAY

    Public Function UBNT_BACKUP(ByVal USR As String, ByVal PWD As String, ByVal IP As String) As Boolean

        Dim YourUserSCP, YourPassSCP, YourHostSCP, DirectorioSCP, FolderDate, FileBackup As String
        YourUserSCP = USR
        YourPassSCP = PWD
        YourHostSCP = IP
        DirectorioSCP = DirSCP
        FolderDate = "\ubntbackups\" & Date.Today.ToString("yyyyMMdd")
        ' Seconds in the name keep repeated backups of the same host on the same day apart. The
        ' date comes from Date.Today and the time from a separate TimeOfDay read.
        FileBackup = "\" & YourHostSCP & "-" & Date.Today.ToString("yyyyMMdd") & "-" & TimeOfDay.ToString("HHmmss") & ".unf"

        Try
            ' CreateDirectory builds every missing level and does nothing if the folder already
            ' exists. It sits inside Try, so a root that cannot be created makes the function
            ' return False.
            System.IO.Directory.CreateDirectory(DirectorioSCP & FolderDate)
            Dim sessionOptions As New SessionOptions
            With sessionOptions
                .Protocol = Protocol.Scp
                .HostName = YourHostSCP
                .UserName = YourUserSCP
                .Password = YourPassSCP
                ' Int converts the port text and truncates it. Text that is not numeric throws,
                ' and since the catch returns False, an unreadable sshport.ini value makes every
                ' host show as failed.
                .PortNumber = Int(PortSSH)
                ' AcceptNew lets WinSCP accept and remember a host key it has not seen before, so
                ' each new device connects without prompting. A key that differs from a remembered
                ' one makes Open fail.
                .SshHostKeyPolicy = SshHostKeyPolicy.AcceptNew
            End With
            ' Using disposes the session, closing the connection even when GetFiles or Check
            ' throws.
            Using session As New Session
                session.Open(sessionOptions)
                'DOWNLOAD THE CONFIG FILE
                Dim transferOptions As New TransferOptions
                transferOptions.TransferMode = TransferMode.Binary
                Dim transferresult As TransferOperationResult
                ' The third argument False keeps the file on the device. The local target is a
                ' full file name, so the download is saved under the .unf name rather than as
                ' system.cfg. Binary mode copies its bytes unchanged.
                transferresult = session.GetFiles("/home/ubnt/system.cfg", DirectorioSCP & FolderDate & FileBackup, False, transferOptions)
                ' Check throws if any transfer failed, and the catch turns that into False.
                ' Without it, a failed download could still return True.
                transferresult.Check()
                For Each transfer In transferresult.Transfers
                Next
            End Using
            ' True is reached only when the session opened and the transfer passed Check.
            Return True
        Catch ex As Exception
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Starts a batch. Only the start and end last octets plus user and password must be non-empty;
    ''' the first three octets are not checked, and the end boxes mirror the start boxes anyway. The
    ''' inputs are locked, Cancel is enabled and focused, and the values are copied into an array
    ''' for the worker, which must not read the controls itself.
    ''' </summary>
    Private Sub GO(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button1.Click
        host = ip_ini1.Text & "." & ip_ini2.Text & "." & ip_ini3.Text & "." & ip_ini4.Text
        If ip_ini4.TextLength > 0 And ip_end4.TextLength > 0 And txtUser.TextLength > 0 And txtPass.TextLength > 0 Then
            Button1.Enabled = False
            ip_ini1.Enabled = False
            ip_ini2.Enabled = False
            ip_ini3.Enabled = False
            ip_ini4.Enabled = False

            ip_end1.Enabled = False
            ip_end2.Enabled = False
            ip_end3.Enabled = False
            ip_end4.Enabled = False

            txtUser.Enabled = False
            txtPass.Enabled = False

            Button2.Enabled = True
            Button2.Select()

            ' The bar's range is the octet range itself, because DoWork reports each octet i as
            ' its progress value. For start 10 and end 20 the bar runs from 10 to 20, not 0 to
            ' 100. Both texts are converted to Integer implicitly.
            ProgressBar1.Minimum = Me.ip_ini4.Text
            ProgressBar1.Maximum = Me.ip_end4.Text

            ' IsBusy prevents starting a second run. The array order is the index contract
            ' Hilo_DoWork relies on: 0-2 are the prefix octets, 3 the start, 4 the end, 5 the user
            ' and 6 the password.
            If Hilo.IsBusy <> True Then
                ' Start the asynchronous operation, on the values it is to use.
                Hilo.RunWorkerAsync(New String() {ip_ini1.Text, ip_ini2.Text, ip_ini3.Text, ip_ini4.Text, ip_end4.Text, txtUser.Text, txtPass.Text})
            End If

        Else
            MsgBox("Complete all required fields to successfully run tests.", MsgBoxStyle.Critical, "Ubiquiti-Backup")
        End If
    End Sub
    ''' <summary>
    ''' Runs on the UI thread when the worker ends. A cancelled or normal finish colors every row
    ''' whose status is "Error SSH" red and unlocks the inputs. The error branch only shows the
    ''' message and a balloon, leaving the inputs locked and Cancel enabled as GO set them.
    ''' </summary>
    Private Sub Hilo_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles Hilo.RunWorkerCompleted

        ' Used only in the completion balloon, formatted as <yyyyMMdd>\<HHmmss> at the moment the
        ' run finished.
        Dim FolderDate As String = Date.Today.ToString("yyyyMMdd") & "\" & TimeOfDay.ToString("HHmmss")

        If e.Cancelled = True Then
        ' Cuando presionamos cancelar
            For i As Integer = 0 To Me.ListView1.Items.Count - 1

                ' The match depends on the exact status text Hilo_DoWork puts in the second
                ' column. The scan covers all rows, including those left from earlier runs.
                If Me.ListView1.Items(i).SubItems(1).Text = "Error SSH" Then
                    Me.ListView1.Items(i).BackColor = Color.Red
                    Me.ListView1.Items(i).ForeColor = Color.WhiteSmoke
                End If

            Next
            Button1.Enabled = True
            ip_ini1.Enabled = True
            ip_ini2.Enabled = True
            ip_ini3.Enabled = True
            ip_ini4.Enabled = True

            ip_end1.Enabled = True
            ip_end2.Enabled = True
            ip_end3.Enabled = True
            ip_end4.Enabled = True

            txtUser.Enabled = True
            txtPass.Enabled = True

            Button2.Enabled = False

            NotifyIcon1.BalloonTipTitle = "Ubiquiti-Backup v" & Application.ProductVersion
            NotifyIcon1.BalloonTipText = "Cancelado"
            NotifyIcon1.ShowBalloonTip(1500)

        ElseIf Not (e.Error Is Nothing) Then
        ' Error del Deamon de Background Worker
            MessageBox.Show("Error: " & e.Error.Message, "!!!", MessageBoxButtons.OK, MessageBoxIcon.Error)

            NotifyIcon1.BalloonTipTitle = "Ubiquiti-Backup v" & Application.ProductVersion
            NotifyIcon1.BalloonTipText = "Error: " & e.Error.Message
            NotifyIcon1.ShowBalloonTip(1500)

        Else
        ' Terminado Ok 
            For i As Integer = 0 To Me.ListView1.Items.Count - 1

                If Me.ListView1.Items(i).SubItems(1).Text = "Error SSH" Then
                    Me.ListView1.Items(i).BackColor = Color.Red
                    Me.ListView1.Items(i).ForeColor = Color.WhiteSmoke
                End If

            Next
            Button1.Enabled = True
            ip_ini1.Enabled = True
            ip_ini2.Enabled = True
            ip_ini3.Enabled = True
            ip_ini4.Enabled = True

            ip_end1.Enabled = True
            ip_end2.Enabled = True
            ip_end3.Enabled = True
            ip_end4.Enabled = True

            txtUser.Enabled = True
            txtPass.Enabled = True

            Button2.Enabled = False

            NotifyIcon1.BalloonTipTitle = "Ubiquiti-Backup v" & Application.ProductVersion
            NotifyIcon1.BalloonTipText = "Terminado " & FolderDate
            NotifyIcon1.ShowBalloonTip(1500)

        End If
    End Sub

    ''' <summary>
    ''' Called on the UI thread for each ReportProgress. ProgressPercentage here is the host's last
    ''' octet, which fits inside the range GO gave the bar. The first report per host carries no
    ''' UserState and only moves the bar; the second carries the finished ListViewItem built in
    ''' DoWork, which is added here because only the UI thread may touch the list.
    ''' </summary>
    Private Sub Hilo_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles Hilo.ProgressChanged
        ProgressBar1.Value = e.ProgressPercentage
        If e.UserState IsNot Nothing Then Me.ListView1.Items.Add(e.UserState)
    End Sub

    ''' <summary>
    ''' Runs on the background thread and walks the last octet from Campos(3) to Campos(4)
    ''' inclusive, backing up hosts one at a time. For start 10 and end 12 it tries .10, .11 and .12
    ''' and reports twice per host. If the start is above the end, the loop body never runs. Results
    ''' reach the list only through ReportProgress.
    ''' </summary>
    Private Sub Hilo_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles Hilo.DoWork

        Dim mydate As String
        Dim Success As System.Boolean
        'ip_ini1, ip_ini2, ip_ini3, ip_ini4, ip_end4, txtUser, txtPass
        Dim Campos() As String = e.Argument

        ' Campos(3) and Campos(4) are strings, converted implicitly to Integer for the loop
        ' bounds.
        For i As Integer = Campos(3) To Campos(4)
            ' Cancellation is checked only before each host, so a backup already in progress
            ' finishes first. Setting e.Cancel makes RunWorkerCompleted take its Cancelled branch.
            If Hilo.CancellationPending Then
                'Utilizamos la propiedad CancellationPending
                'para saber si se ha hecho una peticion de cancelar.
                e.Cancel = True
                Exit For
            End If
            ' Reported before the backup, so the bar shows the host being worked on while the
            ' attempt runs.
            Hilo.ReportProgress(i)

            Dim hostIP As String
            hostIP = Campos(0) & "." & Campos(1) & "." & Campos(2) & "." & i
            ' UBNT_BACKUP reads the shared PortSSH and DirSCP fields from this worker thread.
            Success = UBNT_BACKUP(Campos(5), Campos(6), hostIP)

            ' The row's time is taken after the attempt ends, in the same <yyyyMMdd>\<HHmmss> form
            ' as the completion balloon.
            mydate = Date.Today.ToString("yyyyMMdd") & "\" & TimeOfDay.ToString("HHmmss")
            ' Rows have three columns (IP, status and time) matching chIP, chStatus and chDate.
            ' "Error SSH" marks any failure UBNT_BACKUP caught, not only SSH ones, and it is the
            ' exact text RunWorkerCompleted looks for.
            If Success = False Then
                Dim List1 As New ListViewItem(hostIP)
                List1.SubItems.Add("Error SSH")
                List1.SubItems.Add(mydate)
                Hilo.ReportProgress(i, List1)
            Else
                Dim List2 As New ListViewItem(hostIP)
                List2.SubItems.Add("Copiado")
                List2.SubItems.Add(mydate)
                Hilo.ReportProgress(i, List2)
            End If
        Next

    End Sub

    ''' <summary>
    ''' CancelAsync only sets CancellationPending, which DoWork checks between hosts. The
    ''' WorkerSupportsCancellation test matters because CancelAsync throws when the worker does not
    ''' support cancellation.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button2.Click
        'Comprobamos que no se este realizando ya una peticion de cancelacion
        If Hilo.WorkerSupportsCancellation Then
            'Peticion de cancelar la operacion asincrona
            'en curso
            Hilo.CancelAsync()
        End If
    End Sub

    ''' <summary>
    ''' Opens the backup root in Explorer, not the dated subfolder of the last run.
    ''' </summary>
    Private Sub fabrirCarpetaWeb(ByVal sender As Object, ByVal e As System.EventArgs) Handles CarpetaHTMLToolStripMenuItem.Click
        Process.Start("explorer.exe", DirSCP)
    End Sub

    ''' <summary>
    ''' Shows the default frmConfig instance, the same one whose text boxes frmMain_Load filled.
    ''' </summary>
    Private Sub configmenu(ByVal sender As Object, ByVal e As System.EventArgs) Handles ConfiguraciónToolStripMenuItem.Click
        frmConfig.Show()
    End Sub

    Private Sub about(ByVal sender As Object, ByVal e As System.EventArgs) Handles AcercaDeToolStripMenuItem.Click
        frmAbout.Show()
    End Sub

    ''' <summary>
    ''' Closes whichever form is active, which is this one when its own menu is clicked.
    ''' </summary>
    Private Sub salir(ByVal sender As Object, ByVal e As System.EventArgs) Handles SalirToolStripMenuItem.Click
        Form.ActiveForm.Close()
    End Sub

    ''' <summary>
    ''' The check mark means the password is shown in clear text. The masking and the mark are
    ''' flipped together.
    ''' </summary>
    Private Sub VerClaveCheck(ByVal sender As Object, ByVal e As System.EventArgs) Handles ContraseñaToolStripMenuItem.Click
        If txtPass.UseSystemPasswordChar = True Then
            txtPass.UseSystemPasswordChar = False
            ContraseñaToolStripMenuItem.Checked = True
        Else
            txtPass.UseSystemPasswordChar = True
            ContraseñaToolStripMenuItem.Checked = False
        End If
    End Sub

    ''' <summary>
    ''' Hands the issue-page address to the shell, which opens it in the default browser.
    ''' </summary>
    Private Sub ReportInBug(ByVal sender As Object, ByVal e As System.EventArgs) Handles ReportarBugToolStripMenuItem.Click
        Process.Start("https://repo.example/Ubiquiti-Backup/issues")
    End Sub

    ''' <summary>
    ''' Opens the release page the same way and then closes the active form.
    ''' </summary>
    Private Sub ExisteUpdate(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckForUpdatesToolStripMenuItem.Click
        Process.Start("https://repo.example/Ubiquiti-Backup/releases/tag/v1.3.0.0")
        Form.ActiveForm.Close()
    End Sub

    ''' <summary>
    ''' Toggles grid lines, keeping the check mark equal to ListView1.GridLines.
    ''' </summary>
    Private Sub GrillaCheck(ByVal sender As Object, ByVal e As System.EventArgs) Handles GrillaToolStripMenuItem.Click
        If GrillaToolStripMenuItem.Checked = True Then
            ListView1.GridLines = False
            GrillaToolStripMenuItem.Checked = False
        Else
            ListView1.GridLines = True
            GrillaToolStripMenuItem.Checked = True
        End If
    End Sub

    Private Sub OpenWeb(ByVal sender As Object, ByVal e As System.EventArgs) Handles WebToolStripMenuItem.Click
        Dim i As Integer
        For i = Me.ListView1.SelectedItems.Count - 1 To 0 Step -1
            Process.Start("http://" & Me.ListView1.SelectedItems(i).Text)
        Next
    End Sub

    ''' <summary>
    ''' Rows whose text does not parse as an IP address are skipped. CMD /k keeps the console open
    ''' after tracert ends. Shell returns the new process id, which is only echoed to the console.
    ''' </summary>
    Private Sub OpenCMDT(ByVal sender As Object, ByVal e As System.EventArgs) Handles TracertToolStripMenuItem.Click
        Dim i As Integer
        For i = Me.ListView1.SelectedItems.Count - 1 To 0 Step -1
            Dim address As System.Net.IPAddress = Nothing
            If System.Net.IPAddress.TryParse(Me.ListView1.SelectedItems(i).Text, address) Then
                Console.WriteLine(Shell("CMD /k tracert " & address.ToString(), AppWinStyle.NormalFocus))
            End If
        Next
    End Sub

    ''' <summary>
    ''' Same as the tracert handler, but runs ping in its own console window for each selected
    ''' address.
    ''' </summary>
    Private Sub OpenCMD(ByVal sender As Object, ByVal e As System.EventArgs) Handles PingToolStripMenuItem.Click
        Dim i As Integer
        For i = Me.ListView1.SelectedItems.Count - 1 To 0 Step -1
            Dim address As System.Net.IPAddress = Nothing
            If System.Net.IPAddress.TryParse(Me.ListView1.SelectedItems(i).Text, address) Then
                Console.WriteLine(Shell("CMD /k ping " & address.ToString(), AppWinStyle.NormalFocus))
            End If
        Next
    End Sub

    ''' <summary>
    ''' Walks the selection from the end because removing an item shrinks SelectedItems; going
    ''' forward would skip items after each removal.
    ''' </summary>
    Private Sub EliminarItems(ByVal sender As Object, ByVal e As System.EventArgs) Handles EliminarToolStripMenuItem.Click
        Dim i As Integer
        For i = Me.ListView1.SelectedItems.Count - 1 To 0 Step -1
            Me.ListView1.SelectedItems(i).Remove()
        Next
    End Sub

    ''' <summary>
    ''' Removes every row. A batch still running keeps adding its rows afterwards through
    ''' Hilo_ProgressChanged.
    ''' </summary>
    Private Sub LimpiarItems(ByVal sender As Object, ByVal e As System.EventArgs) Handles LimpiarToolStripMenuItem.Click
        Me.ListView1.Items.Clear()
    End Sub

    ''' <summary>
    ''' The first three octets are shared by start and end: each start box copies into its end box,
    ''' and each end box copies back. This does not loop, because a TextBox raises TextChanged only
    ''' when its text actually changes, so the echo sets an equal value and stops.
    ''' </summary>
    Private Sub cloneip1(ByVal sender As Object, ByVal e As System.EventArgs) Handles ip_ini1.TextChanged
        ip_end1.Text = ip_ini1.Text
    End Sub
    Private Sub cloneip2(ByVal sender As Object, ByVal e As System.EventArgs) Handles ip_ini2.TextChanged
        ip_end2.Text = ip_ini2.Text
    End Sub
    Private Sub cloneip3(ByVal sender As Object, ByVal e As System.EventArgs) Handles ip_ini3.TextChanged
        ip_end3.Text = ip_ini3.Text
    End Sub

    ''' <summary>
    ''' The reverse direction of the mirroring above, so typing in either box keeps the pair equal.
    ''' </summary>
    Private Sub cloneip5(ByVal sender As Object, ByVal e As System.EventArgs) Handles ip_end1.TextChanged
        ip_ini1.Text = ip_end1.Text
    End Sub
    Private Sub cloneip6(ByVal sender As Object, ByVal e As System.EventArgs) Handles ip_end2.TextChanged
        ip_ini2.Text = ip_end2.Text
    End Sub
    Private Sub cloneip7(ByVal sender As Object, ByVal e As System.EventArgs) Handles ip_end3.TextChanged
        ip_ini3.Text = ip_end3.Text
    End Sub

    ''' <summary>
    ''' Lets through only backspace (code 8) and the digits 0-9 (codes 48-57). Any other typed key
    ''' is marked handled and never reaches the box.
    ''' </summary>
    Private Sub NumeroSolo(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ip_ini1.KeyPress
        If (Asc(e.KeyChar) <> 8) Then
            If (Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57) Then
                e.Handled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same filter for the second start octet. The following handlers repeat it for the remaining
    ''' start and end boxes, so a change to the rule must be made in all eight.
    ''' </summary>
    Private Sub NumeroSolo02(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ip_ini2.KeyPress
        If (Asc(e.KeyChar) <> 8) Then
            If (Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57) Then
                e.Handled = True
            End If
        End If
    End Sub

    Private Sub NumeroSolo03(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ip_ini3.KeyPress
        If (Asc(e.KeyChar) <> 8) Then
            If (Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57) Then
                e.Handled = True
            End If
        End If
    End Sub

    Private Sub NumeroSolo04(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ip_ini4.KeyPress
        If (Asc(e.KeyChar) <> 8) Then
            If (Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57) Then
                e.Handled = True
            End If
        End If
    End Sub

    Private Sub NumeroSolo05(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ip_end1.KeyPress
        If (Asc(e.KeyChar) <> 8) Then
            If (Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57) Then
                e.Handled = True
            End If
        End If
    End Sub

    Private Sub NumeroSolo06(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ip_end2.KeyPress
        If (Asc(e.KeyChar) <> 8) Then
            If (Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57) Then
                e.Handled = True
            End If
        End If
    End Sub

    Private Sub NumeroSolo07(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ip_end3.KeyPress
        If (Asc(e.KeyChar) <> 8) Then
            If (Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57) Then
                e.Handled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Last of the eight identical filters, on the end octet that sets the worker loop's upper
    ''' bound.
    ''' </summary>
    Private Sub NumeroSolo08(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ip_end4.KeyPress
        If (Asc(e.KeyChar) <> 8) Then
            If (Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57) Then
                e.Handled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Saves the choice and relabels the UI in Spanish. An existing file is deleted before writing,
    ''' so append mode leaves only the keyword; a new file is written without append. Load also
    ''' triggers this handler through PerformClick, so the keyword written here must equal the one
    ''' Load compares against.
    ''' </summary>
    Private Sub MenuEspañol(ByVal sender As Object, ByVal e As System.EventArgs) Handles EspañolToolStripMenuItem.Click
        'Instrucciones a Ejecutar
        'Guardo lenguaje selecionado
        If My.Computer.FileSystem.FileExists(Application.StartupPath & "\config\language.ini") = True Then
            My.Computer.FileSystem.DeleteFile(Application.StartupPath & "\config\language.ini")
            My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\config\language.ini", "spanish", True)
        Else
            My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\config\language.ini", "spanish", False)
        End If
        ' Each language handler checks its own item and clears the other five, so the six menu
        ' items act as one exclusive choice.
        EspañolToolStripMenuItem.Checked = True
        EnglishToolStripMenuItem.Checked = False
        PortuguêsToolStripMenuItem.Checked = False
        FrançaisToolStripMenuItem.Checked = False
        DeutschToolStripMenuItem.Checked = False
        ItalianoToolStripMenuItem.Checked = False
        ' Label4, Label14, Label2 and Label3 carry the range and credential captions, and each
        ' language handler sets all four.
        Label4.Text = "Rango Inicial Uno"
        Label14.Text = "Rango Final Uno"
        Label2.Text = "Rango Dos"
        Label3.Text = "Contraseña"
        
        GroupBox1.Text = "Config. del Host Principal"
        Button1.Text = "Backup"
        Button2.Text = "Cancelar"
        ' GroupBox2 gets a fixed version text in every language, independent of the assembly
        ' version shown in the title bar.
        GroupBox2.Text = "Ubiquiti-Backup v1.2.0.0"

        chIP.Text = "IP"
        chStatus.Text = "Estado"
        chDate.Text = "Fecha"
        ArchivoToolStripMenuItem.Text = "Archivo"
        SalirToolStripMenuItem.Text = "Salir"
        VerToolStripMenuItem.Text = "Ver"
        ContraseñaToolStripMenuItem.Text = "Password"
        GrillaToolStripMenuItem.Text = "Grilla"
        LenguajeToolStripMenuItem.Text = "Lenguaje"
        ReportarBugToolStripMenuItem.Text = "Reportar Bug"
        AcercaDeToolStripMenuItem.Text = "Acerca de..."
        AbrirToolStripMenuItem.Text = "Abrir"
        CarpetaHTMLToolStripMenuItem.Text = "Carpeta Respaldos"
        OpcionesToolStripMenuItem.Text = "Opciones"
        ConfiguraciónToolStripMenuItem.Text = "Configuración"
        AyudaToolStripMenuItem.Text = "Ayuda"
        EliminarToolStripMenuItem.Text = "Eliminar"
        LimpiarToolStripMenuItem.Text = "Limpiar"
        ' The settings form's buttons are labeled through its default instance, so they follow the
        ' language even before that form is opened.
        frmConfig.Button1.Text = "Ok"
        frmConfig.Button2.Text = "Ok"

    End Sub

    ''' <summary>
    ''' English is saved as "2", the value frmMain_Load checks for English.
    ''' </summary>
    Private Sub MenuEnglish(ByVal sender As Object, ByVal e As System.EventArgs) Handles EnglishToolStripMenuItem.Click
        'Instrucciones a Ejecutar
        If My.Computer.FileSystem.FileExists(Application.StartupPath & "\config\language.ini") = True Then
            My.Computer.FileSystem.DeleteFile(Application.StartupPath & "\config\language.ini")
            My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\config\language.ini", "2", True)
        Else
            My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\config\language.ini", "2", False)
        End If
        EspañolToolStripMenuItem.Checked = False
        EnglishToolStripMenuItem.Checked = True
        PortuguêsToolStripMenuItem.Checked = False
        FrançaisToolStripMenuItem.Checked = False
        DeutschToolStripMenuItem.Checked = False
        ItalianoToolStripMenuItem.Checked = False
        Label4.Text = "Range One"
        Label14.Text = "Range Final One"
        Label2.Text = "Range Two"
        Label3.Text = "Range Final Two"
        
        GroupBox1.Text = "Data's Main Host"
        Button1.Text = "Backup"
        Button2.Text = "Cancel"
        GroupBox2.Text = "Ubiquiti-Backup v1.2.0.0"

        chIP.Text = "IP"
        chStatus.Text = "State"
        chDate.Text = "Date"
        ArchivoToolStripMenuItem.Text = "File"
        SalirToolStripMenuItem.Text = "Exit"
        VerToolStripMenuItem.Text = "View"
        ContraseñaToolStripMenuItem.Text = "Password"
        GrillaToolStripMenuItem.Text = "Grid"
        LenguajeToolStripMenuItem.Text = "Language"
        ReportarBugToolStripMenuItem.Text = "Report Bug"
        AcercaDeToolStripMenuItem.Text = "About..."
        AbrirToolStripMenuItem.Text = "Open"
        CarpetaHTMLToolStripMenuItem.Text = "Backups Folder"
        OpcionesToolStripMenuItem.Text = "Options"
        ConfiguraciónToolStripMenuItem.Text = "Configuration"
        AyudaToolStripMenuItem.Text = "Help"
        EliminarToolStripMenuItem.Text = "Delete"
        LimpiarToolStripMenuItem.Text = "Clear"
        frmConfig.Button1.Text = "Ok"
        frmConfig.Button2.Text = "Ok"

    End Sub

    ''' <summary>
    ''' Saves "portuguese" and relabels in Portuguese. The keyword must match Load's comparison
    ''' exactly, or the choice is lost on restart.
    ''' </summary>
    Private Sub MenuPortuguese(ByVal sender As Object, ByVal e As System.EventArgs) Handles PortuguêsToolStripMenuItem.Click
        'Instrucciones a Ejecutar
        If My.Computer.FileSystem.FileExists(Application.StartupPath & "\config\language.ini") = True Then
            My.Computer.FileSystem.DeleteFile(Application.StartupPath & "\config\language.ini")
            My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\config\language.ini", "portuguese", True)
        Else
            My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\config\language.ini", "portuguese", False)
        End If
        EspañolToolStripMenuItem.Checked = False
        EnglishToolStripMenuItem.Checked = False
        PortuguêsToolStripMenuItem.Checked = True
        FrançaisToolStripMenuItem.Checked = False
        DeutschToolStripMenuItem.Checked = False
        ItalianoToolStripMenuItem.Checked = False
        Label4.Text = "Intervalo 1"
        Label14.Text = "Intervalo final 1"
        Label2.Text = "Intervalo 2"
        Label3.Text = "Intervalo final 2"
        
        GroupBox1.Text = "Dados do Host Principal"
        Button1.Text = "Validar"
        Button2.Text = "Cancelar"
        GroupBox2.Text = "Ubiquiti-Backup v1.2.0.0"

        chIP.Text = "IP"
        chStatus.Text = "Estado"
        chDate.Text = "Data"
        ArchivoToolStripMenuItem.Text = "Arquivo"
        SalirToolStripMenuItem.Text = "Sair"
        VerToolStripMenuItem.Text = "Ver"
        ContraseñaToolStripMenuItem.Text = "Senha"
        GrillaToolStripMenuItem.Text = "Grade"
        LenguajeToolStripMenuItem.Text = "Idioma"
        ReportarBugToolStripMenuItem.Text = "Report Bug"
        AcercaDeToolStripMenuItem.Text = "Sobre..."
        AbrirToolStripMenuItem.Text = "Abrir"
        CarpetaHTMLToolStripMenuItem.Text = "Carpeta Respaldos"
        OpcionesToolStripMenuItem.Text = "Opções"
        ConfiguraciónToolStripMenuItem.Text = "Configuração"
        AyudaToolStripMenuItem.Text = "Ajuda"
        EliminarToolStripMenuItem.Text = "Apagar"
        LimpiarToolStripMenuItem.Text = "Limpar"
        frmConfig.Button1.Text = "Ok"
        frmConfig.Button2.Text = "Ok"

    End Sub

    ''' <summary>
    ''' Saves "french" and relabels in French, using the same delete-then-write pattern as the other
    ''' language handlers.
    ''' </summary>
    Private Sub MenuFrench(ByVal sender As Object, ByVal e As System.EventArgs) Handles FrançaisToolStripMenuItem.Click

        'Instrucciones a Ejecutar
        If My.Computer.FileSystem.FileExists(Application.StartupPath & "\config\language.ini") = True Then
            My.Computer.FileSystem.DeleteFile(Application.StartupPath & "\config\language.ini")
            My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\config\language.ini", "french", True)
        Else
            My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\config\language.ini", "french", False)
        End If
        EspañolToolStripMenuItem.Checked = False
        EnglishToolStripMenuItem.Checked = False
        PortuguêsToolStripMenuItem.Checked = False
        FrançaisToolStripMenuItem.Checked = True
        DeutschToolStripMenuItem.Checked = False
        ItalianoToolStripMenuItem.Checked = False
        Label4.Text = "Gamme Une"
        Label14.Text = "Plage finale Un"
        Label2.Text = "Gamme Deux"
        Label3.Text = "Plage finale Deux"
        
        GroupBox1.Text = "Données de l'hôte principal"
        Button1.Text = "Sauvegarde"
        Button2.Text = "Annuler"
        GroupBox2.Text = "Ubiquiti-Backup v1.2.0.0"

        chIP.Text = "IP"
        chStatus.Text = "Etat"
        chDate.Text = "Date"
        ArchivoToolStripMenuItem.Text = "Archivo"
        SalirToolStripMenuItem.Text = "Sortir"
        VerToolStripMenuItem.Text = "Ver"
        ContraseñaToolStripMenuItem.Text = "Mot de passe"
        GrillaToolStripMenuItem.Text = "Réseau"
        LenguajeToolStripMenuItem.Text = "Langue"
        ReportarBugToolStripMenuItem.Text = "Report Bug"
        AcercaDeToolStripMenuItem.Text = "À propos de..."
        AbrirToolStripMenuItem.Text = "Ouvrir"
        CarpetaHTMLToolStripMenuItem.Text = "Dossier Sauvegardes"
        OpcionesToolStripMenuItem.Text = "Options"
        ConfiguraciónToolStripMenuItem.Text = "Configuration"
        AyudaToolStripMenuItem.Text = "Aide"
        EliminarToolStripMenuItem.Text = "Effacer"
        LimpiarToolStripMenuItem.Text = "Vider"
        frmConfig.Button1.Text = "Ok"
        frmConfig.Button2.Text = "Ok"

    End Sub

    ''' <summary>
    ''' Saves "german" and relabels in German. The keyword must match what frmMain_Load compares
    ''' against.
    ''' </summary>
    Private Sub MenuGerman(ByVal sender As Object, ByVal e As System.EventArgs) Handles DeutschToolStripMenuItem.Click

        'Instrucciones a Ejecutar
        If My.Computer.FileSystem.FileExists(Application.StartupPath & "\config\language.ini") = True Then
            My.Computer.FileSystem.DeleteFile(Application.StartupPath & "\config\language.ini")
            My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\config\language.ini", "german", True)
        Else
            My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\config\language.ini", "german", False)
        End If
        EspañolToolStripMenuItem.Checked = False
        EnglishToolStripMenuItem.Checked = False
        PortuguêsToolStripMenuItem.Checked = False
        FrançaisToolStripMenuItem.Checked = False
        DeutschToolStripMenuItem.Checked = True
        ItalianoToolStripMenuItem.Checked = False
        Label4.Text = "Bereich Eins"
        Label14.Text = "Endbereich Eins"
        Label2.Text = "Lieferantenzone Zwei"
        Label3.Text = "Endbereich Zwei"
        
        GroupBox1.Text = "Daten von Main Host"
        Button1.Text = "Sicherheitskopie"
        Button2.Text = "Abbrechen"
        GroupBox2.Text = "Ubiquiti-Backup v1.2.0.0"

        chIP.Text = "IP"
        chStatus.Text = "Status"
        chDate.Text = "Datum"
        ArchivoToolStripMenuItem.Text = "Datei"
        SalirToolStripMenuItem.Text = "Ausgang"
        VerToolStripMenuItem.Text = "Aussicht"
        ContraseñaToolStripMenuItem.Text = "Passwort"
        GrillaToolStripMenuItem.Text = "Grid"
        LenguajeToolStripMenuItem.Text = "Sprache"
        ReportarBugToolStripMenuItem.Text = "Report Bug"
        AcercaDeToolStripMenuItem.Text = "Etwa..."
        AbrirToolStripMenuItem.Text = "Offen"
        CarpetaHTMLToolStripMenuItem.Text = "Backups Folder"
        OpcionesToolStripMenuItem.Text = "Optionen"
        ConfiguraciónToolStripMenuItem.Text = "Einstellungen"
        AyudaToolStripMenuItem.Text = "Hilfe"
        EliminarToolStripMenuItem.Text = "Löschen"
        LimpiarToolStripMenuItem.Text = "Leeren"
        frmConfig.Button1.Text = "Ok"
        frmConfig.Button2.Text = "Ok"

    End Sub

    ''' <summary>
    ''' Saves "italian" and relabels in Italian. This is the last of the six handlers that Load can
    ''' trigger through PerformClick.
    ''' </summary>
    Private Sub MenuItaly(ByVal sender As Object, ByVal e As System.EventArgs) Handles ItalianoToolStripMenuItem.Click

        'Instrucciones a Ejecutar
        If My.Computer.FileSystem.FileExists(Application.StartupPath & "\config\language.ini") = True Then
            My.Computer.FileSystem.DeleteFile(Application.StartupPath & "\config\language.ini")
            My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\config\language.ini", "italian", True)
        Else
            My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\config\language.ini", "italian", False)
        End If
        EspañolToolStripMenuItem.Checked = False
        EnglishToolStripMenuItem.Checked = False
        PortuguêsToolStripMenuItem.Checked = False
        FrançaisToolStripMenuItem.Checked = False
        DeutschToolStripMenuItem.Checked = False
        ItalianoToolStripMenuItem.Checked = True
        Label4.Text = "Uno di media"
        Label14.Text = "Uno di orario di laurea"
        Label2.Text = "Due di media"
        Label3.Text = "Range Final Two"
        
        GroupBox1.Text = "Dati dal Host Main"
        Button1.Text = "Copia di sicurezza"
        Button2.Text = "Cancella"
        GroupBox2.Text = "Ubiquiti-Backup v1.2.0.0"

        chIP.Text = "IP"
        chStatus.Text = "Stato"
        chDate.Text = "Data"
        ArchivoToolStripMenuItem.Text = "Archivio"
        SalirToolStripMenuItem.Text = "Exit"
        VerToolStripMenuItem.Text = "Visualizza"
        ContraseñaToolStripMenuItem.Text = "Password"
        GrillaToolStripMenuItem.Text = "Grilla"
        LenguajeToolStripMenuItem.Text = "Lingua"
        ReportarBugToolStripMenuItem.Text = "Rapporto Bug"
        AcercaDeToolStripMenuItem.Text = "Di..."
        AbrirToolStripMenuItem.Text = "Aprire"
        CarpetaHTMLToolStripMenuItem.Text = "Cartella con i backup"
        OpcionesToolStripMenuItem.Text = "Opzioni"
        ConfiguraciónToolStripMenuItem.Text = "Configurazione"
        AyudaToolStripMenuItem.Text = "Aiuto"
        EliminarToolStripMenuItem.Text = "Elimina"
        LimpiarToolStripMenuItem.Text = "Cancella"
        frmConfig.Button1.Text = "Ok"
        frmConfig.Button2.Text = "Ok"

    End Sub

    ''' <summary>
    ''' Minimizing moves the window to the tray: the icon is made visible, a short balloon is shown
    ''' and the taskbar button is hidden. Other size changes do nothing here.
    ''' </summary>
    Private Sub frmMain_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Al minimizar, oculta el formulario de la barra de tareas.
        If Me.WindowState = FormWindowState.Minimized Then
            NotifyIcon1.Visible = True
            NotifyIcon1.BalloonTipTitle = "Ubiquiti-Backup" 'titulo del globo
            NotifyIcon1.BalloonTipText = "\" 'descripcion
            NotifyIcon1.ShowBalloonTip(1500) 'le decimos que la muestre por 1500 milisegundos
            ShowInTaskbar = False
        End If

    End Sub

    ''' <summary>
    ''' Restores from the tray in reverse: the taskbar button returns, the window goes back to
    ''' normal, and the icon is hidden. Setting WindowState raises Resize again, but the window is
    ''' no longer minimized, so nothing is hidden.
    ''' </summary>
    Private Sub NotifyIcon1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles NotifyIcon1.DoubleClick
        ' This sub un-minimizes or shows the form.
        Me.ShowInTaskbar = True
        Me.WindowState = FormWindowState.Normal
        NotifyIcon1.Visible = False
    End Sub

End Class
