Namespace My
    Partial Friend Class MyApplication
        Protected Overrides Sub OnCreateMainForm()
            ' frmMain is the form the application framework creates and shows at startup.
            Me.MainForm = Global.ORCA_Haita_Maintenance.My.Forms.frmMain
        End Sub
    End Class
End Namespace
