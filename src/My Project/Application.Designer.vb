Namespace My

    Partial Friend Class MyApplication

        'Crea el formulario principal de la aplicación
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.Ubiquiti_Backup.frmMain
        End Sub

    End Class

End Namespace
