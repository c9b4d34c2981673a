Namespace My
    Partial Friend Class MyApplication
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.zipBox.fMain
        End Sub
    End Class
End Namespace
