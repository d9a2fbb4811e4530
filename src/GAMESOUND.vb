''' <summary>
''' Plays the sound file named in Path through the winmm sndPlaySound call, either waiting for it to
''' finish or returning at once.
''' </summary>
Public Class GAMESOUND
    Public Declare Function sndPlaySound Lib "winmm.dll" _
    Alias "sndPlaySoundA" (ByVal lpszSoundName As String, _
     ByVal uFlags As Integer) _
     As Integer

    Public Const SND_SYNC = &H0
    Public Const SND_ASYNC = &H1

    'class変数宣言
    Private GSPATH As String
    '属性宣言
    Public Property [Path]() As String
        Get
            Return GSPATH
        End Get
        Set(ByVal value As String)
            GSPATH = value
        End Set
    End Property
    Public Sub PLAY(ByVal 同期 As Boolean)
        ' With 同期 True, SND_SYNC blocks until the sound ends; otherwise SND_ASYNC returns while it
        ' plays.
        If 同期 = True Then
            sndPlaySound(GSPATH, SND_SYNC)
        Else

            sndPlaySound(GSPATH, SND_ASYNC)
        End If
    End Sub

End Class
