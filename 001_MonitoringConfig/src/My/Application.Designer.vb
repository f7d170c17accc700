Namespace My

    Partial Friend Class MyApplication

        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.MonitoringConfig.FrmMonitorConfig
        End Sub

    End Class

End Namespace
