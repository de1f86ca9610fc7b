' Makes the Demo form the application's main form at startup.
Namespace My
    Partial Friend Class MyApplication
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = New Global.Demo.Demo()
        End Sub
    End Class
End Namespace
