' Stand-in for one member that fails under Mono: My.Computer.Audio.Play. Mono's runtime loads
' the sound on a worker thread, so a missing file throws there and ends the program; .NET throws
' FileNotFoundException to the caller first. This checks the file the same way, then hands on to
' the runtime's Audio.
Namespace My

    Partial Friend Class MyComputer
        Private ReadOnly m_Audio As New CheckedAudio

        Public Shadows ReadOnly Property Audio() As CheckedAudio
            Get
                Return m_Audio
            End Get
        End Property
    End Class

    Friend Class CheckedAudio
        Inherits Microsoft.VisualBasic.Devices.Audio

        Public Shadows Sub Play(ByVal location As String, ByVal playMode As AudioPlayMode)
            If Not System.IO.File.Exists(location) Then
                Throw New System.IO.FileNotFoundException("Could not find file.", location)
            End If
            MyBase.Play(location, playMode)
        End Sub
    End Class

End Namespace
