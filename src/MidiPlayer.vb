' Plays one MIDI file at a time through DirectMusic, keeping every object in shared fields so all
' callers share one performance. New stores the owner form whose window handle Init needs, so a
' MidiPlayer must be created before PlaySong. LoadSong supplies the segment that PlaySong starts
' and StopSong halts. SongEnded reports when it finishes.
Imports System.Windows.Forms

Public Class MidiPlayer

    Private Shared oDX As DxVBLibA.DirectX8
    Public Shared oDMPerf As DxVBLibA.DirectMusicPerformance8
    Private Shared oDMLoader As DxVBLibA.DirectMusicLoader8
    Private Shared oDMSeg As DxVBLibA.DirectMusicSegment8
    Private Shared hEvent As Integer
    Private Shared segstate As DxVBLibA.DirectMusicSegment8
    Private Shared ownerform As Form

    Public Shared Sub StopSong()
        On Error Resume Next
        ' Volume drops to -6000 first, so output is muted even if StopEx raises an error that On
        ' Error Resume Next skips.
        SetVolume(-6000)
        oDMPerf.StopEx(oDMSeg, 0, DxVBLibA.CONST_DMUS_SEGF_FLAGS.DMUS_SEGF_DEFAULT)
    End Sub

    Public Function SongEnded() As Boolean
        On Error Resume Next
        ' It is an instance method but reads only shared state.
        If oDMPerf.IsPlaying(oDMSeg, segstate) = False Then Return True Else Return False
    End Function

    Public Shared Sub SetVolume(ByVal Volume As Integer)
        On Error Resume Next
        oDMPerf.SetMasterVolume(Volume)
    End Sub

    Public Shared Sub LoadSong(ByVal Filename As String)
        On Error Resume Next
        ' A file that fails to load leaves no segment, so the song before it does not play again.
        oDMSeg = Nothing
        oDMSeg = oDMLoader.LoadSegment(Filename)
        oDMSeg.SetStandardMidiFile()
    End Sub

    Public Shared Sub PlaySong(ByVal Volume As Integer)
        On Error Resume Next
        ' Init runs on every play and replaces the performance, which stops any earlier song. The
        ' loaded segment survives because oDMSeg is not reset here.
        Init()
        SetVolume(Volume)
        oDMPerf.PlaySegmentEx(oDMSeg, DxVBLibA.CONST_DMUS_SEGF_FLAGS.DMUS_SEGF_DEFAULT, 0)
    End Sub


    Public Sub New(ByVal frm As Form)
        ownerform = frm
        Init()
    End Sub

    Public Shared Sub Init()
        ' The performance of an earlier Init is closed down, so its audio is released.
        If Not IsNothing(oDMPerf) Then oDMPerf.CloseDown()
        oDX = New DxVBLibA.DirectX8Class
        oDMPerf = oDX.DirectMusicPerformanceCreate
        oDMLoader = oDX.DirectMusicLoaderCreate
        ' Output is tied to the owner form's handle, so New must have run. The path is dynamic
        ' stereo with 128 performance channels.
        oDMPerf.InitAudio(ownerform.Handle.ToInt32, _
          DxVBLibA.CONST_DMUS_AUDIO.DMUS_AUDIOF_ALL, _
        Nothing, Nothing, _
        DxVBLibA.CONST_DMUSIC_STANDARD_AUDIO_PATH.DMUS_APATH_DYNAMIC_STEREO, 128)
        ' Auto-download loads the instruments a segment needs when it plays.
        oDMPerf.SetMasterAutoDownload(True)
    End Sub

End Class
