Imports System.IO
Imports System.Text
Imports Xunit

Public Class PartTests
    ''' <summary>
    ''' xUnit makes a new instance for each test, so each test gets a fresh temporary folder.
    ''' </summary>
    Private ReadOnly Folder As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())).FullName

    Private Function WinmmLog() As String
        Dim log = Path.Combine(Folder, "winmm.log")
        ' The sound tests expect each winmm call, with its arguments, as one line in the file this
        ' variable names.
        Environment.SetEnvironmentVariable("WINMM_LOG", log)
        Return log
    End Function

    <Fact>
    Public Sub CounterChangesOnlyInsideItsRange()
        ' Though set to 5 here, numlower is expected to read 2 and numhigher 3 after the
        ' assignments below.
        Dim c As New COUNTER With {.nummin = 1, .nummax = 3, .numlower = 5}
        Dim events As New List(Of String)
        AddHandler c.numchange, Sub() events.Add("change " & c.num)
        AddHandler c.nummaxover, Sub() events.Add("maxover")
        AddHandler c.numminover, Sub() events.Add("minover")
        c.num = 2
        c.num = 3
        ' Assigning the current value again raises no numchange.
        c.num = 3
        ' Values outside nummin to nummax raise only the matching over event and leave num at 3.
        c.num = 4
        c.num = 0
        Assert.Equal({"change 2", "change 3", "maxover", "minover"}, events)
        Assert.Equal(3, c.num)
        Assert.Equal(2, c.numlower)
        Assert.Equal(3, c.numhigher)
    End Sub

    <Fact>
    Public Sub GameStartsAndEnds()
        Dim g As New GAMESTATE
        Dim events As New List(Of String)
        AddHandler g.gamestart, Sub() events.Add("start " & g.run)
        AddHandler g.gameover, Sub() events.Add("over " & g.run)
        g.start()
        ' run reads -1 while the game runs and 0 once over is called.
        Assert.Equal(-1, g.run)
        g.over()
        Assert.Equal({"start -1", "over 0"}, events)
    End Sub

    <Fact>
    Public Sub WritesShiftJisAndReadsLinesUpToEof()
        Dim t As New TEXTWR, file = Path.Combine(Folder, "words.txt")
        t.Write(file, "古い行", False)
        t.Write(file, "日本語", False)
        ' False replaces the file and True appends, with each entry written in code page 932 plus
        ' a newline.
        t.Write(file, "かな", True)
        Dim nl = Environment.NewLine
        Assert.Equal(Encoding.GetEncoding(932).GetBytes("日本語" & nl & "かな" & nl), IO.File.ReadAllBytes(file))
        Assert.Equal({"日本語", "かな", "EOF"}, t.Read(file).Take(3))
        IO.File.WriteAllLines(file, Enumerable.Repeat("a", 100001))
        ' Read ends with an "EOF" entry, which still fits at index 100001 after 100001 lines.
        Assert.Equal("EOF", t.Read(file)(100001))
    End Sub

    <Fact>
    Public Sub CsvReadSplitsOnCommasAndStopsAtBlankLine()
        Dim file = Path.Combine(Folder, "table.csv")
        ' Cells split on commas and reading stops at the blank line, so "か" is dropped and missing
        ' cells stay Nothing.
        IO.File.WriteAllText(file, "あ,い" & vbLf & "う,え,お" & vbLf & vbLf & "か", Encoding.GetEncoding(932))
        Dim csv(,) As String = New TEXTWR().csvread(file)
        Assert.Equal({"あ", "い", Nothing, "う", "え", "お", Nothing, Nothing, Nothing},
                     From row In {0, 1, 2} From column In {0, 1, 2} Select csv(row, column))
        IO.File.WriteAllLines(file, Enumerable.Repeat("a", 1001).Append(String.Join(",", Enumerable.Repeat("b", 1002))))
        ' Index 1001 is reachable in both dimensions, because row 1001 holds 1002 cells.
        Assert.Equal("b", New TEXTWR().csvread(file)(1001, 1001))
    End Sub

    <Fact>
    Public Sub SoundPlaysWaveFileSyncOrAsync()
        Dim log = WinmmLog(), wave = Path.Combine(Folder, "beep.wav")
        IO.File.WriteAllBytes(wave, Encoding.ASCII.GetBytes("RIFF"))
        Dim sound As New GAMESOUND With {.Path = wave}
        sound.PLAY(True)
        sound.PLAY(False)
        ' True maps to flags 0, the synchronous mode, and False to flags 1, the asynchronous mode.
        Assert.Equal({"sndPlaySoundA " & wave & " flags=0", "sndPlaySoundA " & wave & " flags=1"}, IO.File.ReadAllLines(log))
    End Sub

    <Fact>
    Public Sub WindowButtonsPlayAndStopMidi()
        Dim log = WinmmLog()
        Using form As New Class_playsound
            form.Show()
            CType(form.Controls("Button1"), Windows.Forms.Button).PerformClick()
            CType(form.Controls("Button2"), Windows.Forms.Button).PerformClick()
        End Using
        Dim midi = """C:\WINDOWS\Media\flourish.mid"""
        ' Button1 sends an MCI Play and Button2 a Close for the same quoted MIDI path.
        Assert.Equal({"mciSendStringA Play " & midi, "mciSendStringA Close " & midi}, IO.File.ReadAllLines(log))
    End Sub
End Class
