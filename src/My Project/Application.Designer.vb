Namespace My
    Partial Friend Class MyApplication
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.Message_editor.Form1
        End Sub
    End Class
End Namespace
