' Plain stand-in for the irrKlang sound engine, a sound device that can't be had here. It plays
' no audio: each sound keeps a clock, so position, pause, seek and the end of a track behave as
' the player expects. A file whose length TagLibSharp can't read is not played: Play2D gives
' Nothing. Only the members that the program calls are here.
Public Class ISoundEngine
    Implements IDisposable
    Private ReadOnly my_Sounds As New List(Of ISound)

    Public Property SoundVolume As Double = 1

    Public Function Play2D(ByVal my_File As String, ByVal my_Looped As Boolean, ByVal my_Paused As Boolean) As ISound
        Dim my_Length As Long
        Try
            Using my_Tags As TagLib.File = TagLib.File.Create(my_File)
                my_Length = CLng(my_Tags.Properties.Duration.TotalMilliseconds)
            End Using
        Catch ex As Exception
            Return Nothing
        End Try
        Dim my_Sound As New ISound(my_File, my_Length)
        my_Sound.Paused = my_Paused
        my_Sounds.Add(my_Sound)
        Return my_Sound
    End Function

    Public Sub StopAllSounds()
        For Each my_Sound As ISound In my_Sounds
            my_Sound.StopSound()
        Next
    End Sub

    Public Sub SetAllSoundsPaused(ByVal my_Paused As Boolean)
        For Each my_Sound As ISound In my_Sounds
            my_Sound.Paused = my_Paused
        Next
    End Sub

    ''' <summary>
    ''' Releases the engine: here that stops its sounds.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        StopAllSounds()
    End Sub

    ''' <summary>
    ''' True while a sound of that file is not finished, paused included.
    ''' </summary>
    Public Function IsCurrentlyPlaying(ByVal my_File As String) As Boolean
        Return my_Sounds.Exists(Function(s) s.File = my_File AndAlso Not s.Finished)
    End Function
End Class
