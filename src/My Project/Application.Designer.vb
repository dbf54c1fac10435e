Namespace My
    Partial Friend Class MyApplication
        ' frmBrowser1 is the form to start; its constructor makes it a child of MDIForm1 and shows it.
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.Project1.frmBrowser1
        End Sub
    End Class
End Namespace
