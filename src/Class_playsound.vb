''' <summary>
''' Plays a fixed MIDI file through the Windows MCI command-string interface when Button1 is clicked
''' and closes it when Button2 is clicked; both rely on SoundFileName, so closing needs a prior play
''' to have set it.
''' </summary>
Public Class Class_playsound
    ' winmm.dll内のmciSendStringAをインポート
    Private Declare Function mciSendString Lib "winmm.dll" _
    Alias "mciSendStringA" (ByVal lpstrCommand As String, _
                            ByVal lpstrReturnString As String, _
                            ByVal uReturnLength As Integer, _
                            ByVal hwndCallback As Integer) As Integer

    ''' <summary>
    ''' Holds the path wrapped in double quotes, so MCI reads it as one argument even with spaces.
    ''' </summary>
    Private SoundFileName As String

    Private Sub Button1_Click(ByVal sender As System.Object, _
    ByVal e As System.EventArgs) Handles Button1.Click
        'もろかぶりファイルを再生
        SoundFileName = Chr(34) & "C:\WINDOWS\Media\flourish.mid" & Chr(34)
        ' Without a wait flag, Play returns immediately and the sound keeps playing in the
        ' background.
        mciSendString("Play " + SoundFileName, 1, 0, 0)
    End Sub

    ''' <summary>
    ''' Closing the device also stops any playback still running.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, _
    ByVal e As System.EventArgs) Handles Button2.Click
        'もろかぶりファイルを停止
        mciSendString("Close " + SoundFileName, 1, 0, 0)
    End Sub

End Class
