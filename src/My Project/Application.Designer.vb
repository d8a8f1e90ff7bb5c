Namespace My
    Partial Friend Class MyApplication
        ' Form1 is the main window: the program starts with it and ends when it closes.
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.Tagebuch.Form1
        End Sub
    End Class
End Namespace
