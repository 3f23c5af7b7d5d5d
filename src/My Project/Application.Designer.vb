Namespace My
    Partial Friend Class MyApplication
        Public Sub New()
            Me.IsSingleInstance = True
        End Sub

        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.SOFTWARE_PARKING_JALRENIX.Form1
        End Sub
    End Class
End Namespace
