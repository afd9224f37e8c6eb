Namespace My
    Partial Friend Class MyApplication
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.Invoicing.Menu
        End Sub
    End Class
End Namespace
