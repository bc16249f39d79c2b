Namespace My
    Partial Friend Class MyApplication
        Public Sub New()
            SaveMySettingsOnExit = True
        End Sub

        Protected Overrides Sub OnCreateMainForm()
            MainForm = Global.CACLCULATOR.Form1
        End Sub
    End Class
End Namespace
