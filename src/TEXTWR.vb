Public Class TEXTWR
    Public Sub Write(ファイルパス As String, テキスト As String, _
                     追記 As Boolean)
        Dim SH As New System.IO.StreamWriter(ファイルパス, _
                                             追記, _
                                             System.Text.Encoding.GetEncoding(932)) '//ファイルを開く。
        ' Shift-JIS (code page 932) is used both for writing and for Read and csvread, so files
        ' stay readable by each other. With 追記 True text is appended, otherwise the file is
        ' replaced.
        SH.WriteLine(テキスト) '//書き込む
        SH.Close()             '//ファイルを閉じる
    End Sub

    Public Function Read(ファイルパス As String) As String() '//"Function Read"は"String型"の配列を戻り値として返します。
        Dim Cnt As Long, _
            SH As New System.IO.StreamReader(ファイルパス, _
                                             System.Text.Encoding.GetEncoding(932)) '//ファイルを開く
        Dim Lines() As String
        ' Grows when a file is longer, so that "EOF" can always be stored at Cnt.
        ReDim Lines(0 To 100000)                                                     '//配列を再定義
        Do While SH.Peek > -1                                                       '//1行ずつ読み取って、配列に代入
            Lines(Cnt) = SH.ReadLine
            Cnt += 1
            If Cnt > UBound(Lines) Then ReDim Preserve Lines(Cnt * 2)
        Loop
        ' Callers find the end by "EOF", right after the last line.
        Lines(Cnt) = "EOF"
        SH.Close()           '//ファイルを閉じる
        Return Lines
    End Function

    Public Function csvread(path As String)
        Dim SH As New System.IO.StreamReader(path, System.Text.Encoding.GetEncoding(932))
        ' At least 1001 by 1001, more where the file has more lines or a wider row.
        Dim Rows() As String = System.IO.File.ReadAllLines(path, System.Text.Encoding.GetEncoding(932))
        Dim CSV(Math.Max(1000, Rows.Length), _
                Math.Max(1000, Rows.Select(Function(r) Split(r, ",").Length).DefaultIfEmpty().Max())) As String
        Dim SSTR As String, _
            out() As String
        Dim i As Long, _
            j As Long = 0
        SSTR = SH.ReadLine
        ' Reading stops at the first blank line or at end of file, since ReadLine then returns
        ' Nothing.
        Do While SSTR <> ""
            ' Fields are split on every comma, with no quote handling.
            out = Split(SSTR, ",")
            For i = 0 To UBound(out)
                CSV(j, i) = out(i)
            Next
            SSTR = SH.ReadLine
            j += 1
        Loop
        SH.Close()
        Return CSV
    End Function
End Class
