Namespace My

    Partial Friend Class MyApplication
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.AdornerExampleForm.Form1
        End Sub
    End Class
End Namespace
