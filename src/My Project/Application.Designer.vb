Namespace My
    Partial Friend Class MyApplication
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.ValroNex.Form1
        End Sub
    End Class
End Namespace
