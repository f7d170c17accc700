''' <summary>
''' Liest und speichert die Prozesskonfiguration, die der Monitoring-Dienst überwacht
''' </summary>
''' <remarks></remarks>
Public Class ConfigManager

    Private Shared ReadOnly Property configFile As String
        Get
            Return FrmMonitorConfig.pathToConfig & "Processes.xml"
        End Get
    End Property

    ''' <summary>
    ''' The table "Processes" with a default for every column, so Rows.Add() without values
    ''' gives a complete row. Without a saved file the table stays empty.
    ''' </summary>
    Public Shared Function readConfig() As DataSet
        Dim dtaSet As New DataSet("Monitoring")
        Dim processes = dtaSet.Tables.Add("Processes")
        processes.Columns.Add("ProcessName", GetType(String)).DefaultValue = ""
        processes.Columns.Add("ProcessPath", GetType(String)).DefaultValue = ""
        processes.Columns.Add("RecipientMail", GetType(String)).DefaultValue = ""
        processes.Columns.Add("TimerValue", GetType(Integer)).DefaultValue = 5
        processes.Columns.Add("MaxTries", GetType(Integer)).DefaultValue = 3
        processes.Columns.Add("RestartProcess", GetType(Boolean)).DefaultValue = False
        processes.Columns.Add("MailNotification", GetType(Boolean)).DefaultValue = False
        processes.Columns.Add("UseFullPath", GetType(Boolean)).DefaultValue = False
        processes.Columns.Add("IsClickOnceApp", GetType(Boolean)).DefaultValue = False
        If IO.File.Exists(configFile) Then dtaSet.ReadXml(configFile, XmlReadMode.IgnoreSchema)
        Return dtaSet
    End Function

    Public Shared Sub saveServices(ByVal dtaSet As DataSet)
        IO.Directory.CreateDirectory(FrmMonitorConfig.pathToConfig)
        dtaSet.WriteXml(configFile)
    End Sub

End Class
