' Stand-in for System.ServiceProcess.ServiceController, which Mono does not implement on Linux, and
' for the Windows service manager behind it. Each file in the folder that the environment variable
' SERVICES_DIR names is one installed service: the file name is its display name, the first line its
' status. Start and Stop rewrite the status; ExecuteCommand appends the command number as a line.
Imports System.ComponentModel
Imports System.IO

Public Enum ServiceControllerStatus
    Stopped = 1
    Running = 4
End Enum

Public Class ServiceController
    Inherits Component

    Private ReadOnly serviceFile As String

    Private Sub New(ByVal serviceFile As String)
        Me.serviceFile = serviceFile
    End Sub

    Public Shared Function GetServices() As ServiceController()
        Dim folder = Environment.GetEnvironmentVariable("SERVICES_DIR")
        If String.IsNullOrEmpty(folder) OrElse Not Directory.Exists(folder) Then Return New ServiceController() {}
        Return Directory.GetFiles(folder).Select(Function(f) New ServiceController(f)).ToArray()
    End Function

    Public ReadOnly Property DisplayName As String
        Get
            Return Path.GetFileName(serviceFile)
        End Get
    End Property

    Public ReadOnly Property Status As ServiceControllerStatus
        Get
            Return [Enum].Parse(GetType(ServiceControllerStatus), File.ReadLines(serviceFile).First())
        End Get
    End Property

    Public Sub Start()
        setStatus(ServiceControllerStatus.Running)
    End Sub

    Public Sub [Stop]()
        setStatus(ServiceControllerStatus.Stopped)
    End Sub

    Public Sub ExecuteCommand(ByVal command As Integer)
        File.AppendAllText(serviceFile, command & Environment.NewLine)
    End Sub

    Private Sub setStatus(ByVal status As ServiceControllerStatus)
        Dim lines = File.ReadAllLines(serviceFile)
        lines(0) = status.ToString()
        File.WriteAllLines(serviceFile, lines)
    End Sub

End Class
