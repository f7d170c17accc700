Imports System.Reflection

''' <summary>
''' xUnit builds a new instance for each test, so the constructor and Dispose give every test its
''' own temporary tree. FrmMonitorConfig.pathToConfig and the environment variables are
''' process-wide, and each new instance overwrites them.
''' </summary>
Public Class FrmMonitorConfigTests
    Implements IDisposable

    ''' <summary>
    ''' The same name is used for the service file in servicesFolder and as the event log source.
    ''' The tests expect the form to look for a service with this display name.
    ''' </summary>
    Private Const serviceName = "VELNEVIAService"
    ''' <summary>
    ''' GetRandomFileName gives each instance a fresh folder, so runs do not see each other's files.
    ''' Dispose deletes the whole tree.
    ''' </summary>
    Private ReadOnly folder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
    Private ReadOnly servicesFolder As String = Path.Combine(folder, "services")
    ''' <summary>
    ''' Every opened form is kept here so Dispose can dispose it before the folder is removed.
    ''' </summary>
    Private ReadOnly forms As New List(Of FrmMonitorConfig)

    Public Sub New()
        ' The trailing "/" is needed because ConfigManager appends "Processes.xml" straight to
        ' this path. The config folder is not created here: saveServices creates it on the first
        ' save, so until then readConfig finds no file and returns an empty table.
        FrmMonitorConfig.pathToConfig = Path.Combine(folder, "config") & "/"
        Directory.CreateDirectory(servicesFolder)
        ' ServiceController.GetServices reads this variable. Each file put into servicesFolder
        ' counts as one installed service, with the file name as its display name and the first
        ' line as its status.
        Environment.SetEnvironmentVariable("SERVICES_DIR", servicesFolder)
        ' Mono's local event log is pointed at a folder inside the temporary tree, so entries the
        ' tests write land there and Dispose removes them.
        Environment.SetEnvironmentVariable("MONO_EVENTLOG_TYPE", "local:" & Path.Combine(folder, "eventlog"))
    End Sub

    ''' <summary>Opens the main window as the program does.</summary>
    Private Function openForm() As FrmMonitorConfig
        Dim form As New FrmMonitorConfig()
        forms.Add(form)
        form.Show()
        ' DoEvents processes the window messages queued by Show, so the form has loaded before a
        ' test reads its controls.
        Application.DoEvents()
        Return form
    End Function

    ''' <summary>
    ''' Each name becomes a row added without values, so every other column takes readConfig's
    ''' defaults: TimerValue 5, MaxTries 3, the check columns False and the other strings empty.
    ''' readConfig loads any file already saved first, so repeated calls add to it.
    ''' </summary>
    Private Sub saveConfig(ParamArray names As String())
        Dim dtaSet = ConfigManager.readConfig()
        For Each name In names
            Dim row = dtaSet.Tables("Processes").Rows.Add()
            row("ProcessName") = name
        Next
        ConfigManager.saveServices(dtaSet)
    End Sub

    Private Function savedNames() As String()
        ' The names come back in the row order of the saved file.
        Return ConfigManager.readConfig().Tables("Processes").Rows.Cast(Of DataRow).Select(Function(r) CStr(r("ProcessName"))).ToArray()
    End Function

    Private Function serviceFile() As String
        Return Path.Combine(servicesFolder, serviceName)
    End Function

    Private Sub installService(ByVal status As String)
        ' This replaces the file with a single status line. Status parses the first line with
        ' Enum.Parse, so the text must be a ServiceControllerStatus name such as "Running" or
        ' "Stopped".
        File.WriteAllText(serviceFile(), status & Environment.NewLine)
    End Sub

    Private Sub type(ByVal box As TextBox, ByVal text As String)
        box.Text = text
        ' Setting Text alone raises no validation. ValidateChildren runs Validating on the form's
        ' controls, as leaving the field would.
        box.FindForm().ValidateChildren()
    End Sub

    ''' <summary>Clicks the centre of a cell, where its check box sits, through the grid's own mouse handling.</summary>
    Private Sub clickCell(ByVal form As FrmMonitorConfig, ByVal column As Integer, ByVal row As Integer)
        ' With False the whole cell rectangle is returned, even where it is clipped. For a cell at
        ' X 100 with width 50, the click lands at X 125.
        Dim cell = form.dtagridServices.GetCellDisplayRectangle(column, row, False)
        Dim args As New MouseEventArgs(MouseButtons.Left, 1, cell.X + cell.Width \ 2, cell.Y + cell.Height \ 2, 0)
        ' The protected handlers are called in the order of a real click, with the same arguments,
        ' and bypass the message loop. The grid therefore reacts before the method returns.
        For Each handler In {"OnMouseDown", "OnMouseUp", "OnClick", "OnMouseClick"}
            GetType(DataGridView).GetMethod(handler, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(form.dtagridServices, {args})
        Next
    End Sub

    <Fact>
    Public Sub StartFillsTheGridFromTheSavedConfiguration()
        saveConfig("notepad.exe", "calc.exe")
        Dim form = openForm()
        ' The grid keeps the saved order, so row 1 holds the second name. The editor shows the
        ' first row.
        Assert.Equal(2, form.dtagridServices.Rows.Count)
        Assert.Equal("calc.exe", form.dtagridServices.Rows(1).Cells(0).Value)
        Assert.Equal("notepad.exe", form.txtServiceName.Text)
    End Sub

    <Fact>
    Public Sub StatusShowsAndButtonsStartAndStopTheService()
        installService("Stopped")
        Dim form = openForm()
        Assert.Equal("Stopped", form.lblServiceStatus.Text)
        form.btnStartMonitorService.PerformClick()
        Assert.Equal("Running", File.ReadLines(serviceFile()).First())
        form.btnStopMonitorService.PerformClick()
        ' The label still reads "Running" after the stop click while the file already says
        ' Stopped. The test expects the label not to follow the stop at once.
        Assert.Equal("Running", form.lblServiceStatus.Text)
        Assert.Equal("Stopped", File.ReadLines(serviceFile()).First())
    End Sub

    <Fact>
    Public Sub StatusSaysWhenTheServiceIsMissing()
        ' Only a service with another name exists, so the lookup by display name finds nothing.
        File.WriteAllText(Path.Combine(servicesFolder, "OtherService"), "Running")
        Assert.Equal("Dienst nicht gefunden", openForm().lblServiceStatus.Text)
    End Sub

    <Fact>
    Public Sub ReloadSendsCommand130OnlyToARunningService()
        installService("Stopped")
        Dim form = openForm()
        Assert.Equal("Die Konfiguration konnte nicht neugeladen werden, da der Dienst nicht läuft.", MessageBoxes.Answer(AddressOf form.btnReloadConfig.PerformClick))
        ' The file is rewritten while the same form stays open. The test therefore expects the
        ' status to be checked at click time, not when the form opened.
        installService("Running")
        ' No box opens for a running service, so Answer returns an empty string. ExecuteCommand
        ' appends "130" as the second line of the file.
        Assert.Equal("", MessageBoxes.Answer(AddressOf form.btnReloadConfig.PerformClick))
        Assert.Equal({"Running", "130"}, File.ReadAllLines(serviceFile()))
    End Sub

    <Fact>
    Public Sub EventLogLineShowsTheNewestEntryOfTheService()
        Dim message = "Monitoring von notepad.exe gestartet, Abfrageintervall fünf Minuten, drei Versuche"
        EventLog.WriteEntry(serviceName, "Dienst gestartet")
        EventLog.WriteEntry(serviceName, message)
        ' An entry from another source, written last, must not be the one shown.
        EventLog.WriteEntry("OtherSource", "Fremder Eintrag")
        Dim form = openForm()
        ' The expected text uses the entry's own TimeWritten, so it is read back from the
        ' Application log by its message.
        Dim written = New EventLog("Application").Entries.Cast(Of EventLogEntry).Single(Function(e) e.Message = message).TimeWritten
        ' The label expects the first 70 characters of timestamp, space and message, followed by
        ' "..". The message here is long enough for Substring(0, 70) to succeed.
        Assert.Equal((written & " " & message).Substring(0, 70) & "..", form.lblEventLog.Text)
        Assert.Equal(message, form.ToolTipCtrl.GetToolTip(form.lblEventLog))
    End Sub

    <Fact>
    Public Sub NewMonitoringCarriesTheDefaultsAndIsSelected()
        saveConfig("notepad.exe")
        Dim form = openForm()
        form.btnNewMonitoring.PerformClick()
        ' The new row comes after the one saved row and becomes both current and selected.
        Assert.Equal(1, form.dtagridServices.CurrentRow.Index)
        Assert.True(form.dtagridServices.Rows(1).Selected)
        Assert.Equal("", form.txtServiceName.Text)
        ' The editor shows readConfig's column defaults: TimerValue 5 and MaxTries 3.
        Assert.Equal("5", form.txtTimerIntervall.Text)
        Assert.Equal("3", form.txtMaxTries.Text)
        Assert.False(form.chkRestartProcess.Checked Or form.chkMailNotification.Checked Or form.chkUseFullPath.Checked Or form.chkClickOnceApp.Checked)
        ' The recipient box stays disabled because MailNotification defaults to False.
        Assert.False(form.txtRecipientMail.Enabled)
    End Sub

    <Fact>
    Public Sub AddedAndEditedMonitoringIsSavedAndShownAgain()
        Dim form = openForm()
        form.btnNewMonitoring.PerformClick()
        type(form.txtServiceName, "backup.exe")
        type(form.txtServicePath, "/opt/backup/backup.exe")
        type(form.txtTimerIntervall, "15")
        ' The mail check box is set before the recipient is typed, because the recipient box is
        ' enabled only while mail notification is on.
        form.chkMailNotification.Checked = True
        type(form.txtRecipientMail, "admin@example.org")
        form.btnSave.PerformClick()

        Dim saved = ConfigManager.readConfig().Tables("Processes").Rows.Cast(Of DataRow).Single()
        Assert.Equal("/opt/backup/backup.exe", saved("ProcessPath"))
        ' The typed "15" is stored as the Integer column value 15.
        Assert.Equal(15, saved("TimerValue"))
        Assert.True(saved("MailNotification"))
        ' A second form reads the saved file afresh, so the row survives a new start.
        Dim again = openForm()
        Assert.Equal("backup.exe", again.dtagridServices.Rows(0).Cells(0).Value)
        Assert.Equal("admin@example.org", again.dtagridServices.Rows(0).Cells(4).Value)
    End Sub

    <Fact>
    Public Sub GridClicksAndCheckboxesDriveTheEditor()
        saveConfig("notepad.exe")
        Dim form = openForm()
        ' Column 2 is the restart check box cell and column 3 the mail cell. Each click flips the
        ' matching editor check box, and the mail cell also switches the recipient box.
        clickCell(form, 2, 0)
        Assert.True(form.chkRestartProcess.Checked)
        clickCell(form, 2, 0)
        Assert.False(form.chkRestartProcess.Checked)
        clickCell(form, 3, 0)
        Assert.True(form.chkMailNotification.Checked)
        Assert.True(form.txtRecipientMail.Enabled)
        clickCell(form, 3, 0)
        Assert.False(form.chkMailNotification.Checked)
        Assert.False(form.txtRecipientMail.Enabled)
        ' Both cells are switched on again so the save has two True values to write.
        clickCell(form, 2, 0)
        clickCell(form, 3, 0)
        form.btnSave.PerformClick()
        Dim saved = ConfigManager.readConfig().Tables("Processes").Rows(0)
        Assert.True(saved("RestartProcess") And saved("MailNotification"))
        form.chkClickOnceApp.Checked = True
        ' The label of the path field follows the ClickOnce check box in both directions.
        Assert.Equal("Web-URL zur .application Datei", form.lblProcessPath.Text)
        form.chkClickOnceApp.Checked = False
        Assert.Equal("Prozesspfad", form.lblProcessPath.Text)
    End Sub

    <Fact>
    Public Sub DeletedMonitoringIsGoneAfterSave()
        saveConfig("notepad.exe", "calc.exe")
        Dim form = openForm()
        ' Setting CurrentCell chooses which row the delete button removes.
        form.dtagridServices.CurrentCell = form.dtagridServices.Rows(1).Cells(0)
        form.btnDeleteMonitoring.PerformClick()
        form.btnSave.PerformClick()
        Assert.Equal({"notepad.exe"}, savedNames())

        ' Of two rows with the same name, the selected one goes.
        form.btnNewMonitoring.PerformClick()
        type(form.txtServiceName, "notepad.exe")
        type(form.txtServicePath, "/opt/notepad.exe")
        form.btnDeleteMonitoring.PerformClick()
        form.btnSave.PerformClick()
        ' The deleted row was the new one, which had a path, so the remaining row keeps the empty
        ' ProcessPath from saveConfig.
        Assert.Equal("", ConfigManager.readConfig().Tables("Processes").Rows.Cast(Of DataRow).Single()("ProcessPath"))
    End Sub

    <Fact>
    Public Sub DeleteWithoutARowIsReported()
        Dim form = openForm()
        ' With no rows at all, delete reports an error. Only the fixed prefix of the text is
        ' compared.
        Assert.StartsWith("Die Überwachung konnte nicht gelöscht werden: ", MessageBoxes.Answer(AddressOf form.btnDeleteMonitoring.PerformClick))
    End Sub

    <Fact>
    Public Sub ResetDropsUnsavedEdits()
        saveConfig("notepad.exe")
        Dim form = openForm()
        type(form.txtServiceName, "changed.exe")
        form.btnNewMonitoring.PerformClick()
        ' Reset drops both the typed name and the unsaved new row and shows the saved file again.
        form.btnReset.PerformClick()
        Assert.Equal(1, form.dtagridServices.Rows.Count)
        Assert.Equal("notepad.exe", form.dtagridServices.Rows(0).Cells(0).Value)
        Assert.Equal("notepad.exe", form.txtServiceName.Text)
    End Sub

    <Fact>
    Public Sub SaveOffersARunningServiceToReload()
        installService("Running")
        saveConfig("notepad.exe")
        Dim form = openForm()
        ' With No, nothing is appended to the service file.
        Assert.Equal("Soll der Dienst die Konfiguration neu laden?", MessageBoxes.Answer(AddressOf form.btnSave.PerformClick, DialogResult.No))
        Assert.Equal({"Running"}, File.ReadAllLines(serviceFile()))
        MessageBoxes.Answer(AddressOf form.btnSave.PerformClick, DialogResult.Yes)
        ' Each save asks again while the service runs, and Yes appends "130".
        Assert.Equal({"Running", "130"}, File.ReadAllLines(serviceFile()))
    End Sub

    <Fact>
    Public Sub SmtpPanelOpensWithTheConfigFolderAndCloses()
        Dim form = openForm()
        Dim mailControl = form.Usc_smtpmail
        form.btnSetSmtp.PerformClick()
        Assert.True(form.panelSmtpConfig.Visible)
        ' Controls.Find with True also searches nested controls. A hidden lblConfigPathNotSet
        ' means the mail control has received a config path.
        Assert.False(mailControl.Controls.Find("lblConfigPathNotSet", True).Single().Visible)
        form.btnCancelSmtpConfig.PerformClick()
        Assert.False(form.panelSmtpConfig.Visible)
        form.btnSetSmtp.PerformClick()
        ' Clicking the form itself, through its protected OnClick, is expected to close the panel
        ' as well.
        GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(form, {EventArgs.Empty})
        Assert.False(form.panelSmtpConfig.Visible)
        form.btnSetSmtp.PerformClick()
        DirectCast(mailControl.Controls.Find("btnSaveSmtp", True).Single(), Button).PerformClick()
        Assert.False(form.panelSmtpConfig.Visible)
        ' The mail control saves into the same folder as Processes.xml.
        Assert.True(File.Exists(FrmMonitorConfig.pathToConfig & "SmtpConfig.xml"))
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        forms.ForEach(Sub(f) f.Dispose())
        ' The forms are disposed before the recursive delete removes config, services and event
        ' log files.
        Directory.Delete(folder, True)
    End Sub

End Class
