Namespace My
    ' VB's application framework: starts the program with MainForm.
    Partial Friend Class MyApplication
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.SynoDex.MainForm
        End Sub
    End Class
End Namespace
