''' <summary>
''' Shows the program's name and product version on load, and closes when its button is clicked.
''' </summary>
Public Class frmAbout
    Private Sub frmAbout_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Label1.Text = "Ubiquiti-Backup" & vbCrLf & "v" & Application.ProductVersion
    End Sub

    Private Sub Cerrar(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub
End Class
