Imports System.Net
Imports System.Net.Security
Imports System.Net.Sockets
Imports System.Security.Cryptography.X509Certificates
Imports System.Threading

''' <summary>
''' A front for the plain test SMTP server on loopback: it offers only STARTTLS, takes the TLS
''' handshake with the certificate in localhost.pfx and then hands the session to the server
''' behind it. A client that sends anything else before STARTTLS gets 530 and delivers nothing.
''' While it runs, this process trusts that one certificate as a mail server's.
''' </summary>
Public Class StartTlsFront
    Implements IDisposable

    Private Shared ReadOnly Certificate As New X509Certificate2(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "localhost.pfx"), "")
    Private ReadOnly listener As New TcpListener(IPAddress.Loopback, 0)
    Private ReadOnly backendPort As Integer

    Public Sub New(ByVal backendPort As Integer)
        Me.backendPort = backendPort
        listener.Start()
        ServicePointManager.ServerCertificateValidationCallback = Function(s, cert, chain, errors) cert.GetCertHashString() = Certificate.GetCertHashString()
        Dim acceptor As New Thread(AddressOf acceptClients) With {.IsBackground = True}
        acceptor.Start()
    End Sub

    Public ReadOnly Property Port As Integer
        Get
            Return CType(listener.LocalEndpoint, IPEndPoint).Port
        End Get
    End Property

    Private Sub acceptClients()
        Do
            Dim client As TcpClient
            Try
                client = listener.AcceptTcpClient()
            Catch ex As SocketException
                Return ' The listener was stopped.
            End Try
            Try
                Dim stream = client.GetStream()
                If startTls(stream) Then passOn(stream)
            Catch ex As Exception
                ' A client that breaks off sees its own error; the front serves the next one.
            Finally
                client.Close()
            End Try
        Loop
    End Sub

    Private Function startTls(ByVal stream As NetworkStream) As Boolean
        Dim reader As New StreamReader(stream)
        Dim writer As New StreamWriter(stream) With {.AutoFlush = True, .NewLine = vbCrLf}
        writer.WriteLine("220 localhost")
        Do
            Dim line = reader.ReadLine()
            If line Is Nothing Then Return False
            If line.StartsWith("EHLO") Then
                writer.WriteLine("250-localhost")
                writer.WriteLine("250 STARTTLS")
            ElseIf line = "STARTTLS" Then
                writer.WriteLine("220 Ready to start TLS")
                Return True
            ElseIf line = "QUIT" Then
                writer.WriteLine("221 Bye")
                Return False
            Else
                writer.WriteLine("530 Must issue a STARTTLS command first")
            End If
        Loop
    End Function

    Private Sub passOn(ByVal stream As NetworkStream)
        Using tls As New SslStream(stream), backend As New TcpClient("127.0.0.1", backendPort), plain = backend.GetStream()
            tls.AuthenticateAsServer(Certificate)
            ' The client had its greeting already, so the server's own one is dropped.
            Do Until plain.ReadByte() = 10
            Loop
            Dim upstream As New Thread(Sub()
                                           Try
                                               tls.CopyTo(plain)
                                           Catch ex As Exception
                                           End Try
                                       End Sub) With {.IsBackground = True}
            upstream.Start()
            plain.CopyTo(tls)
        End Using
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        listener.Stop()
        ServicePointManager.ServerCertificateValidationCallback = Nothing
    End Sub

End Class
