<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmMonitorConfig
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmMonitorConfig))
        Me.dtagridServices = New System.Windows.Forms.DataGridView()
        Me.grpProcessEditor = New System.Windows.Forms.GroupBox()
        Me.chkClickOnceApp = New System.Windows.Forms.CheckBox()
        Me.txtMaxTries = New System.Windows.Forms.TextBox()
        Me.lblCntMaxTries = New System.Windows.Forms.Label()
        Me.chkUseFullPath = New System.Windows.Forms.CheckBox()
        Me.txtTimerIntervall = New System.Windows.Forms.TextBox()
        Me.btnDeleteMonitoring = New System.Windows.Forms.Button()
        Me.lblTimer = New System.Windows.Forms.Label()
        Me.txtRecipientMail = New System.Windows.Forms.TextBox()
        Me.chkMailNotification = New System.Windows.Forms.CheckBox()
        Me.chkRestartProcess = New System.Windows.Forms.CheckBox()
        Me.txtServicePath = New System.Windows.Forms.TextBox()
        Me.txtServiceName = New System.Windows.Forms.TextBox()
        Me.lblProcessPath = New System.Windows.Forms.Label()
        Me.lblProcessName = New System.Windows.Forms.Label()
        Me.btnSetSmtp = New System.Windows.Forms.Button()
        Me.lblService = New System.Windows.Forms.Label()
        Me.lblServiceStatus = New System.Windows.Forms.Label()
        Me.grpMonitorService = New System.Windows.Forms.GroupBox()
        Me.lblEventLog = New System.Windows.Forms.Label()
        Me.btnReloadConfig = New System.Windows.Forms.Button()
        Me.btnStopMonitorService = New System.Windows.Forms.Button()
        Me.btnStartMonitorService = New System.Windows.Forms.Button()
        Me.panelSmtpConfig = New System.Windows.Forms.Panel()
        Me.btnCancelSmtpConfig = New System.Windows.Forms.Button()
        Me.Usc_smtpmail = New usc_errorMail.usc_mail()
        Me.btnReset = New System.Windows.Forms.Button()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.btnNewMonitoring = New System.Windows.Forms.Button()
        Me.ToolTipCtrl = New System.Windows.Forms.ToolTip(Me.components)
        CType(Me.dtagridServices, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpProcessEditor.SuspendLayout()
        Me.grpMonitorService.SuspendLayout()
        Me.panelSmtpConfig.SuspendLayout()
        Me.SuspendLayout()
        '
        'dtagridServices
        '
        Me.dtagridServices.AllowUserToAddRows = False
        Me.dtagridServices.AllowUserToDeleteRows = False
        Me.dtagridServices.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.dtagridServices.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dtagridServices.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dtagridServices.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dtagridServices.Location = New System.Drawing.Point(27, 95)
        Me.dtagridServices.MultiSelect = False
        Me.dtagridServices.Name = "dtagridServices"
        Me.dtagridServices.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dtagridServices.Size = New System.Drawing.Size(426, 199)
        Me.dtagridServices.TabIndex = 0
        '
        'grpProcessEditor
        '
        Me.grpProcessEditor.Controls.Add(Me.chkClickOnceApp)
        Me.grpProcessEditor.Controls.Add(Me.txtMaxTries)
        Me.grpProcessEditor.Controls.Add(Me.lblCntMaxTries)
        Me.grpProcessEditor.Controls.Add(Me.chkUseFullPath)
        Me.grpProcessEditor.Controls.Add(Me.txtTimerIntervall)
        Me.grpProcessEditor.Controls.Add(Me.btnDeleteMonitoring)
        Me.grpProcessEditor.Controls.Add(Me.lblTimer)
        Me.grpProcessEditor.Controls.Add(Me.txtRecipientMail)
        Me.grpProcessEditor.Controls.Add(Me.chkMailNotification)
        Me.grpProcessEditor.Controls.Add(Me.chkRestartProcess)
        Me.grpProcessEditor.Controls.Add(Me.txtServicePath)
        Me.grpProcessEditor.Controls.Add(Me.txtServiceName)
        Me.grpProcessEditor.Controls.Add(Me.lblProcessPath)
        Me.grpProcessEditor.Controls.Add(Me.lblProcessName)
        Me.grpProcessEditor.Location = New System.Drawing.Point(459, 12)
        Me.grpProcessEditor.Name = "grpProcessEditor"
        Me.grpProcessEditor.Size = New System.Drawing.Size(340, 282)
        Me.grpProcessEditor.TabIndex = 15
        Me.grpProcessEditor.TabStop = False
        Me.grpProcessEditor.Text = "Selektierte Überwachung"
        '
        'chkClickOnceApp
        '
        Me.chkClickOnceApp.AutoSize = True
        Me.chkClickOnceApp.Location = New System.Drawing.Point(19, 42)
        Me.chkClickOnceApp.Name = "chkClickOnceApp"
        Me.chkClickOnceApp.Size = New System.Drawing.Size(221, 17)
        Me.chkClickOnceApp.TabIndex = 81
        Me.chkClickOnceApp.Text = "Programm ist eine ClickOnce-Anwendung"
        Me.chkClickOnceApp.UseVisualStyleBackColor = True
        '
        'txtMaxTries
        '
        Me.txtMaxTries.Location = New System.Drawing.Point(153, 166)
        Me.txtMaxTries.Name = "txtMaxTries"
        Me.txtMaxTries.Size = New System.Drawing.Size(42, 20)
        Me.txtMaxTries.TabIndex = 80
        '
        'lblCntMaxTries
        '
        Me.lblCntMaxTries.AutoSize = True
        Me.lblCntMaxTries.Location = New System.Drawing.Point(16, 169)
        Me.lblCntMaxTries.Name = "lblCntMaxTries"
        Me.lblCntMaxTries.Size = New System.Drawing.Size(75, 13)
        Me.lblCntMaxTries.TabIndex = 79
        Me.lblCntMaxTries.Text = "Versuchs-Limit"
        '
        'chkUseFullPath
        '
        Me.chkUseFullPath.AutoSize = True
        Me.chkUseFullPath.Enabled = False
        Me.chkUseFullPath.Location = New System.Drawing.Point(19, 195)
        Me.chkUseFullPath.Name = "chkUseFullPath"
        Me.chkUseFullPath.Size = New System.Drawing.Size(160, 17)
        Me.chkUseFullPath.TabIndex = 78
        Me.chkUseFullPath.Text = "Kompletten Pfad verwenden"
        Me.chkUseFullPath.UseVisualStyleBackColor = True
        '
        'txtTimerIntervall
        '
        Me.txtTimerIntervall.Location = New System.Drawing.Point(153, 141)
        Me.txtTimerIntervall.Name = "txtTimerIntervall"
        Me.txtTimerIntervall.Size = New System.Drawing.Size(42, 20)
        Me.txtTimerIntervall.TabIndex = 11
        '
        'btnDeleteMonitoring
        '
        Me.btnDeleteMonitoring.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnDeleteMonitoring.Image = My.Resources.Resources.dialogCancel
        Me.btnDeleteMonitoring.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnDeleteMonitoring.Location = New System.Drawing.Point(296, 57)
        Me.btnDeleteMonitoring.Name = "btnDeleteMonitoring"
        Me.btnDeleteMonitoring.Size = New System.Drawing.Size(34, 33)
        Me.btnDeleteMonitoring.TabIndex = 13
        Me.btnDeleteMonitoring.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnDeleteMonitoring.UseVisualStyleBackColor = True
        '
        'lblTimer
        '
        Me.lblTimer.AutoSize = True
        Me.lblTimer.Location = New System.Drawing.Point(16, 144)
        Me.lblTimer.Name = "lblTimer"
        Me.lblTimer.Size = New System.Drawing.Size(131, 13)
        Me.lblTimer.TabIndex = 10
        Me.lblTimer.Text = "Abfrage-Intervall (Minuten)"
        '
        'txtRecipientMail
        '
        Me.txtRecipientMail.Location = New System.Drawing.Point(35, 252)
        Me.txtRecipientMail.Name = "txtRecipientMail"
        Me.txtRecipientMail.Size = New System.Drawing.Size(143, 20)
        Me.txtRecipientMail.TabIndex = 9
        '
        'chkMailNotification
        '
        Me.chkMailNotification.AutoSize = True
        Me.chkMailNotification.Location = New System.Drawing.Point(19, 229)
        Me.chkMailNotification.Name = "chkMailNotification"
        Me.chkMailNotification.Size = New System.Drawing.Size(159, 17)
        Me.chkMailNotification.TabIndex = 8
        Me.chkMailNotification.Text = "E-Mail Benachrichtigung an:"
        Me.chkMailNotification.UseVisualStyleBackColor = True
        '
        'chkRestartProcess
        '
        Me.chkRestartProcess.AutoSize = True
        Me.chkRestartProcess.Location = New System.Drawing.Point(19, 212)
        Me.chkRestartProcess.Name = "chkRestartProcess"
        Me.chkRestartProcess.Size = New System.Drawing.Size(176, 17)
        Me.chkRestartProcess.TabIndex = 7
        Me.chkRestartProcess.Text = "Prozess automatisch neustarten"
        Me.chkRestartProcess.UseVisualStyleBackColor = True
        '
        'txtServicePath
        '
        Me.txtServicePath.Location = New System.Drawing.Point(19, 83)
        Me.txtServicePath.Name = "txtServicePath"
        Me.txtServicePath.Size = New System.Drawing.Size(249, 20)
        Me.txtServicePath.TabIndex = 6
        '
        'txtServiceName
        '
        Me.txtServiceName.Location = New System.Drawing.Point(105, 16)
        Me.txtServiceName.Name = "txtServiceName"
        Me.txtServiceName.Size = New System.Drawing.Size(181, 20)
        Me.txtServiceName.TabIndex = 5
        '
        'lblProcessPath
        '
        Me.lblProcessPath.AutoSize = True
        Me.lblProcessPath.Location = New System.Drawing.Point(16, 67)
        Me.lblProcessPath.Name = "lblProcessPath"
        Me.lblProcessPath.Size = New System.Drawing.Size(65, 13)
        Me.lblProcessPath.TabIndex = 4
        Me.lblProcessPath.Text = "Prozesspfad"
        '
        'lblProcessName
        '
        Me.lblProcessName.AutoSize = True
        Me.lblProcessName.Location = New System.Drawing.Point(16, 19)
        Me.lblProcessName.Name = "lblProcessName"
        Me.lblProcessName.Size = New System.Drawing.Size(70, 13)
        Me.lblProcessName.TabIndex = 3
        Me.lblProcessName.Text = "Prozessname"
        '
        'btnSetSmtp
        '
        Me.btnSetSmtp.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.btnSetSmtp.Location = New System.Drawing.Point(27, 299)
        Me.btnSetSmtp.Name = "btnSetSmtp"
        Me.btnSetSmtp.Size = New System.Drawing.Size(116, 36)
        Me.btnSetSmtp.TabIndex = 78
        Me.btnSetSmtp.Text = "SMTP-Server Konfiguraton"
        Me.btnSetSmtp.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnSetSmtp.UseVisualStyleBackColor = True
        '
        'lblService
        '
        Me.lblService.AutoSize = True
        Me.lblService.Location = New System.Drawing.Point(3, 51)
        Me.lblService.Name = "lblService"
        Me.lblService.Size = New System.Drawing.Size(43, 13)
        Me.lblService.TabIndex = 79
        Me.lblService.Text = "Status: "
        '
        'lblServiceStatus
        '
        Me.lblServiceStatus.AutoSize = True
        Me.lblServiceStatus.Location = New System.Drawing.Point(47, 51)
        Me.lblServiceStatus.Name = "lblServiceStatus"
        Me.lblServiceStatus.Size = New System.Drawing.Size(39, 13)
        Me.lblServiceStatus.TabIndex = 80
        Me.lblServiceStatus.Text = "warte.."
        '
        'grpMonitorService
        '
        Me.grpMonitorService.Controls.Add(Me.lblEventLog)
        Me.grpMonitorService.Controls.Add(Me.btnReloadConfig)
        Me.grpMonitorService.Controls.Add(Me.btnStopMonitorService)
        Me.grpMonitorService.Controls.Add(Me.lblService)
        Me.grpMonitorService.Controls.Add(Me.btnStartMonitorService)
        Me.grpMonitorService.Controls.Add(Me.lblServiceStatus)
        Me.grpMonitorService.Location = New System.Drawing.Point(27, 4)
        Me.grpMonitorService.Name = "grpMonitorService"
        Me.grpMonitorService.Size = New System.Drawing.Size(426, 85)
        Me.grpMonitorService.TabIndex = 82
        Me.grpMonitorService.TabStop = False
        Me.grpMonitorService.Text = "Monitor-Dienst"
        '
        'lblEventLog
        '
        Me.lblEventLog.AutoSize = True
        Me.lblEventLog.Location = New System.Drawing.Point(4, 67)
        Me.lblEventLog.Name = "lblEventLog"
        Me.lblEventLog.Size = New System.Drawing.Size(81, 13)
        Me.lblEventLog.TabIndex = 83
        Me.lblEventLog.Text = "Lese Eventlog.."
        '
        'btnReloadConfig
        '
        Me.btnReloadConfig.Image = My.Resources.Resources.refresh
        Me.btnReloadConfig.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnReloadConfig.Location = New System.Drawing.Point(7, 16)
        Me.btnReloadConfig.Name = "btnReloadConfig"
        Me.btnReloadConfig.Size = New System.Drawing.Size(34, 33)
        Me.btnReloadConfig.TabIndex = 82
        Me.btnReloadConfig.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnReloadConfig.UseVisualStyleBackColor = True
        '
        'btnStopMonitorService
        '
        Me.btnStopMonitorService.Image = My.Resources.Resources.stopServer
        Me.btnStopMonitorService.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnStopMonitorService.Location = New System.Drawing.Point(87, 16)
        Me.btnStopMonitorService.Name = "btnStopMonitorService"
        Me.btnStopMonitorService.Size = New System.Drawing.Size(35, 33)
        Me.btnStopMonitorService.TabIndex = 81
        Me.btnStopMonitorService.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnStopMonitorService.UseVisualStyleBackColor = True
        '
        'btnStartMonitorService
        '
        Me.btnStartMonitorService.Image = CType(resources.GetObject("btnStartMonitorService.Image"), System.Drawing.Image)
        Me.btnStartMonitorService.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnStartMonitorService.Location = New System.Drawing.Point(47, 16)
        Me.btnStartMonitorService.Name = "btnStartMonitorService"
        Me.btnStartMonitorService.Size = New System.Drawing.Size(34, 33)
        Me.btnStartMonitorService.TabIndex = 77
        Me.btnStartMonitorService.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnStartMonitorService.UseVisualStyleBackColor = True
        '
        'panelSmtpConfig
        '
        Me.panelSmtpConfig.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panelSmtpConfig.Controls.Add(Me.btnCancelSmtpConfig)
        Me.panelSmtpConfig.Controls.Add(Me.Usc_smtpmail)
        Me.panelSmtpConfig.Location = New System.Drawing.Point(28, 95)
        Me.panelSmtpConfig.Name = "panelSmtpConfig"
        Me.panelSmtpConfig.Size = New System.Drawing.Size(477, 205)
        Me.panelSmtpConfig.TabIndex = 84
        Me.panelSmtpConfig.Visible = False
        '
        'btnCancelSmtpConfig
        '
        Me.btnCancelSmtpConfig.Image = My.Resources.Resources.dialogCancel
        Me.btnCancelSmtpConfig.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCancelSmtpConfig.Location = New System.Drawing.Point(428, 35)
        Me.btnCancelSmtpConfig.Name = "btnCancelSmtpConfig"
        Me.btnCancelSmtpConfig.Size = New System.Drawing.Size(32, 32)
        Me.btnCancelSmtpConfig.TabIndex = 85
        Me.btnCancelSmtpConfig.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnCancelSmtpConfig.UseVisualStyleBackColor = True
        '
        'Usc_smtpmail
        '
        Me.Usc_smtpmail.Location = New System.Drawing.Point(3, 4)
        Me.Usc_smtpmail.Name = "Usc_smtpmail"
        Me.Usc_smtpmail.Size = New System.Drawing.Size(467, 196)
        Me.Usc_smtpmail.TabIndex = 86
        '
        'btnReset
        '
        Me.btnReset.Image = My.Resources.Resources.dialogCancel
        Me.btnReset.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnReset.Location = New System.Drawing.Point(594, 341)
        Me.btnReset.Name = "btnReset"
        Me.btnReset.Size = New System.Drawing.Size(105, 32)
        Me.btnReset.TabIndex = 75
        Me.btnReset.Text = "Zurücksetzen"
        Me.btnReset.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnReset.UseVisualStyleBackColor = True
        '
        'btnSave
        '
        Me.btnSave.Image = My.Resources.Resources.dialogOk
        Me.btnSave.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSave.Location = New System.Drawing.Point(705, 341)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(88, 32)
        Me.btnSave.TabIndex = 76
        Me.btnSave.Text = "Speichern"
        Me.btnSave.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'btnNewMonitoring
        '
        Me.btnNewMonitoring.Image = My.Resources.Resources.add
        Me.btnNewMonitoring.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnNewMonitoring.Location = New System.Drawing.Point(337, 299)
        Me.btnNewMonitoring.Name = "btnNewMonitoring"
        Me.btnNewMonitoring.Size = New System.Drawing.Size(116, 36)
        Me.btnNewMonitoring.TabIndex = 14
        Me.btnNewMonitoring.Text = "Überwachung hinzufügen"
        Me.btnNewMonitoring.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnNewMonitoring.UseVisualStyleBackColor = True
        '
        'FrmMonitorConfig
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(811, 382)
        Me.Controls.Add(Me.panelSmtpConfig)
        Me.Controls.Add(Me.grpMonitorService)
        Me.Controls.Add(Me.btnSetSmtp)
        Me.Controls.Add(Me.btnReset)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.grpProcessEditor)
        Me.Controls.Add(Me.dtagridServices)
        Me.Controls.Add(Me.btnNewMonitoring)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FrmMonitorConfig"
        Me.Text = "Konfigurationsprogramm für den Monitordienst"
        CType(Me.dtagridServices, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpProcessEditor.ResumeLayout(False)
        Me.grpProcessEditor.PerformLayout()
        Me.grpMonitorService.ResumeLayout(False)
        Me.grpMonitorService.PerformLayout()
        Me.panelSmtpConfig.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents dtagridServices As System.Windows.Forms.DataGridView
    Friend WithEvents btnNewMonitoring As System.Windows.Forms.Button
    Friend WithEvents btnDeleteMonitoring As System.Windows.Forms.Button
    Friend WithEvents grpProcessEditor As System.Windows.Forms.GroupBox
    Friend WithEvents txtServiceName As System.Windows.Forms.TextBox
    Friend WithEvents lblProcessPath As System.Windows.Forms.Label
    Friend WithEvents lblProcessName As System.Windows.Forms.Label
    Friend WithEvents txtServicePath As System.Windows.Forms.TextBox
    Friend WithEvents chkRestartProcess As System.Windows.Forms.CheckBox
    Friend WithEvents chkMailNotification As System.Windows.Forms.CheckBox
    Friend WithEvents txtRecipientMail As System.Windows.Forms.TextBox
    Friend WithEvents lblTimer As System.Windows.Forms.Label
    Friend WithEvents txtTimerIntervall As System.Windows.Forms.TextBox
    Friend WithEvents btnReset As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnStartMonitorService As System.Windows.Forms.Button
    Friend WithEvents chkUseFullPath As System.Windows.Forms.CheckBox
    Friend WithEvents btnSetSmtp As System.Windows.Forms.Button
    Friend WithEvents lblCntMaxTries As System.Windows.Forms.Label
    Friend WithEvents txtMaxTries As System.Windows.Forms.TextBox
    Friend WithEvents lblService As System.Windows.Forms.Label
    Friend WithEvents lblServiceStatus As System.Windows.Forms.Label
    Friend WithEvents btnStopMonitorService As System.Windows.Forms.Button
    Friend WithEvents grpMonitorService As System.Windows.Forms.GroupBox
    Friend WithEvents btnReloadConfig As System.Windows.Forms.Button
    Friend WithEvents panelSmtpConfig As System.Windows.Forms.Panel
    Friend WithEvents btnCancelSmtpConfig As System.Windows.Forms.Button
    Friend WithEvents lblEventLog As System.Windows.Forms.Label
    Friend WithEvents chkClickOnceApp As System.Windows.Forms.CheckBox
    Friend WithEvents Usc_smtpmail As usc_errorMail.usc_mail
    Friend WithEvents ToolTipCtrl As System.Windows.Forms.ToolTip
End Class
