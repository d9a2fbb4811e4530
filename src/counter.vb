''' <summary>
''' Keeps a number inside nummin to nummax: an accepted new value raises numchange, while one above
''' or below the range raises nummaxover or numminover and is dropped. numlower and numhigher track
''' the extremes accepted, and all fields start at 0.
''' </summary>
Public Class COUNTER
    Public Event numchange()
    Public Event nummaxover()
    Public Event numminover()
    'class変数宣言
    Private Cnum As Long
    Private Cnummax As Long
    Private Cnummin As Long
    Private Cnumlower As Long
    Private Cnumhigher As Long
    '属性宣言
    Property num() As Long
        Get
            num = Cnum
        End Get
        Set(ByVal value As Long)
            ' Setting the current value again raises nothing; e.g. with range 0 to 10 and num 5,
            ' setting 12 raises nummaxover and num stays 5.
            If Cnum <> value Then
                If value <= Cnummax And value >= Cnummin Then
                    Cnum = value
                    ' Both extremes start at 0, so numlower stays 0 unless a negative value is
                    ' accepted or it is set first.
                    If Cnumlower > Cnum Then Cnumlower = Cnum
                    If Cnumhigher < Cnum Then Cnumhigher = Cnum
                    RaiseEvent numchange()
                ElseIf value > Cnummax Then
                    RaiseEvent nummaxover()
                ElseIf value < Cnummin Then
                    RaiseEvent numminover()
                End If
            End If
        End Set
    End Property
    Public Property [nummax]() As Long
        Get
            Return Cnummax
        End Get
        Set(ByVal Value As Long)
            Cnummax = Value
        End Set
    End Property
    Public Property [nummin]() As Long
        Get
            Return Cnummin
        End Get
        Set(ByVal Value As Long)
            Cnummin = Value
        End Set
    End Property
    Public Property [numlower]() As Long
        Get
            Return Cnumlower
        End Get
        Set(ByVal Value As Long)
            Cnumlower = Value
        End Set
    End Property
    Public Property [numhigher]() As Long
        Get
            Return Cnumhigher
        End Get
        Set(ByVal Value As Long)
            Cnumhigher = Value
        End Set
    End Property

End Class
