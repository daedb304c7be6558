' Plain stand-in for one irrKlang sound: a clock in milliseconds instead of audio, running
' for the file's duration.
Public Class ISound
    Friend ReadOnly File As String
    Private ReadOnly my_Clock As New Diagnostics.Stopwatch
    Private my_Offset As Long
    Private my_Stopped As Boolean

    Public ReadOnly Property PlayLength As Long

    Friend Sub New(ByVal my_File As String, ByVal my_Length As Long)
        File = my_File
        PlayLength = my_Length
        my_Clock.Start()
    End Sub

    Public Property PlayPosition As Long
        Get
            ' Position is clock time since play or the last seek, capped at PlayLength; unlike
            ' irrKlang, no audio is played.
            Return Math.Min(my_Offset + my_Clock.ElapsedMilliseconds, PlayLength)
        End Get
        Set(ByVal value As Long)
            my_Offset = value
            If my_Clock.IsRunning Then my_Clock.Restart() Else my_Clock.Reset()
        End Set
    End Property

    Public Property Paused As Boolean
        Get
            Return Not my_Clock.IsRunning
        End Get
        Set(ByVal value As Boolean)
            If value Then my_Clock.Stop() Else my_Clock.Start()
        End Set
    End Property

    Public ReadOnly Property Finished As Boolean
        Get
            Return my_Stopped OrElse PlayPosition >= PlayLength
        End Get
    End Property

    Friend Sub StopSound()
        my_Stopped = True
        my_Clock.Stop()
    End Sub
End Class
