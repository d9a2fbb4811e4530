' Runs a short game with the library: example.exe WORDFILE CSVFILE WAVFILE
Module Example
    WithEvents Game As New GAMESTATE
    WithEvents Count As New COUNTER

    Sub Main(args() As String)
        Dim text As New TEXTWR
        Game.start()
        Count.nummax = 3
        Dim words() As String = text.Read(args(0))
        Dim i As Integer
        ' Read ends its array with an "EOF" entry, so the loop stops there, with i starting at 0.
        ' Each increment raises numchange. Past nummax of 3 the counter raises nummaxover instead
        ' of changing num.
        Do While words(i) <> "EOF"
            Console.WriteLine(words(i))
            Count.num += 1
            i += 1
        Loop
        ' False overwrites score.txt; True would append.
        text.Write("score.txt", Count.num, False)

        Dim csv(,) As String = text.csvread(args(1))
        Dim row As New List(Of String)
        Do While csv(0, row.Count) IsNot Nothing
            row.Add(csv(0, row.Count))
        Loop
        Console.WriteLine(String.Join(",", row))

        Dim sound As New GAMESOUND
        sound.Path = args(2)
        ' True plays synchronously, so the window opens only after the sound ends. Run then blocks
        ' until the window closes, and only then does over raise gameover.
        sound.PLAY(True)
        Windows.Forms.Application.Run(New Class_playsound)
        Game.over()
    End Sub

    Sub Game_gamestart() Handles Game.gamestart
        Console.WriteLine("gamestart")
    End Sub

    Sub Game_gameover() Handles Game.gameover
        Console.WriteLine("gameover")
    End Sub

    Sub Count_numchange() Handles Count.numchange
        Console.WriteLine("num " & Count.num)
    End Sub

    Sub Count_nummaxover() Handles Count.nummaxover
        Console.WriteLine("nummaxover: more than " & Count.nummax & " words")
    End Sub
End Module
