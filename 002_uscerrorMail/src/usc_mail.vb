' A WinForms user control for editing SMTP settings that are loaded from and saved to a config
' file through SmtpConfigManager, and for sending categorized notification mails with them. Either
' the path constructor or setConfigPath must run first, because smtpConf and smtpConfManager are
' only assigned there. Every checkbox and textbox edit is written straight into smtpConf, so
' sendMail uses unsaved edits at once. btnSaveSmtp persists smtpConf and then raises configSaved.
Option Explicit On
Imports System.Net.Mail

Public Class usc_mail

#Region " Constants and Enumerations "
    ''' <summary>
    ''' Each type gets its own subject prefix in sendMail. Test is always sent, Info and Minor_Error
    ''' only when status mails are on, and Fatal_Error only when error mails are on.
    ''' </summary>
    Enum MailType
        Test
        Info
        Minor_Error
        Fatal_Error
    End Enum
#End Region

#Region " Variables and Objects "
    ''' <summary>
    ''' This is the working copy of the settings that the change handlers mutate and sendMail reads.
    ''' It is written to disk only by btnSaveSmtp_Click.
    ''' </summary>
    Private smtpConf As SmtpConfigManager.SmtpConfig
    Private smtpConfManager As SmtpConfigManager
#End Region

#Region " Events "
    ''' <summary>
    ''' Raised only after saveSmtpConfig returns without throwing.
    ''' </summary>
    Public Event configSaved()
#End Region

#Region " Methods "

    Public Sub New()

        InitializeComponent()
        ' The label stays visible until setConfigPath hides it.
        Me.lblConfigPathNotSet.Visible = True

    End Sub

    ''' <summary>
    ''' Repeats the path constructor's loading. Calling it again replaces both the manager and the
    ''' working config.
    ''' </summary>
    Public Sub setConfigPath(ByRef pathToConfig As String)

        Me.lblConfigPathNotSet.Visible = False
        Me.smtpConfManager = New SmtpConfigManager(pathToConfig)
        ' smtpConf must be set before the controls are restored, because assigning Text and
        ' Checked raises the change handlers below, which write into smtpConf.
        Me.smtpConf = Me.smtpConfManager.getSmtpConfig()

        ' Restore controls
        Me.chkSendErrorMails.Checked = Me.smtpConf.SmtpSendErrorMails
        Me.chkSendStatusMails.Checked = Me.smtpConf.SmtpSendStatusMails
        Me.txtSmtpHost.Text = Me.smtpConf.SmtpHost
        Me.txtSmtpPort.Text = Me.smtpConf.SmtpPort
        Me.txtSmtpUser.Text = Me.smtpConf.SmtpUser
        Me.txtSmtpPassword.Text = Me.smtpConf.SmtpPassword
        Me.txtDefaultRecipient.Text = Me.smtpConf.SmtpDefaultRecipient

        ' This runs last so the enabled state matches the restored checkboxes rather than the
        ' designer defaults.
        Me.updateControls()

    End Sub

    Public Sub New(ByRef pathToConfig As String)

        InitializeComponent()
        Me.lblConfigPathNotSet.Visible = False
        Me.smtpConfManager = New SmtpConfigManager(pathToConfig)
        ' The same order matters here as in setConfigPath: smtpConf is loaded before the restore
        ' triggers the change handlers.
        Me.smtpConf = Me.smtpConfManager.getSmtpConfig()

        ' Restore controls
        Me.chkSendErrorMails.Checked = Me.smtpConf.SmtpSendErrorMails
        Me.chkSendStatusMails.Checked = Me.smtpConf.SmtpSendStatusMails
        Me.txtSmtpHost.Text = Me.smtpConf.SmtpHost
        Me.txtSmtpPort.Text = Me.smtpConf.SmtpPort
        Me.txtSmtpUser.Text = Me.smtpConf.SmtpUser
        Me.txtSmtpPassword.Text = Me.smtpConf.SmtpPassword
        Me.txtDefaultRecipient.Text = Me.smtpConf.SmtpDefaultRecipient

        Me.updateControls()

    End Sub

    Private Sub updateControls()

        ' With both boxes unchecked, every SMTP field and the test button are disabled. Checking
        ' either box enables them all.
        If Me.chkSendErrorMails.Checked = False And Me.chkSendStatusMails.Checked = False Then
            Me.txtSmtpHost.Enabled = False
            Me.txtSmtpPort.Enabled = False
            Me.txtSmtpUser.Enabled = False
            Me.txtSmtpPassword.Enabled = False
            Me.txtDefaultRecipient.Enabled = False
            Me.btnSendTestMail.Enabled = False
        Else
            Me.txtSmtpHost.Enabled = True
            Me.txtSmtpPort.Enabled = True
            Me.txtSmtpUser.Enabled = True
            Me.txtSmtpPassword.Enabled = True
            Me.txtDefaultRecipient.Enabled = True
            Me.btnSendTestMail.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' Returns False when the type is switched off, throws when host, user or password is empty,
    ''' and lets any send exception reach the caller. Otherwise it returns True after Send.
    ''' </summary>
    Public Function sendMail(ByRef typeOfMail As MailType, ByRef subject As String, ByRef message As String, Optional ByRef recipient As String = Nothing) As Boolean

        ' For example, Fatal_Error with error mails off fails the outer test, matches neither
        ' inner branch and returns False. Info with status mails on falls through to sending.
        If Not (typeOfMail = MailType.Fatal_Error And Me.smtpConf.SmtpSendErrorMails) Then
            If typeOfMail = MailType.Test Then
                ' Do nothing
            ElseIf (typeOfMail = MailType.Info Or typeOfMail = MailType.Minor_Error) And Me.smtpConf.SmtpSendStatusMails Then
                ' Do nothing
            Else
                Return False
            End If
        End If

        ' recipient is ByRef, so a caller's empty variable is overwritten with the default
        ' recipient.
        If String.IsNullOrEmpty(recipient) Then
            recipient = Me.smtpConf.SmtpDefaultRecipient
        End If

        ' These checks come after the type gate, so a disabled type returns False even when the
        ' settings are incomplete.
        If String.IsNullOrEmpty(Me.smtpConf.SmtpHost) Then
            Throw New Exception("SMTP-Host ist nicht eingetragen.")
        End If
        If String.IsNullOrEmpty(Me.smtpConf.SmtpUser) Then
            Throw New Exception("SMTP-User ist nicht eingetragen.")
        End If
        If String.IsNullOrEmpty(Me.smtpConf.SmtpPassword) Then
            Throw New Exception("SMTP-Passwort ist nicht eingetragen.")
        End If

        ' Create new instance of Smtp client
        Dim userSmtp As New System.Net.Mail.SmtpClient

        ' Configure smtp client
        userSmtp.Host = Me.smtpConf.SmtpHost

        ' Configure user credentials
        If String.IsNullOrEmpty(Me.smtpConf.SmtpUser) = True And String.IsNullOrEmpty(Me.smtpConf.SmtpPassword) = True Then
            userSmtp.UseDefaultCredentials = True
        Else
            userSmtp.UseDefaultCredentials = False
            userSmtp.Credentials = New System.Net.NetworkCredential(Me.smtpConf.SmtpUser, Me.smtpConf.SmtpPassword)
        End If
        ' The credentials go over the connection only after STARTTLS has encrypted it.
        userSmtp.EnableSsl = True

        ' Configure port
        If String.IsNullOrEmpty(Me.smtpConf.SmtpPort) = False And IsNumeric(Me.smtpConf.SmtpPort) Then
            Int32.TryParse(Me.smtpConf.SmtpPort, userSmtp.Port)
        Else
            ' Let .NET figure out what is the remote port
            ' Default for SMTP is 25
        End If

        ' Create and configure mail message
        Dim userMailMessage As New System.Net.Mail.MailMessage
        ' The sender address is the SMTP user name, so MailAddress must be able to parse it as an
        ' address.
        userMailMessage.From = New MailAddress(Me.smtpConf.SmtpUser)
        userMailMessage.To.Add(recipient)

        ' Build subject
        Select Case typeOfMail
            Case MailType.Test
                userMailMessage.Subject = "[Testmail] "
            Case MailType.Info
                userMailMessage.Subject = "[Info] "
            Case MailType.Minor_Error
                userMailMessage.Subject = "[Fehler] "
            Case MailType.Fatal_Error
                userMailMessage.Subject = "[Fataler Fehler] "
        End Select
        userMailMessage.Subject &= subject

        userMailMessage.Body = message

        ' Send message
        Try
            ' Finally disposes the client and the message even when Send throws. The exception
            ' still propagates out of sendMail.
            userSmtp.Send(userMailMessage)
        Finally
            userSmtp.Dispose()
            userMailMessage.Dispose()
        End Try

        Return True

    End Function
#End Region

#Region " Events Control-Objects "
    Private Sub btnSendTestMail_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSendTestMail.Click

        Try
            ' Test always passes the type gate, so this call either returns True or throws.
            If Me.sendMail(MailType.Test, _
                           "Test der Komponente 'usc_mail'", _
                           "Dies ist eine automatisch generierte Testmail.") = True Then
                MsgBox("Mail wurde erfolgreich versandt.")
            End If
        Catch ex As Exception
            ' ex.ToString shows the full exception chain and stack trace in the message box.
            MsgBox("Fehler beim Versenden der Mail:" & System.Environment.NewLine & ex.ToString)
        End Try

    End Sub

    ''' <summary>
    ''' This handles CheckStateChanged and copies the box into the working config before refreshing
    ''' the enabled state.
    ''' </summary>
    Private Sub chkSendErrorMails_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSendErrorMails.CheckStateChanged

        If Me.chkSendErrorMails.CheckState = CheckState.Checked Then
            Me.smtpConf.SmtpSendErrorMails = True
        Else
            Me.smtpConf.SmtpSendErrorMails = False
        End If
        Me.updateControls()

    End Sub

    ''' <summary>
    ''' This handles CheckStateChanged in the same way for status mails.
    ''' </summary>
    Private Sub chkSendStatusMails_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSendStatusMails.CheckStateChanged

        If Me.chkSendStatusMails.CheckState = CheckState.Checked Then
            Me.smtpConf.SmtpSendStatusMails = True
        Else
            Me.smtpConf.SmtpSendStatusMails = False
        End If
        Me.updateControls()

    End Sub

    ''' <summary>
    ''' Each textbox handler copies the text on every keystroke. Nothing is validated until sendMail
    ''' runs.
    ''' </summary>
    Private Sub txtSmtpHost_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSmtpHost.TextChanged
        Me.smtpConf.SmtpHost = Me.txtSmtpHost.Text
    End Sub

    Private Sub txtSmtpPort_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSmtpPort.TextChanged
        Me.smtpConf.SmtpPort = Me.txtSmtpPort.Text
    End Sub

    Private Sub txtSmtpUser_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSmtpUser.TextChanged
        Me.smtpConf.SmtpUser = Me.txtSmtpUser.Text
    End Sub

    Private Sub txtSmtpPassword_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSmtpPassword.TextChanged
        Me.smtpConf.SmtpPassword = Me.txtSmtpPassword.Text
    End Sub

    Private Sub txtDefaultRecipient_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDefaultRecipient.TextChanged
        Me.smtpConf.SmtpDefaultRecipient = Me.txtDefaultRecipient.Text
    End Sub

    Private Sub btnSaveSmtp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveSmtp.Click

        ' Writes the working config through the same manager that loaded it.
        Me.smtpConfManager.saveSmtpConfig(Me.smtpConf)
        RaiseEvent configSaved()

    End Sub

#End Region

End Class
