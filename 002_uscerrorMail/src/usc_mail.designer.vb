<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class usc_mail
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.txtDefaultRecipient = New System.Windows.Forms.TextBox
        Me.btnSendTestMail = New System.Windows.Forms.Button
        Me.lblDefaultRecipient = New System.Windows.Forms.Label
        Me.txtSmtpPassword = New System.Windows.Forms.TextBox
        Me.lblSmtpPassword = New System.Windows.Forms.Label
        Me.txtSmtpUser = New System.Windows.Forms.TextBox
        Me.txtSmtpPort = New System.Windows.Forms.TextBox
        Me.lblSmtpUser = New System.Windows.Forms.Label
        Me.tabSmtp = New System.Windows.Forms.TabControl
        Me.tabPageSmtp = New System.Windows.Forms.TabPage
        Me.lblConfigPathNotSet = New System.Windows.Forms.Label
        Me.btnSaveSmtp = New System.Windows.Forms.Button
        Me.chkSendStatusMails = New System.Windows.Forms.CheckBox
        Me.lblStatusMails = New System.Windows.Forms.Label
        Me.chkSendErrorMails = New System.Windows.Forms.CheckBox
        Me.lblSmtpPort = New System.Windows.Forms.Label
        Me.txtSmtpHost = New System.Windows.Forms.TextBox
        Me.lblHost = New System.Windows.Forms.Label
        Me.tabSmtp.SuspendLayout()
        Me.tabPageSmtp.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtDefaultRecipient
        '
        Me.txtDefaultRecipient.Location = New System.Drawing.Point(123, 104)
        Me.txtDefaultRecipient.Name = "txtDefaultRecipient"
        Me.txtDefaultRecipient.Size = New System.Drawing.Size(123, 20)
        Me.txtDefaultRecipient.TabIndex = 10
        '
        'btnSendTestMail
        '
        Me.btnSendTestMail.Location = New System.Drawing.Point(274, 102)
        Me.btnSendTestMail.Name = "btnSendTestMail"
        Me.btnSendTestMail.Size = New System.Drawing.Size(122, 23)
        Me.btnSendTestMail.TabIndex = 9
        Me.btnSendTestMail.Text = "Testmail senden"
        Me.btnSendTestMail.UseVisualStyleBackColor = True
        '
        'lblDefaultRecipient
        '
        Me.lblDefaultRecipient.AutoSize = True
        Me.lblDefaultRecipient.Location = New System.Drawing.Point(6, 107)
        Me.lblDefaultRecipient.Name = "lblDefaultRecipient"
        Me.lblDefaultRecipient.Size = New System.Drawing.Size(104, 13)
        Me.lblDefaultRecipient.TabIndex = 8
        Me.lblDefaultRecipient.Text = "Standard-Empfänger"
        '
        'txtSmtpPassword
        '
        Me.txtSmtpPassword.Location = New System.Drawing.Point(327, 74)
        Me.txtSmtpPassword.Name = "txtSmtpPassword"
        Me.txtSmtpPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtSmtpPassword.Size = New System.Drawing.Size(69, 20)
        Me.txtSmtpPassword.TabIndex = 7
        '
        'lblSmtpPassword
        '
        Me.lblSmtpPassword.AutoSize = True
        Me.lblSmtpPassword.Location = New System.Drawing.Point(271, 77)
        Me.lblSmtpPassword.Name = "lblSmtpPassword"
        Me.lblSmtpPassword.Size = New System.Drawing.Size(50, 13)
        Me.lblSmtpPassword.TabIndex = 6
        Me.lblSmtpPassword.Text = "Passwort"
        '
        'txtSmtpUser
        '
        Me.txtSmtpUser.Location = New System.Drawing.Point(123, 74)
        Me.txtSmtpUser.Name = "txtSmtpUser"
        Me.txtSmtpUser.Size = New System.Drawing.Size(123, 20)
        Me.txtSmtpUser.TabIndex = 5
        '
        'txtSmtpPort
        '
        Me.txtSmtpPort.Location = New System.Drawing.Point(327, 45)
        Me.txtSmtpPort.Name = "txtSmtpPort"
        Me.txtSmtpPort.Size = New System.Drawing.Size(69, 20)
        Me.txtSmtpPort.TabIndex = 3
        '
        'lblSmtpUser
        '
        Me.lblSmtpUser.AutoSize = True
        Me.lblSmtpUser.Location = New System.Drawing.Point(6, 77)
        Me.lblSmtpUser.Name = "lblSmtpUser"
        Me.lblSmtpUser.Size = New System.Drawing.Size(29, 13)
        Me.lblSmtpUser.TabIndex = 4
        Me.lblSmtpUser.Text = "User"
        '
        'tabSmtp
        '
        Me.tabSmtp.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tabSmtp.Controls.Add(Me.tabPageSmtp)
        Me.tabSmtp.Location = New System.Drawing.Point(0, 3)
        Me.tabSmtp.Name = "tabSmtp"
        Me.tabSmtp.SelectedIndex = 0
        Me.tabSmtp.Size = New System.Drawing.Size(467, 188)
        Me.tabSmtp.TabIndex = 2
        '
        'tabPageSmtp
        '
        Me.tabPageSmtp.Controls.Add(Me.lblConfigPathNotSet)
        Me.tabPageSmtp.Controls.Add(Me.btnSaveSmtp)
        Me.tabPageSmtp.Controls.Add(Me.chkSendStatusMails)
        Me.tabPageSmtp.Controls.Add(Me.lblStatusMails)
        Me.tabPageSmtp.Controls.Add(Me.chkSendErrorMails)
        Me.tabPageSmtp.Controls.Add(Me.txtDefaultRecipient)
        Me.tabPageSmtp.Controls.Add(Me.btnSendTestMail)
        Me.tabPageSmtp.Controls.Add(Me.lblDefaultRecipient)
        Me.tabPageSmtp.Controls.Add(Me.txtSmtpPassword)
        Me.tabPageSmtp.Controls.Add(Me.lblSmtpPassword)
        Me.tabPageSmtp.Controls.Add(Me.txtSmtpUser)
        Me.tabPageSmtp.Controls.Add(Me.lblSmtpUser)
        Me.tabPageSmtp.Controls.Add(Me.txtSmtpPort)
        Me.tabPageSmtp.Controls.Add(Me.lblSmtpPort)
        Me.tabPageSmtp.Controls.Add(Me.txtSmtpHost)
        Me.tabPageSmtp.Controls.Add(Me.lblHost)
        Me.tabPageSmtp.Location = New System.Drawing.Point(4, 22)
        Me.tabPageSmtp.Name = "tabPageSmtp"
        Me.tabPageSmtp.Padding = New System.Windows.Forms.Padding(3)
        Me.tabPageSmtp.Size = New System.Drawing.Size(459, 162)
        Me.tabPageSmtp.TabIndex = 0
        Me.tabPageSmtp.Text = "SMTP-Einstellungen"
        Me.tabPageSmtp.UseVisualStyleBackColor = True
        '
        'lblConfigPathNotSet
        '
        Me.lblConfigPathNotSet.AutoSize = True
        Me.lblConfigPathNotSet.Location = New System.Drawing.Point(6, 136)
        Me.lblConfigPathNotSet.Name = "lblConfigPathNotSet"
        Me.lblConfigPathNotSet.Size = New System.Drawing.Size(257, 13)
        Me.lblConfigPathNotSet.TabIndex = 15
        Me.lblConfigPathNotSet.Text = "Pfad zur Konfigurationsdatei wurde nicht angegeben!"
        '
        'btnSaveSmtp
        '
        Me.btnSaveSmtp.Location = New System.Drawing.Point(274, 131)
        Me.btnSaveSmtp.Name = "btnSaveSmtp"
        Me.btnSaveSmtp.Size = New System.Drawing.Size(122, 23)
        Me.btnSaveSmtp.TabIndex = 14
        Me.btnSaveSmtp.Text = "Speichern"
        Me.btnSaveSmtp.UseVisualStyleBackColor = True
        '
        'chkSendStatusMails
        '
        Me.chkSendStatusMails.AutoSize = True
        Me.chkSendStatusMails.Location = New System.Drawing.Point(123, 22)
        Me.chkSendStatusMails.Name = "chkSendStatusMails"
        Me.chkSendStatusMails.Size = New System.Drawing.Size(123, 17)
        Me.chkSendStatusMails.TabIndex = 13
        Me.chkSendStatusMails.Text = "Status-Informationen"
        Me.chkSendStatusMails.UseVisualStyleBackColor = True
        '
        'lblStatusMails
        '
        Me.lblStatusMails.AutoSize = True
        Me.lblStatusMails.Location = New System.Drawing.Point(6, 10)
        Me.lblStatusMails.Name = "lblStatusMails"
        Me.lblStatusMails.Size = New System.Drawing.Size(102, 13)
        Me.lblStatusMails.TabIndex = 12
        Me.lblStatusMails.Text = "Mails versenden für:"
        '
        'chkSendErrorMails
        '
        Me.chkSendErrorMails.AutoSize = True
        Me.chkSendErrorMails.Location = New System.Drawing.Point(123, 6)
        Me.chkSendErrorMails.Name = "chkSendErrorMails"
        Me.chkSendErrorMails.Size = New System.Drawing.Size(98, 17)
        Me.chkSendErrorMails.TabIndex = 11
        Me.chkSendErrorMails.Text = "Kritische Fehler"
        Me.chkSendErrorMails.UseVisualStyleBackColor = True
        '
        'lblSmtpPort
        '
        Me.lblSmtpPort.AutoSize = True
        Me.lblSmtpPort.Location = New System.Drawing.Point(271, 48)
        Me.lblSmtpPort.Name = "lblSmtpPort"
        Me.lblSmtpPort.Size = New System.Drawing.Size(26, 13)
        Me.lblSmtpPort.TabIndex = 2
        Me.lblSmtpPort.Text = "Port"
        '
        'txtSmtpHost
        '
        Me.txtSmtpHost.Location = New System.Drawing.Point(123, 45)
        Me.txtSmtpHost.Name = "txtSmtpHost"
        Me.txtSmtpHost.Size = New System.Drawing.Size(123, 20)
        Me.txtSmtpHost.TabIndex = 1
        '
        'lblHost
        '
        Me.lblHost.AutoSize = True
        Me.lblHost.Location = New System.Drawing.Point(6, 48)
        Me.lblHost.Name = "lblHost"
        Me.lblHost.Size = New System.Drawing.Size(62, 13)
        Me.lblHost.TabIndex = 0
        Me.lblHost.Text = "SMTP-Host"
        '
        'usc_mail
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.tabSmtp)
        Me.Name = "usc_mail"
        Me.Size = New System.Drawing.Size(467, 196)
        Me.tabSmtp.ResumeLayout(False)
        Me.tabPageSmtp.ResumeLayout(False)
        Me.tabPageSmtp.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents txtDefaultRecipient As System.Windows.Forms.TextBox
    Friend WithEvents btnSendTestMail As System.Windows.Forms.Button
    Friend WithEvents lblDefaultRecipient As System.Windows.Forms.Label
    Friend WithEvents txtSmtpPassword As System.Windows.Forms.TextBox
    Friend WithEvents lblSmtpPassword As System.Windows.Forms.Label
    Friend WithEvents txtSmtpUser As System.Windows.Forms.TextBox
    Friend WithEvents txtSmtpPort As System.Windows.Forms.TextBox
    Friend WithEvents lblSmtpUser As System.Windows.Forms.Label
    Friend WithEvents tabSmtp As System.Windows.Forms.TabControl
    Friend WithEvents tabPageSmtp As System.Windows.Forms.TabPage
    Friend WithEvents lblSmtpPort As System.Windows.Forms.Label
    Friend WithEvents txtSmtpHost As System.Windows.Forms.TextBox
    Friend WithEvents lblHost As System.Windows.Forms.Label
    Friend WithEvents chkSendErrorMails As System.Windows.Forms.CheckBox
    Friend WithEvents lblStatusMails As System.Windows.Forms.Label
    Friend WithEvents chkSendStatusMails As System.Windows.Forms.CheckBox
    Friend WithEvents btnSaveSmtp As System.Windows.Forms.Button
    Friend WithEvents lblConfigPathNotSet As System.Windows.Forms.Label
End Class
