' Stand-in for the temperature logger, a device: a console program that answers Form1's requests on
' its standard input and output, each line ending in CR LF. Its records come from the text file
' named on the command line, one 15-character record a line, oldest first.
Module Logger

    Sub Main(ByVal args() As String)
        Dim records() As String = System.IO.File.ReadAllLines(args(0))
        Dim sent As Integer = 0 ' SAR1 で送信済みの件数
        Dim request As String

        Do
            request = Console.In.ReadLine()
            If request Is Nothing Then Exit Do
            Select Case request
                Case "CTR"
                    Send(New String() {"CTR=" & (records.Length - sent).ToString("0000")}, 0)
                Case "SAR1"
                    Send(records, sent)
                    sent = records.Length
                Case "SAR2"
                    Send(records, records.Length - 144)
                Case "SAR3"
                    Send(records, records.Length - 720)
            End Select
        Loop
    End Sub

    ' Sends the lines from index first on, or all of them where first is below 0.
    Private Sub Send(ByVal lines() As String, ByVal first As Integer)
        For i As Integer = Math.Max(first, 0) To lines.Length - 1
            Console.Out.Write(lines(i) & vbCrLf)
        Next
        Console.Out.Flush()
    End Sub

End Module
