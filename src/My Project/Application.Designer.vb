Namespace My
    Partial Friend Class MyApplication
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.MonitorDePreparo.frm_monitor_preparo
        End Sub
    End Class
End Namespace
