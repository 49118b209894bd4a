Public Class Media
    Public Sub SpieleWAV(File, Wiederholen)
        My.Computer.Audio.Play(IO.File.OpenRead(File), If(Wiederholen, AudioPlayMode.BackgroundLoop, AudioPlayMode.Background))
    End Sub

    Public Sub StopWAV()
        My.Computer.Audio.Stop()
    End Sub

    ' The MIDI music is left out: it would need the Windows MCI sequencer, which Mono lacks.
    Public Sub LeseMID(File)
    End Sub

    Public Sub SpieleMID()
    End Sub

    Public Sub WiederholeMID()
    End Sub

    Public Sub StoppeMID()
    End Sub

    Public Sub LoescheMID()
    End Sub
End Class
