' A Windows Forms editor for the process-monitoring configuration, with a small control panel for
' the monitoring Windows service. Construction waits for the auto-updater to finish, or runs at
' once under a debugger, and then initBase loads the configuration DataSet through ConfigManager.
' One shared BindingSource binds its "Processes" table to both the grid and the detail controls,
' and a five-second timer polls the service status and the newest event log entry. Edits reach
' ConfigManager only when Save is pressed, after which a running service can be told to reload
' through a custom command. The clearingTables flag mutes change handlers while bindings are
' rebuilt.
Imports System.ServiceProcess
Imports System.Windows.Forms
Imports usc_errorMail
Imports RBControl

Public Class FrmMonitorConfig

    ''' <summary>
    ''' Der Name des Windowsdienstes
    ''' </summary>
    ''' <remarks></remarks>
    Private Const serviceName = "VELNEVIAService"
    Private Const MonitorServiceProcess = "Monitoring_Service.exe"
    Private Const logSource = "VELNEVIAService"
    ''' <summary>
    ''' Stays Nothing until initBase creates it, and showEventlog checks for that.
    ''' </summary>
    Dim evtLog As EventLog
    ''' <summary>
    ''' Shared configuration folder under the common application data folder. It ends with a
    ''' backslash so file names can be appended, and it is handed to the SMTP control each time that
    ''' panel opens.
    ''' </summary>
    Friend Shared pathToConfig As String = Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) & "\VELNEVIA Software\"

    ''' <summary>
    ''' Die einzige Tabelle welche Prozesskonfigurationen enthält
    ''' </summary>
    ''' <remarks></remarks>
    Dim servicesTable As DataTable
    ''' <summary>
    ''' Replaced on every generateGrid call; btnSave_Click passes the current instance to
    ''' ConfigManager.saveServices.
    ''' </summary>
    Dim dtaSet As DataSet
    ''' <summary>
    ''' The single BindingSource behind the grid and every detail control, so moving the grid's
    ''' current row moves all detail fields to the same record.
    ''' </summary>
    Dim ServicesBindingSource As BindingSource
    ''' <summary>
    ''' Zeilennummer die zum löschen und selektieren von der Datagridview übermittelt wird
    ''' </summary>
    ''' <remarks></remarks>
    Dim currentRow As Integer = 0

    ''' <summary>
    ''' Resolves to the Windows Forms timer through the imports, so Tick fires on the UI thread and
    ''' the handler may update labels directly.
    ''' </summary>
    Dim ownAppTimer As New Timer

    ''' <summary>
    ''' Ein Serviceobjekt welches den Zugriff auf den Monitoring Windowsdienst übernimmt
    ''' </summary>
    ''' <remarks></remarks>
    Dim thisService As ServiceProcess.ServiceController
    ''' <summary>
    ''' Enthält die Flag welche das Datagridview (un)bound
    ''' </summary>
    ''' <remarks></remarks>
    Dim clearingTables As Boolean = False

    ''' <summary>
    ''' Passed to ServiceController.ExecuteCommand. Windows accepts only 128 to 255 as custom
    ''' service commands, so the service has to recognise this exact value.
    ''' </summary>
    Const commandUpdateConfig = 130
    Public Delegate Sub initBaseDelegate()
    ''' <summary>
    ''' Marshals initBase onto the UI thread with Invoke when the event arrives from another thread,
    ''' because initBase creates bindings and touches controls. If the thread is interrupted during
    ''' the 100 ms sleep, Invoke is skipped and initBase does not run.
    ''' </summary>
    Private Sub UpdateProgressCompleted()
        If Me.InvokeRequired Then
            Try
                System.Threading.Thread.Sleep(100)
                Me.Invoke(New initBaseDelegate(AddressOf initBase))
            Catch ex As Threading.ThreadInterruptedException

            End Try
        Else
            initBase()
        End If
    End Sub
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Under a debugger the updater is bypassed and the form initialises directly on the
        ' calling thread.
        If Not Debugger.IsAttached Then
            ' The handler is attached before Start, so the completion event cannot be raised
            ' before anything listens to it.
            AddHandler RBControl.AutoUpdater.UpdateProgressCompleted, AddressOf UpdateProgressCompleted

            AutoUpdater.Start("http://software.velnevia.de/MonitoringConfig/MonitoringConfig.xml", "")
        Else
            UpdateProgressCompleted()
        End If
    End Sub

    ''' <summary>
    ''' Loads the grid first so the bindings exist, then starts polling, then shows the first status
    ''' and log entry without waiting for the initial five-second tick.
    ''' </summary>
    Private Sub initBase()
        generateGrid()
        ownAppTimer.Interval = 5000
        ownAppTimer.Enabled = True
        ownAppTimer.Start()
        ' Adding the handler after Start misses nothing: ticks run on the UI thread, which is busy
        ' in this method until it returns.
        AddHandler ownAppTimer.Tick, Sub()
                                         refreshThisServiceInfo()
                                     End Sub

        ToolTipCtrl.SetToolTip(btnStartMonitorService, "Monitoring-Service starten")
        ToolTipCtrl.SetToolTip(btnStopMonitorService, "Monitoring-Service stoppen")
        refreshThisServiceInfo()

        ' Creating an event source needs administrator rights. Without them SourceExists or
        ' CreateEventSource is denied, and the log is still read below.
        Try
            If Not EventLog.SourceExists(logSource) Then
                EventLog.CreateEventSource(logSource, "Application")
            End If
        Catch ex As Security.SecurityException
        Catch ex As UnauthorizedAccessException
        End Try
        ' Reading walks the whole Application log; Source only names entries written through this
        ' object, so showEventlog filters by source itself.
        evtLog = New EventLog()
        evtLog.Source = logSource
        evtLog.Log = "Application"
        showEventlog()
    End Sub


    ''' <summary>
    ''' Zeigt den letzten Eintrag des lokalen Eventlogs
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub showEventlog()
        If IsNothing(evtLog) Then Exit Sub
        If IsNothing(evtLog.Entries) Then Exit Sub
        If evtLog.Entries.Count = 0 Then Exit Sub

        ' Caps the scan at the ten newest entries. With 25 entries readCount is 10 and the loop
        ' reads indices 24 down to 15; with 4 entries it reads indices 3 down to 0.
        Dim readCount = If(evtLog.Entries.Count <= 9, evtLog.Entries.Count, 10)
        Dim i As Integer
        Dim msg As String
        Try

            ' Walks from the newest entry backwards and stops at the first one from logSource. If
            ' none of the scanned entries match, the label keeps its previous text.
            For i = evtLog.Entries.Count - 1 To evtLog.Entries.Count - readCount Step -1
                If evtLog.Entries(i).Source = logSource Then
                    msg = evtLog.Entries(i).TimeWritten & " " & evtLog.Entries(i).Message
                    ' The label shows at most 70 characters plus ".."; the full message goes into
                    ' the tooltip below.
                    msg = If(msg.Length > 70, msg.Substring(0, 70) & "..", msg)
                    lblEventLog.Text = msg
                    ToolTipCtrl.SetToolTip(lblEventLog, evtLog.Entries(i).Message)
                    Exit For
                End If
            Next
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Aktualisiert alle Informationen des Monitoring Dienstes
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub refreshThisServiceInfo()
        ' The previous controller is disposed before the lookup, so each tick works with a freshly
        ' queried status.
        Dim service As ServiceController
        If Not IsNothing(thisService) Then
            thisService.Dispose()
            thisService = Nothing
        End If
        ' Matches on DisplayName, not on the internal service name. If several services share that
        ' display name, the last one enumerated wins.
        For Each service In ServiceController.GetServices
            If service.DisplayName = serviceName Then thisService = service
        Next
        lblServiceStatus.Text = If(IsNothing(thisService), "Dienst nicht gefunden", thisService.Status.ToString)
        ToolTipCtrl.SetToolTip(lblServiceStatus, lblServiceStatus.Text)
        showEventlog()
    End Sub

    ''' <summary>
    ''' Generiert das Datagridview welches die Konfigurationstabelle anzeigt
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub generateGrid()
        ' Set for the whole rebuild so that CurrentCellChanged, the path tooltip and the ClickOnce
        ' label handlers ignore the events that rebinding fires.
        clearingTables = True
        ' On a reload the old data and the manually added columns are cleared first; otherwise the
        ' columns added below would appear a second time.
        If Not IsNothing(dtaSet) Then
            dtaSet.Clear()
            dtagridServices.Columns.Clear()
            dtagridServices.ResetBindings()
        End If

        ' servicesTable is kept so that adding and deleting rows work on the same table the
        ' BindingSource shows.
        dtaSet = ConfigManager.readConfig
        servicesTable = dtaSet.Tables("Processes")

        ' Only the five columns added below appear. Fields such as ProcessPath and MaxTries are
        ' edited only through the detail controls.
        dtagridServices.AutoGenerateColumns = False
        ServicesBindingSource = New BindingSource(dtaSet, "Processes")
        dtagridServices.DataSource = ServicesBindingSource
        Dim serviceNameColumn As New DataGridViewTextBoxColumn
        serviceNameColumn.DataPropertyName = "ProcessName"
        serviceNameColumn.HeaderText = "ProcessName"
        serviceNameColumn.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        dtagridServices.Columns.Add(serviceNameColumn)

        Dim timerValueColumn As New DataGridViewTextBoxColumn
        timerValueColumn.DataPropertyName = "TimerValue"
        timerValueColumn.HeaderText = "Min."
        timerValueColumn.ToolTipText = "Abfrageintervall in Minuten"
        timerValueColumn.AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCellsExceptHeader
        timerValueColumn.MinimumWidth = 30
        dtagridServices.Columns.Add(timerValueColumn)

        Dim chkRestartColumn As New DataGridViewCheckBoxColumn
        chkRestartColumn.DataPropertyName = "RestartProcess"
        chkRestartColumn.HeaderText = "Neustart"
        ' Read-only, so clicks do not toggle the cell by themselves;
        ' dtagridServices_CellMouseClick toggles it using column index 2, which depends on the
        ' order of the Add calls here.
        chkRestartColumn.ReadOnly = True
        chkRestartColumn.AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
        dtagridServices.Columns.Add(chkRestartColumn)


        Dim chkMailNotifyColumn As New DataGridViewCheckBoxColumn
        chkMailNotifyColumn.DataPropertyName = "MailNotification"
        chkMailNotifyColumn.HeaderText = "Mail"
        chkMailNotifyColumn.ReadOnly = True
        ' Also read-only and toggled in dtagridServices_CellMouseClick, there through column index
        ' 3.
        chkMailNotifyColumn.AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
        dtagridServices.Columns.Add(chkMailNotifyColumn)


        Dim mailRecipientColumn As New DataGridViewTextBoxColumn
        mailRecipientColumn.DataPropertyName = "RecipientMail"
        mailRecipientColumn.HeaderText = "Mailempfänger"
        mailRecipientColumn.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        dtagridServices.Columns.Add(mailRecipientColumn)
        dtagridServices.Refresh()

        ' Existing bindings must be cleared first, because binding the same control property twice
        ' throws an ArgumentException.
        txtServiceName.DataBindings.Clear()
        txtServicePath.DataBindings.Clear()
        txtRecipientMail.DataBindings.Clear()
        txtTimerIntervall.DataBindings.Clear()
        txtMaxTries.DataBindings.Clear()
        chkRestartProcess.DataBindings.Clear()
        chkMailNotification.DataBindings.Clear()
        chkUseFullPath.DataBindings.Clear()
        chkClickOnceApp.DataBindings.Clear()
        chkRestartProcess.DataBindings.Add(New Binding("Checked", ServicesBindingSource, "RestartProcess"))
        ' OnPropertyChanged writes the value into the row as soon as the box changes. The other
        ' bindings use the default OnValidation and write only when the control validates.
        chkMailNotification.DataBindings.Add(New Binding("Checked", ServicesBindingSource, "MailNotification", False, DataSourceUpdateMode.OnPropertyChanged))
        chkUseFullPath.DataBindings.Add(New Binding("Checked", ServicesBindingSource, "UseFullPath"))
        chkClickOnceApp.DataBindings.Add(New Binding("Checked", ServicesBindingSource, "IsClickOnceApp"))
        txtServiceName.DataBindings.Add(New Binding("Text", ServicesBindingSource, "ProcessName"))
        txtServicePath.DataBindings.Add(New Binding("Text", ServicesBindingSource, "ProcessPath"))
        txtRecipientMail.DataBindings.Add(New Binding("Text", ServicesBindingSource, "RecipientMail"))
        txtTimerIntervall.DataBindings.Add(New Binding("Text", ServicesBindingSource, "TimerValue"))
        txtMaxTries.DataBindings.Add(New Binding("Text", ServicesBindingSource, "MaxTries"))
        ' Brings the recipient field in line with the record just bound, whichever way the
        ' CheckedChanged event fired during rebinding.
        txtRecipientMail.Enabled = chkMailNotification.Checked
        If Not IsNothing(dtagridServices.CurrentRow) Then
            currentRow = dtagridServices.CurrentRow.Index
        End If
        clearingTables = False
    End Sub

    ''' <summary>
    ''' Wird aufgerufen sobald eine neue Zeile ausgewählt wurde
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub dtagridServices_CurrentCellChanged(sender As Object, e As EventArgs) Handles dtagridServices.CurrentCellChanged
        ' currentRow is tracked here so the catch block can reselect that row if reading the
        ' current row fails.
        If clearingTables Then Exit Sub
        Try


            If Not IsNothing(dtagridServices.CurrentRow) Then
                currentRow = dtagridServices.CurrentRow.Index
            End If

            Debug.WriteLine("Current Row: " & currentRow)
        Catch ex As Exception
            If Not IsNothing(dtagridServices.CurrentRow) Then
                currentRow = dtagridServices.CurrentRow.Index
            End If
            dtagridServices.Rows(currentRow).Selected = True
        End Try
        dtagridServices.Refresh()
    End Sub

    ''' <summary>
    ''' Löscht den derzeitig selektierten Konfigurationsdatensatz
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub deleteCurrentRow()
        Try
            ' The row behind the selected grid row is removed itself, so a row without a name or
            ' one of several with the same name goes too. With no selected row the catch below
            ' reports it.
            Dim datarow As DataRow = dtagridServices.CurrentRow.DataBoundItem.Row
            ' The grid is detached while the row is removed and then reattached to the same
            ' BindingSource, which stays bound to the detail controls throughout.
            dtagridServices.DataSource = Nothing
            ' Rows.Remove takes the row out of the table at once instead of marking it Deleted.
            servicesTable.Rows.Remove(datarow)
            dtagridServices.DataSource = ServicesBindingSource
        Catch ex As Exception
            MsgBox("Die Überwachung konnte nicht gelöscht werden: " & System.Environment.NewLine & ex.Message)
        End Try
        Exit Sub
    End Sub
    Private Sub btnDeleteMonitoring_Click(sender As Object, e As EventArgs) Handles btnDeleteMonitoring.Click
        deleteCurrentRow()
    End Sub
    Private Sub btnNewMonitoring_Click(sender As Object, e As EventArgs) Handles btnNewMonitoring.Click
        dtagridServices.DataSource = Nothing
        Try
            ' Adds a row filled with the columns' default values; a column that refuses that value
            ' throws, and the message box reports it.
            servicesTable.Rows.Add()
        Catch ex As Exception
            MsgBox("Neuer Datensatz konnte nicht eingefügt werden: " & ex.Message)
        End Try
        dtagridServices.DataSource = ServicesBindingSource

        ' Moving the current cell to the new last row also moves the BindingSource, so the detail
        ' controls show the fresh record ready for input.
        selectNewestRow(dtagridServices)
    End Sub

    Private Sub selectNewestRow(ByRef dtaGrid As DataGridView)
        dtagridServices.Refresh()
        ' GetLastRow returns -1 when no row is visible, which the guard below skips.
        Dim lastRow = dtaGrid.Rows.GetLastRow(DataGridViewElementStates.Visible)
        If lastRow >= 0 Then
            dtaGrid.Rows(lastRow).Selected = True
            dtaGrid.CurrentCell = dtaGrid.Rows(lastRow).Cells(0)
        End If
    End Sub

    Private Sub chkMailNotification_CheckedChanged(sender As Object, e As EventArgs) Handles chkMailNotification.CheckedChanged
        txtRecipientMail.Enabled = chkMailNotification.Checked
    End Sub

    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        ' dtaSet is Nothing only before initBase has run.
        If IsNothing(dtaSet) Then Exit Sub
        If dtaSet.IsInitialized Then
            Try
                dtagridServices.Refresh()
                ' The data is saved first, and the reload question is asked only afterwards and
                ' only while the service is running.
                ConfigManager.saveServices(dtaSet)
                ' isServiceRunning also refreshes thisService, which sendReloadConfigCommand then
                ' uses.
                If isServiceRunning() Then
                    Dim retVal As DialogResult = MsgBox("Soll der Dienst die Konfiguration neu laden?", MsgBoxStyle.YesNo, "Konfiguration neu laden")
                    If (retVal = DialogResult.Yes) Then
                        sendReloadConfigCommand()
                    End If
                End If
                dtagridServices.Refresh()
            Catch ex As Exception
                MsgBox("Fehler beim Speichern aufgetreten: " & ex.Message)
            End Try
        End If
    End Sub


    Private Sub dtagridServices_CellMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles dtagridServices.CellMouseClick
        ' Column 2 is RestartProcess. The cell and the bound check box are both set, so the grid
        ' and the detail view agree straight away.
        If e.RowIndex >= 0 AndAlso e.ColumnIndex = 2 Then
            If dtagridServices.Rows(e.RowIndex).Cells(2).Value = True Then
                dtagridServices.Rows(e.RowIndex).Cells(2).Value = False
                Me.chkRestartProcess.Checked = False
            Else
                dtagridServices.Rows(e.RowIndex).Cells(2).Value = True
                Me.chkRestartProcess.Checked = True
            End If
        End If
        ' Column 3 is MailNotification. Only the check box is changed; its OnPropertyChanged
        ' binding writes the value into the row, which also toggles the recipient field's Enabled
        ' state.
        If e.RowIndex >= 0 AndAlso e.ColumnIndex = 3 Then
            If dtagridServices.Rows(e.RowIndex).Cells(3).Value = True Then
                Me.chkMailNotification.Checked = False
            Else
                Me.chkMailNotification.Checked = True
                dtagridServices.Refresh()
            End If
        End If
    End Sub

    Private Sub btnReset_Click(sender As Object, e As EventArgs) Handles btnReset.Click
        ' Reloads the configuration through generateGrid, discarding every edit not yet saved.
        generateGrid()
    End Sub

    Private Sub dtagridServices_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles dtagridServices.DataError
        MsgBox("Fehler im Datagridview aufgetreten (" & e.Context.ToString & ") :" & e.Exception.Message)
        ' DataGridViewDataErrorContexts is a flags value, so a combined context matches no case
        ' here and only the general message is shown.
        Select Case e.Context
            Case DataGridViewDataErrorContexts.Commit

                MsgBox("Commit error")
            Case DataGridViewDataErrorContexts.CurrentCellChange
                MsgBox("Cell change")
            Case DataGridViewDataErrorContexts.Parsing
                MsgBox("Parsing error")
            Case DataGridViewDataErrorContexts.LeaveControl
                MsgBox("Leave control error")
        End Select
    End Sub

    Private Sub btnSetSmtp_Click(sender As Object, e As EventArgs) Handles btnSetSmtp.Click
        If panelSmtpConfig.Visible Then
            panelSmtpConfig.Hide()
        Else
            ' The path is set before every showing so the SMTP control always works in the shared
            ' configuration folder.
            Usc_smtpmail.setConfigPath(pathToConfig)
            panelSmtpConfig.Show()
        End If

    End Sub

    Private Sub btnStartMonitorService_Click(sender As Object, e As EventArgs) Handles btnStartMonitorService.Click
        ' Refreshing first gives a current status; Start is tried only from Stopped. Errors are
        ' swallowed, and the status label catches up on the next tick.
        refreshThisServiceInfo()

        Try
            If Not IsNothing(thisService) Then
                If thisService.Status = ServiceProcess.ServiceControllerStatus.Stopped Then
                    thisService.Start()
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub btnStopMonitorService_Click(sender As Object, e As EventArgs) Handles btnStopMonitorService.Click
        refreshThisServiceInfo()

        If Not IsNothing(thisService) Then
            ' Stop is tried only from Running, so a service that is starting or stopping is left
            ' alone.
            If thisService.Status = ServiceProcess.ServiceControllerStatus.Running Then
                Try
                    thisService.Stop()
                Catch ex As Exception

                End Try
            End If
        End If
    End Sub

    Private Sub txtServicePath_TextChanged(sender As Object, e As EventArgs) Handles txtServicePath.TextChanged
        If clearingTables Then Exit Sub
        ' The tooltip holds the full path, which may be wider than the text box.
        ToolTipCtrl.SetToolTip(txtServicePath, txtServicePath.Text)
    End Sub

    ''' <summary>
    ''' Sendet ein "Konfiguration neuladen" Kommando an den Serviceprozess
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub sendReloadConfigCommand()
        Try
            ' isServiceRunning looks the service up again, so the command goes to a controller
            ' whose status was just checked.
            If isServiceRunning() Then
                thisService.ExecuteCommand(commandUpdateConfig)
            Else
                MsgBox("Die Konfiguration konnte nicht neugeladen werden, da der Dienst nicht läuft.")
            End If
        Catch ex As Exception
            MsgBox("Es ist ein Fehler aufgetreten:" & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Prüft ob der Prozess läuft
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function isServiceRunning() As Boolean
        Dim service As ServiceController
        ' Same display-name lookup as refreshThisServiceInfo, but the previous controller is not
        ' disposed first. When no service matches, thisService keeps its earlier value.
        For Each service In ServiceController.GetServices
            If service.DisplayName = serviceName Then thisService = service
        Next
        If Not IsNothing(thisService) AndAlso thisService.Status = ServiceProcess.ServiceControllerStatus.Running Then
            Return True
        Else
            Return False
        End If
    End Function

    Private Sub btnReloadConfig_Click(sender As Object, e As EventArgs) Handles btnReloadConfig.Click
        sendReloadConfigCommand()
    End Sub

    Private Sub btnCancelSmtpConfig_Click(sender As Object, e As EventArgs) Handles btnCancelSmtpConfig.Click
        panelSmtpConfig.Hide()
    End Sub

    Private Sub Usc_smtpmail_configSaved() Handles Usc_smtpmail.configSaved
        panelSmtpConfig.Hide()
    End Sub

    ''' <summary>
    ''' Fängt einen fehleingabe der FrmSMTPmail ab, da der Designer das Datagrid '_load' event überschreibt
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub FrmMonitorConfig_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Click
        ' Clicking the form background closes the SMTP panel in the same way its cancel button
        ' does.
        If panelSmtpConfig.Visible Then
            panelSmtpConfig.Hide()
        End If


    End Sub

    ''' <summary>
    ''' Wenn die Anwendung die ein Prozess überwachen soll eine Clickonce approgramm ist, dann wird die URL angezeigt
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub chkClickOnceApp_CheckedChanged(sender As Object, e As EventArgs) Handles chkClickOnceApp.CheckedChanged
        ' Skipped during rebinding. Otherwise the label tells whether the path field should hold a
        ' web URL to the .application file or a local process path.
        If (clearingTables) Then Exit Sub
        If chkClickOnceApp.Checked Then
            Me.lblProcessPath.Text = "Web-URL zur .application Datei"
        Else
            Me.lblProcessPath.Text = "Prozesspfad"
        End If
    End Sub
End Class
