Imports System.IO

Namespace My

    Partial Friend Class MyComputer

        Private ReadOnly _audio As New FileCheckingAudio

        ''' <summary>My.Computer.Audio, with Play raising FileNotFoundException for a missing file.</summary>
        Public Shadows ReadOnly Property Audio() As FileCheckingAudio
            Get
                Return _audio
            End Get
        End Property

    End Class

    ''' <summary>
    ''' Under Mono, Audio.Play returns without a sound for a file that does not exist, where the
    ''' program expects FileNotFoundException (MainForm's and AudioAlerts' "File Not Found").
    ''' </summary>
    Friend Class FileCheckingAudio
        Inherits Microsoft.VisualBasic.Devices.Audio

        Public Shadows Sub Play(ByVal location As String)
            Play(location, AudioPlayMode.Background)
        End Sub

        Public Shadows Sub Play(ByVal location As String, ByVal playMode As AudioPlayMode)
            If Not File.Exists(location) Then
                Throw New FileNotFoundException("The sound file could not be found.", location)
            End If
            MyBase.Play(location, playMode)
        End Sub

    End Class

End Namespace
