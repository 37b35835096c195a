' Stand-in for DirectX 8's DirectMusic (the DxVBLibA type library), for machines without it.
' It makes no sound: LoadSegment reads the Standard MIDI File for its playing time, and a
' performance prints one line for each play, stop, volume change and close down.

Public Enum CONST_DMUS_SEGF_FLAGS
    DMUS_SEGF_DEFAULT = &H4000
End Enum

Public Enum CONST_DMUS_AUDIO
    DMUS_AUDIOF_ALL = &H3F
End Enum

Public Enum CONST_DMUSIC_STANDARD_AUDIO_PATH
    DMUS_APATH_DYNAMIC_STEREO = 8
End Enum

Public Class DirectX8

    Public Function DirectMusicPerformanceCreate() As DirectMusicPerformance8
        Return New DirectMusicPerformance8
    End Function

    Public Function DirectMusicLoaderCreate() As DirectMusicLoader8
        Return New DirectMusicLoader8
    End Function

End Class

Public Class DirectX8Class
    Inherits DirectX8
End Class

Public Class DirectMusicLoader8

    ' Throws, as a real loader fails, when the file is missing or is not MIDI.
    Public Function LoadSegment(ByVal Filename As String) As DirectMusicSegment8
        Return New DirectMusicSegment8(Filename, New MidiFile(Filename, False))
    End Function

End Class

Public Class DirectMusicSegment8

    Public ReadOnly Filename As String
    Public ReadOnly Seconds As Double

    ' The playing time runs to the last event, at 120 beats a minute until the first tempo event.
    Public Sub New(ByVal file As String, ByVal midi As MidiFile)
        Filename = file
        Dim tempos As New List(Of TempoEvent)
        Dim lastTick As Long = 0
        For track As Integer = 0 To midi.Tracks - 1
            For Each ev As MidiEvent In midi.Events(track)
                If ev.AbsoluteTime > lastTick Then lastTick = ev.AbsoluteTime
                If TypeOf ev Is TempoEvent Then tempos.Add(ev)
            Next
        Next
        tempos.Sort(Function(a, b) a.AbsoluteTime.CompareTo(b.AbsoluteTime))
        Dim tick As Long = 0
        Dim microsPerQuarter As Double = 500000
        For Each tempo As TempoEvent In tempos
            Seconds += (tempo.AbsoluteTime - tick) * microsPerQuarter / midi.DeltaTicksPerQuarterNote / 1000000
            tick = tempo.AbsoluteTime
            microsPerQuarter = tempo.MicrosecondsPerQuarterNote
        Next
        Seconds += (lastTick - tick) * microsPerQuarter / midi.DeltaTicksPerQuarterNote / 1000000
    End Sub

    Public Sub SetStandardMidiFile()
    End Sub

End Class

Public Class DirectMusicPerformance8

    Private playing As DirectMusicSegment8
    Private started As DateTime
    Private volume As Integer

    Public Sub InitAudio(ByVal hWnd As Integer, ByVal flags As CONST_DMUS_AUDIO, ByVal audioParams As Object, ByVal directSound As Object, ByVal pathType As CONST_DMUSIC_STANDARD_AUDIO_PATH, ByVal channels As Integer)
    End Sub

    Public Sub SetMasterAutoDownload(ByVal autoDownload As Boolean)
    End Sub

    ' Hundredths of a decibel.
    Public Sub SetMasterVolume(ByVal vol As Integer)
        volume = vol
        Console.WriteLine("DirectMusic: volume " & volume)
    End Sub

    Public Sub PlaySegmentEx(ByVal segment As DirectMusicSegment8, ByVal flags As CONST_DMUS_SEGF_FLAGS, ByVal startTime As Integer)
        playing = segment
        started = DateTime.Now
        Console.WriteLine("DirectMusic: play " & segment.Filename & " (" & segment.Seconds.ToString("0.0") & " s)")
    End Sub

    Public Sub StopEx(ByVal segment As DirectMusicSegment8, ByVal stopTime As Integer, ByVal flags As CONST_DMUS_SEGF_FLAGS)
        playing = Nothing
        Console.WriteLine("DirectMusic: stop")
    End Sub

    Public Sub CloseDown()
        playing = Nothing
        Console.WriteLine("DirectMusic: close down")
    End Sub

    Public Function IsPlaying(ByVal segment As DirectMusicSegment8, ByVal state As DirectMusicSegment8) As Boolean
        Return segment IsNot Nothing AndAlso segment Is playing AndAlso (DateTime.Now - started).TotalSeconds < segment.Seconds
    End Function

End Class
