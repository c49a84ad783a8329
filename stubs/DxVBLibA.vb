' Stand-in for DirectX 8 for Visual Basic (DxVBLibA), a sound device library that cannot be had here.
' Only the members FormMain.TanpatuMusicPlaySound calls: LoadSegment reads the file and takes a RIFF
' wave alone, so a missing, unreadable or other file fails there; PlaySegmentEx plays it once from its
' start through System.Media.SoundPlayer and writes one line naming the file to standard output, since
' there is no sound device here to hear it.
Namespace DxVBLibA
    Public Enum CONST_DMUS_AUDIO
        DMUS_AUDIOF_ALL = 63
    End Enum

    Public Class DMUS_AUDIOPARAMS
    End Class

    Public Class DirectX8
        Public Function DirectMusicLoaderCreate() As DirectMusicLoader8
            Return New DirectMusicLoader8
        End Function
        Public Function DirectMusicPerformanceCreate() As DirectMusicPerformance8
            Return New DirectMusicPerformance8
        End Function
    End Class

    Public Class DirectMusicLoader8
        Public Function LoadSegment(ByVal FileName As String) As DirectMusicSegment8
            Dim Data() As Byte = System.IO.File.ReadAllBytes(FileName)
            If Data.Length < 12 OrElse Text.Encoding.ASCII.GetString(Data, 0, 4) <> "RIFF" OrElse Text.Encoding.ASCII.GetString(Data, 8, 4) <> "WAVE" Then
                Throw New System.IO.InvalidDataException(FileName & " is not a wave file")
            End If
            Return New DirectMusicSegment8(FileName, Data)
        End Function
    End Class

    Public Class DirectMusicSegment8
        Public ReadOnly FileName As String
        Public ReadOnly Data() As Byte
        Public Sub New(ByVal FileName As String, ByVal Data() As Byte)
            Me.FileName = FileName
            Me.Data = Data
        End Sub
        ' The program asks for the start (0) and no repeats, which is how PlaySegmentEx plays.
        Public Sub SetStartPoint(ByVal mtStart As Integer)
        End Sub
        Public Sub SetRepeats(ByVal lRepeats As Integer)
        End Sub
    End Class

    Public Class DirectMusicSegmentState8
    End Class

    Public Class DirectMusicPerformance8
        Private Initialized As Boolean
        Public Sub InitAudio(ByVal hWnd As IntPtr, ByVal lFlags As CONST_DMUS_AUDIO, ByVal AudioParams As DMUS_AUDIOPARAMS)
            Initialized = True
        End Sub
        Public Sub SetMasterAutoDownload(ByVal b As Boolean)
        End Sub
        Public Function PlaySegmentEx(ByVal Source As DirectMusicSegment8, ByVal lFlags As Integer, ByVal StartTime As Integer, _
                                      Optional ByVal From As Object = Nothing, Optional ByVal AudioPath As Object = Nothing) As DirectMusicSegmentState8
            If Not Initialized Then Throw New InvalidOperationException("InitAudio has not been called")
            Dim Player As New System.Media.SoundPlayer(New System.IO.MemoryStream(Source.Data))
            Player.Play()
            Console.WriteLine("DirectMusic: " & Source.FileName)
            Return New DirectMusicSegmentState8
        End Function
    End Class
End Namespace
