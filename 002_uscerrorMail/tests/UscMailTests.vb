Imports netDumbster.smtp

''' <summary>
''' xUnit builds a new instance for each test. Each one starts an SMTP server on the fixed port
''' 25225 and a STARTTLS front on a free port, and Dispose stops both. Two instances at once would
''' collide on that port.
''' </summary>
Public Class UscMailTests
    Implements IDisposable

    Private Const smtpPort = 25225
    ''' <summary>
    ''' The trailing "/" lets file names be appended directly. The folder exists only once a test
    ''' saves.
    ''' </summary>
    Private ReadOnly configPath As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName()) & "/"
    ''' <summary>
    ''' The host form gives each control a shown window.
    ''' </summary>
    Private ReadOnly host As New Form
    Private ReadOnly server As SimpleSmtpServer = SimpleSmtpServer.Start(smtpPort)
    ''' <summary>
    ''' Mail goes to the front, which insists on STARTTLS and passes the decrypted session on to the
    ''' server. Received mail is read from the server.
    ''' </summary>
    Private ReadOnly front As New StartTlsFront(smtpPort)

    Private Function showMail(ByVal mail As usc_mail) As usc_mail
        ' The host is cleared first, so each call leaves only the newest control on it.
        host.Controls.Clear()
        host.Controls.Add(mail)
        host.Show()
        Application.DoEvents()
        Return mail
    End Function

    ''' <summary>A control on an empty folder, filled in as a user would, with error mails on.</summary>
    Private Function filledMail() As usc_mail
        Dim mail = showMail(New usc_mail(configPath))
        mail.chkSendErrorMails.CheckState = CheckState.Checked
        mail.txtSmtpHost.Text = "localhost"
        ' The front's port is used, not smtpPort, so the client must use TLS to get through.
        mail.txtSmtpPort.Text = front.Port.ToString()
        mail.txtSmtpUser.Text = "monitor@localhost"
        mail.txtSmtpPassword.Text = "secret"
        mail.txtDefaultRecipient.Text = "admin@localhost"
        Return mail
    End Function

    <Fact>
    Public Sub SavedSettingsAreLoadedAgain()
        Dim mail = showMail(New usc_mail())
        ' A control made without a folder shows the hint label until setConfigPath is called.
        Assert.True(mail.lblConfigPathNotSet.Visible)
        mail.setConfigPath(configPath)
        Assert.False(mail.lblConfigPathNotSet.Visible)
        Assert.Equal("", mail.txtSmtpHost.Text)

        mail.chkSendStatusMails.CheckState = CheckState.Checked
        mail.txtSmtpHost.Text = "smtp.example.org"
        mail.txtSmtpPort.Text = "587"
        mail.txtSmtpUser.Text = "monitor@example.org"
        mail.txtSmtpPassword.Text = "secret"
        mail.txtDefaultRecipient.Text = "admin@example.org"
        Dim saved = False
        ' The test expects configSaved to be raised by the save button.
        AddHandler mail.configSaved, Sub() saved = True
        mail.btnSaveSmtp.PerformClick()
        Assert.True(saved)

        ' A new control on the same folder reads the saved file. The error check box was never
        ' checked, so it reads back False.
        Dim loaded = showMail(New usc_mail(configPath))
        Assert.False(loaded.chkSendErrorMails.Checked)
        Assert.True(loaded.chkSendStatusMails.Checked)
        Assert.Equal("smtp.example.org", loaded.txtSmtpHost.Text)
        Assert.Equal("587", loaded.txtSmtpPort.Text)
        Assert.Equal("monitor@example.org", loaded.txtSmtpUser.Text)
        Assert.Equal("secret", loaded.txtSmtpPassword.Text)
        Assert.Equal("admin@example.org", loaded.txtDefaultRecipient.Text)
    End Sub

    <Fact>
    Public Sub SmtpFieldsNeedOneKindOfMail()
        Dim mail = showMail(New usc_mail(configPath))
        Dim fields As Control() = {mail.txtSmtpHost, mail.txtSmtpPort, mail.txtSmtpUser, mail.txtSmtpPassword, mail.txtDefaultRecipient, mail.btnSendTestMail}
        ' The fields are enabled while either check box is checked, and disabled when neither is.
        Assert.All(fields, Sub(c) Assert.False(c.Enabled))
        mail.chkSendStatusMails.CheckState = CheckState.Checked
        Assert.All(fields, Sub(c) Assert.True(c.Enabled))
        mail.chkSendStatusMails.CheckState = CheckState.Unchecked
        mail.chkSendErrorMails.CheckState = CheckState.Checked
        Assert.All(fields, Sub(c) Assert.True(c.Enabled))
        mail.chkSendErrorMails.CheckState = CheckState.Unchecked
        Assert.All(fields, Sub(c) Assert.False(c.Enabled))
    End Sub

    <Fact>
    Public Sub TestMailIsSentAndReported()
        Dim mail = filledMail()
        Assert.Equal("Mail wurde erfolgreich versandt.", MessageBoxes.Answer(AddressOf mail.btnSendTestMail.PerformClick))
        ' The server received exactly one mail, addressed to the default recipient, with the
        ' "[Testmail]" subject prefix.
        Assert.Equal("[Testmail] Test der Komponente 'usc_mail'", server.ReceivedEmail.Single().Subject)
        Assert.Equal("admin@localhost", server.ReceivedEmail.Single().ToAddresses.Single().Address)

        mail.txtSmtpHost.Text = ""
        Dim shown = MessageBoxes.Answer(AddressOf mail.btnSendTestMail.PerformClick)
        Assert.StartsWith("Fehler beim Versenden der Mail:", shown)
        Assert.Contains("SMTP-Host ist nicht eingetragen.", shown)
        ' The failed send with an empty host delivers nothing more.
        Assert.Single(server.ReceivedEmail)
    End Sub

    <Fact>
    Public Sub SendMailFollowsTheMailKinds()
        Dim mail = filledMail()
        ' With only error mails on, a fatal error goes to the default recipient with the "[Fataler
        ' Fehler]" prefix and sendMail returns True.
        Assert.True(mail.sendMail(usc_mail.MailType.Fatal_Error, "Disk full", "C: is full"))
        Dim fatal = server.ReceivedEmail.Single()
        Assert.Equal("[Fataler Fehler] Disk full", fatal.Subject)
        Assert.Equal("admin@localhost", fatal.ToAddresses.Single().Address)
        ' The received list is cleared so the later Single sees only the next delivery.
        server.ClearReceivedEmail()

        ' Info and Minor_Error mails are not sent while only error mails are on, and sendMail
        ' returns False.
        Assert.False(mail.sendMail(usc_mail.MailType.Info, "Started", "Service started"))
        Assert.False(mail.sendMail(usc_mail.MailType.Minor_Error, "Retry", "Second try"))

        mail.chkSendErrorMails.CheckState = CheckState.Unchecked
        mail.chkSendStatusMails.CheckState = CheckState.Checked
        Assert.False(mail.sendMail(usc_mail.MailType.Fatal_Error, "Disk full", "C: is full"))
        ' With only status mails on, Minor_Error is sent with the "[Fehler]" prefix to the
        ' recipient passed in, not the default. Fatal_Error is refused.
        Assert.True(mail.sendMail(usc_mail.MailType.Minor_Error, "Retry", "Second try", "ops@localhost"))
        Dim minor = server.ReceivedEmail.Single()
        Assert.Equal("[Fehler] Retry", minor.Subject)
        Assert.Equal("ops@localhost", minor.ToAddresses.Single().Address)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The front stops accepting connections before the server behind it is stopped.
        front.Dispose()
        server.Stop()
        host.Dispose()
        ' The folder exists only if a test saved, so it is checked before deleting.
        If Directory.Exists(configPath) Then Directory.Delete(configPath, True)
    End Sub

End Class
