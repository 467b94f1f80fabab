' Replacement for the WinSCP .NET library, which is not to be had here: only the members
' that frmMain calls. The SSH and SCP work is handed on to SSH.NET (Renci.SshNet).

Public Enum Protocol
    Scp
End Enum

Public Enum SshHostKeyPolicy
    ' Only host keys seen before are trusted
    Check
    ' A host's first key is trusted and kept; a key other than the kept one is refused
    AcceptNew
End Enum

Public Enum TransferMode
    Binary
End Enum

Public Class SessionOptions
    Public Property Protocol As Protocol
    Public Property HostName As String
    Public Property UserName As String
    Public Property Password As String
    Public Property PortNumber As Integer
    Public Property SshHostKeyPolicy As SshHostKeyPolicy
End Class

Public Class TransferOptions
    Public Property TransferMode As TransferMode
End Class

Public Class TransferOperationResult
    ' Local files that were copied
    Public ReadOnly Property Transfers As New List(Of String)
    Friend Failure As Exception

    Public Sub Check()
        If Failure IsNot Nothing Then Throw Failure
    End Sub
End Class

Public Class Session
    Implements IDisposable

    Private client As Renci.SshNet.ScpClient

    Public Sub Open(ByVal options As SessionOptions)
        client = New Renci.SshNet.ScpClient(options.HostName, options.PortNumber, options.UserName, options.Password, Renci.SshNet.RemotePathTransformation.ShellQuote)
        AddHandler client.HostKeyReceived, Sub(sender, e) e.CanTrust = Trusted(options, e.HostKeyName & " " & e.FingerPrintSHA256)
        client.Connect()
    End Sub

    ' Host keys seen so far, a line "host:port key" each
    Private Shared ReadOnly KnownHosts As String = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "WinSCP", "known_hosts")

    Private Shared Function Trusted(ByVal options As SessionOptions, ByVal key As String) As Boolean
        Dim host = options.HostName & ":" & options.PortNumber & " "
        Dim known = If(IO.File.Exists(KnownHosts), IO.File.ReadAllLines(KnownHosts), New String() {})
        Dim kept = Array.Find(known, Function(line) line.StartsWith(host))
        If kept IsNot Nothing Then Return kept = host & key
        If options.SshHostKeyPolicy <> SshHostKeyPolicy.AcceptNew Then Return False
        IO.Directory.CreateDirectory(IO.Path.GetDirectoryName(KnownHosts))
        IO.File.AppendAllLines(KnownHosts, {host & key})
        Return True
    End Function

    ' SCP copies a file whatever the transfer mode; remove is not done by this replacement
    ' (the program always passes False).
    Public Function GetFiles(ByVal remotePath As String, ByVal localPath As String, ByVal remove As Boolean, ByVal options As TransferOptions) As TransferOperationResult
        Dim result As New TransferOperationResult
        Try
            Using file As New IO.FileStream(localPath, IO.FileMode.Create)
                client.Download(remotePath, file)
            End Using
            result.Transfers.Add(localPath)
        Catch ex As Exception
            IO.File.Delete(localPath)
            result.Failure = ex
        End Try
        Return result
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        If client IsNot Nothing Then client.Dispose()
    End Sub
End Class
