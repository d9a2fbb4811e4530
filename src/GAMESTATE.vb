''' <summary>
''' Holds a running flag; start and over set it first, then raise gamestart or gameover.
''' </summary>
Public Class GAMESTATE
    Public Event gameover()
    Public Event gamestart()
    'class変数宣言
    Private Crun As Boolean
    '属性宣言
    Public Sub over()
        Crun = False
        RaiseEvent gameover()
    End Sub
    Public Sub start()
        Crun = True
        RaiseEvent gamestart()
    End Sub

    ''' <summary>
    ''' Reads give -1 or 0 from the Boolean field, any nonzero set means running, and setting raises
    ''' no event.
    ''' </summary>
    Public Property run() As Long
        Get
            Return Crun
        End Get
        Set(value As Long)
            Crun = value
        End Set
    End Property
End Class
