Imports usc_errorMail

''' <summary>
''' Sends one mail through usc_mail with the SMTP settings saved in a configuration folder.
''' MailExample.exe folder/ Test|Info|Minor_Error|Fatal_Error subject message [recipient]
''' </summary>
Module Program

    Sub Main(ByVal args As String())
        Dim mail As New usc_mail(args(0))
        Dim typeOfMail As usc_mail.MailType = [Enum].Parse(GetType(usc_mail.MailType), args(1))
        Console.WriteLine(mail.sendMail(typeOfMail, args(2), args(3), If(args.Length > 4, args(4), Nothing)))
    End Sub

End Module
