Namespace My
    Partial Friend Class MyApplication
        ' Form1's default instance is the main window, so that Setting's Form1 lines reach it.
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.DoImageToPDF.Form1
        End Sub
    End Class
End Namespace
