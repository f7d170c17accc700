Imports System.IO
Imports System.Xml.Serialization

''' <summary>
''' Liest und speichert die SMTP-Einstellungen als XML-Datei im Konfigurationsordner
''' </summary>
''' <remarks></remarks>
Public Class SmtpConfigManager

    ''' <summary>
    ''' The file name is appended directly to pathToConfig, so the folder must end with a path
    ''' separator.
    ''' </summary>
    Private Const configFileName = "SmtpConfig.xml"

    Private pathToConfig As String

    ''' <summary>
    ''' XmlSerializer creates the instance first and then sets only the elements it finds, so string
    ''' fields missing from the XML keep their initial values instead of Nothing.
    ''' </summary>
    Public Class SmtpConfig
        Public SmtpSendErrorMails As Boolean
        Public SmtpSendStatusMails As Boolean
        Public SmtpHost As String = ""
        Public SmtpPort As String = ""
        Public SmtpUser As String = ""
        Public SmtpPassword As String = ""
        Public SmtpDefaultRecipient As String = ""
    End Class

    ''' <summary>
    ''' The folder ends in a backslash, so the file name is appended directly.
    ''' </summary>
    Public Sub New(ByVal pathToConfig As String)
        Me.pathToConfig = pathToConfig
    End Sub

    Public Function getSmtpConfig() As SmtpConfig
        ' Without a saved file, a new SmtpConfig with both flags False is returned.
        If Not File.Exists(Me.pathToConfig & configFileName) Then Return New SmtpConfig
        Using reader As New StreamReader(Me.pathToConfig & configFileName)
            Return CType(New XmlSerializer(GetType(SmtpConfig)).Deserialize(reader), SmtpConfig)
        End Using
    End Function

    Public Sub saveSmtpConfig(ByVal smtpConf As SmtpConfig)
        ' CreateDirectory does nothing if the folder already exists. The StreamWriter then
        ' overwrites any earlier file.
        Directory.CreateDirectory(Me.pathToConfig)
        Using writer As New StreamWriter(Me.pathToConfig & configFileName)
            Dim serializer As New XmlSerializer(GetType(SmtpConfig))
            serializer.Serialize(writer, smtpConf)
        End Using
    End Sub

End Class
