' Stand-in for the RBControl updater, which no registry serves and whose update server can't be
' had here. It asks no server and installs nothing: Start only reports the update run as completed.

Public Class AutoUpdater

    Public Shared Event UpdateProgressCompleted()

    ''' <summary>
    ''' Raises UpdateProgressCompleted at once on the calling thread. Each handler hears one
    ''' completion: the handlers are dropped once they have been called.
    ''' </summary>
    Public Shared Sub Start(ByVal updateUrl As String, ByVal options As String)
        RaiseEvent UpdateProgressCompleted()
        UpdateProgressCompletedEvent = Nothing
    End Sub

End Class
