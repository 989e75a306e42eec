' Stand-in for the game's script host: the base class of every script, with the key event, the
' player and the pause that the scripts use.
Public Class Script
    Public Event KeyDown(sender As Object, e As KeyEventArgs)

    Public ReadOnly Property Player As Player
        Get
            Return Host.ThePlayer
        End Get
    End Property

    ' Pauses the calling script; here the scripts run on the host's own thread.
    Public Shared Sub Wait(ms As Integer)
        Threading.Thread.Sleep(ms)
    End Sub

    Friend Sub RaiseKeyDown(key As Keys)
        RaiseEvent KeyDown(Me, New KeyEventArgs(key))
    End Sub
End Class

Public Class KeyEventArgs
    Inherits EventArgs

    Public ReadOnly Property Key As Keys

    Public Sub New(key As Keys)
        Me.Key = key
    End Sub
End Class
