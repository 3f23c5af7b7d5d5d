Namespace My
    Partial Friend Class MyApplication
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.SOFTWARE_PARKING_JALRENIX.Form1
        End Sub
    End Class
End Namespace
