Imports System.Globalization

''' <summary>
''' File > 接続 / 切断 and Tool > データ読み込み, with COM1 joined by socat to the logger stand-in (run
''' under LD_PRELOAD of stubs/modemlines.so, as tests/run does).
''' </summary>
Public Class SerialTests
    Implements IDisposable

    ''' <summary>
    ''' The socat process behind COM1. Dispose kills it if it is still running.
    ''' </summary>
    Private line As Process

    ''' <summary>Joins COM1 in the program's folder to command, run by socat.</summary>
    Private Sub Join(command As String)
        ' An old link is removed first, so the wait below only succeeds once this socat has
        ' created COM1 again.
        File.Delete("COM1")
        ' socat creates a raw pty with echo off, linked as COM1, so bytes pass through unchanged.
        ' The command is quoted so that socat reads it as one EXEC address.
        line = Process.Start(New ProcessStartInfo("socat", "pty,raw,echo=0,link=COM1 ""EXEC:" & command & """") With {.UseShellExecute = False})
        WaitFor(Function() File.Exists("COM1"), 10)
    End Sub

    ''' <summary>Joins COM1 to the logger stand-in holding records.</summary>
    Private Sub Join(records As String())
        ' Writes one record a line. The logger reads this file as its records, oldest first.
        File.WriteAllLines("records.txt", records)
        Join("mono Logger.exe records.txt")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' My.Forms is kept per thread, so the default Form1 is cleared on the forms' thread, and
        ' the next StartForm1 builds a new one.
        Ui.Run(Sub() THERMOLOG_VB.My.MyProject.Forms.Form1 = Nothing)
        If line IsNot Nothing AndAlso Not line.HasExited Then line.Kill()
    End Sub

    ''' <summary>The time of record i: ten minutes apart from 2010/09/10 12:00, a Friday.</summary>
    Private Shared Function Time(i As Integer) As DateTime
        ' Record 3, for example, is 2010/09/10 12:30.
        Return New DateTime(2010, 9, 10, 12, 0, 0).AddMinutes(10 * i)
    End Function

    ''' <summary>count records as the logger sends them; record i holds i Mod 300 tenths of a degree.</summary>
    Private Shared Function Records(count As Integer) As String()
        ' Each record has 15 characters: yyMMdd, the two-digit day of week, HHmm and three digits
        ' of tenths. Record 0 is 100910 05 1200 000. Record 305 is 100912 00 1450 005, because
        ' 3050 minutes after noon on Friday is Sunday 14:50, and 305 Mod 300 is 5.
        Return Enumerable.Range(0, count).Select(Function(i) Time(i).ToString("yyMMdd") & CInt(Time(i).DayOfWeek).ToString("00") & Time(i).ToString("HHmm") & (i Mod 300).ToString("000")).ToArray()
    End Function

    ''' <summary>Records i from first on as Form1 shows them in format 1 or 2, a line each.</summary>
    Private Shared Function Shown(format As Integer, first As Integer, count As Integer) As String
        Dim text As New StringBuilder
        For i = first To first + count - 1
            Dim d = Time(i)
            ' With i = 123, (123 Mod 300) \ 10 gives 12 and 123 Mod 10 gives 3, so the result is
            ' 12.3. With i = 7 the result is 00.7. i Mod 10 equals (i Mod 300) Mod 10 because 300
            ' is a multiple of 10.
            Dim temperature = ((i Mod 300) \ 10).ToString("00") & "." & (i Mod 10)
            If format = 1 Then
                ' InvariantCulture gives English day names. Record 0 reads 2010/09/10 (Fri.) 12:00
                ' 00.0 ﾟC.
                text.Append(d.ToString("yyyy/MM/dd (ddd.) HH:mm  ", CultureInfo.InvariantCulture) & temperature & " ﾟC" & vbCrLf)
            Else
                ' The day kanji is picked by DayOfWeek, where Sunday is 0 and Friday (5) is 金.
                ' Record 0 reads 2010年09月10日 (金) 12時00分  00.0℃.
                text.Append(d.ToString("yyyy年MM月dd日 (", CultureInfo.InvariantCulture) & "日月火水木金土"(d.DayOfWeek) & d.ToString(") HH時mm分  ", CultureInfo.InvariantCulture) & temperature & "℃" & vbCrLf)
            End If
        Next
        Return text.ToString()
    End Function

    <Fact>
    Public Sub ConnectAndDisconnect()
        Ui.Run(Sub()
                   Join(Records(1))
                   Dim form = StartForm1(Nothing, Nothing)
                   form.mnuFileConnect.PerformClick()
                   ' While connected, the status label is expected to read 接続中 and the connect
                   ' item to be disabled until 切断.
                   Assert.Equal("接続中", form.ToolStripStatusLabel1.Text)
                   Assert.False(form.mnuFileConnect.Enabled)
                   form.mnuFileDisConnect.PerformClick()
                   Assert.Equal("", form.ToolStripStatusLabel1.Text)
                   Assert.True(form.mnuFileConnect.Enabled)
                   Assert.Empty(Seen)
               End Sub)
    End Sub

    <Fact>
    Public Sub ConnectWithoutUsablePortSaysWhy()
        Ui.Run(Sub()
                   Answer(DialogResult.OK)
                   ' A port of -1 means no port is set, so connecting is expected to ask for one
                   ' instead of opening anything.
                   StartForm1("-1" & vbCrLf & "0" & vbCrLf, Nothing).mnuFileConnect.PerformClick()
                   Answer(DialogResult.OK)
                   ' Port index 19 is set but is expected to fail to open, which leaves 接続 enabled
                   ' and shows the second message.
                   Dim form = StartForm1("19" & vbCrLf & "0" & vbCrLf, Nothing)
                   form.mnuFileConnect.PerformClick()
                   Assert.True(form.mnuFileConnect.Enabled)
                   Assert.Equal({"接続: COMポートを設定してください。", "注意: COMポートがオープンできません。"}, Seen)
               End Sub)
    End Sub

    <Fact>
    Public Sub LogRead1ReadsNewRecordsOnce()
        Ui.Run(Sub()
                   Join(Records(300))
                   ' Port 0 and format 2, with an older line already in the log.
                   Dim form = StartForm1("0" & vbCrLf & "2" & vbCrLf, "前の記録" & vbCrLf)
                   form.mnuFileConnect.PerformClick()
                   Answer(DialogResult.Yes)
                   ' The logger answers CTR with 300 unsent records. After Yes, the records in
                   ' format 2 go above the earlier text, oldest record first.
                   form.mnuToolLogRead1.PerformClick()
                   WaitFor(Function() form.TextBox1.Text <> "前の記録" & vbCrLf, 20)
                   Assert.Equal(Shown(2, 0, 300) & "前の記録" & vbCrLf, form.TextBox1.Text)
                   Assert.Equal("データ読み込み(差分): 差分件数は300件です。" & vbCrLf & "読み込みますか?", Seen(0))

                   ' The logger now counts every record as sent, so CTR reports 0. The read ends
                   ' after the message, and neither timer is left running.
                   Answer(DialogResult.Yes)
                   form.mnuToolLogRead1.PerformClick()
                   WaitFor(Function() Seen.Count = 2, 10)
                   Assert.StartsWith("データ読み込み(差分): 差分件数は0件です。", Seen(1))
                   Assert.False(form.ToolLogRead1_Timer2.Enabled)
                   Assert.False(form.DispRenew_Timer1.Enabled)
               End Sub)
    End Sub

    <Fact>
    Public Sub LogRead2ReadsLastDayAboveText()
        Ui.Run(Sub()
                   Join(Records(800))
                   Dim form = StartForm1("0" & vbCrLf & "1" & vbCrLf, "前の記録" & vbCrLf)
                   ' Before 接続 the port is closed: nothing is asked.
                   form.mnuToolLogRead2.PerformClick()
                   form.mnuFileConnect.PerformClick()
                   ' SAR2 returns the last 144 records, 656 through 799, shown in format 1 above
                   ' the old text. No question is asked.
                   form.mnuToolLogRead2.PerformClick()
                   WaitFor(Function() form.TextBox1.Text <> "前の記録" & vbCrLf, 20)
                   Assert.Equal(Shown(1, 800 - 144, 144) & "前の記録" & vbCrLf, form.TextBox1.Text)
                   Assert.Empty(Seen)

                   ' Outside Mono, SerialPort raises DataReceived on a worker thread of its own, as here:
                   ' the records still reach the controls on the form's thread alone.
                   Dim threads As New List(Of Thread)
                   ' Notes the thread of each TextBox2 change, to check below that all of them ran
                   ' on the forms' thread.
                   AddHandler form.TextBox2.TextChanged, Sub() threads.Add(Thread.CurrentThread)
                   form.mnuToolLogRead2.PerformClick()
                   ' Waits until the whole reply is buffered: 144 records of 15 characters plus CR
                   ' LF is 2448 bytes.
                   Assert.True(SpinWait.SpinUntil(Function() form.SerialPort1.BytesToRead = 144 * 17, 10000))
                   ' SerialPort's protected OnDataReceived is found by reflection and invoked from
                   ' a separate thread, as the port's own event would be.
                   Dim raise = GetType(IO.Ports.SerialPort).GetMethod("OnDataReceived", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance, Nothing, {GetType(IO.Ports.SerialDataReceivedEventArgs)}, Nothing)
                   Dim port As New Thread(Sub() raise.Invoke(form.SerialPort1, {Nothing}))
                   port.Start()
                   port.Join()
                   WaitFor(Function() Not form.DispRenew_Timer1.Enabled, 20)
                   ' The second read's block is added above the first, so the same 144 lines
                   ' appear twice before the old text.
                   Assert.Equal(Shown(1, 800 - 144, 144) & Shown(1, 800 - 144, 144) & "前の記録" & vbCrLf, form.TextBox1.Text)
                   Assert.All(threads, Sub(t) Assert.Same(Thread.CurrentThread, t))
               End Sub)
    End Sub

    <Fact>
    Public Sub LogRead3ReadsLastFiveDaysRawAboveText()
        Ui.Run(Sub()
                   Dim data = Records(800)
                   Join(data)
                   Dim form = StartForm1(Nothing, "前の記録" & vbCrLf)
                   ' Clicked before 接続, the read is expected to do nothing, since the port is
                   ' closed.
                   form.mnuToolLogRead3.PerformClick()
                   form.mnuFileConnect.PerformClick()
                   form.mnuToolLogRead3.PerformClick()
                   WaitFor(Function() form.TextBox1.Text <> "前の記録" & vbCrLf, 20)
                   ' With no dat file the format is 0, and the last 720 records are expected
                   ' exactly as the logger sends them, one a line, above the old text.
                   Assert.Equal(String.Join(vbCrLf, data.Skip(800 - 720)) & vbCrLf & "前の記録" & vbCrLf, form.TextBox1.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub NoAnswerSaysBusy()
        Ui.Run(Sub()
                   ' sleep never answers, so each of the three reads is expected to end with the
                   ' busy message for its own caption.
                   Join("sleep 60")
                   Dim form = StartForm1(Nothing, Nothing)
                   form.mnuFileConnect.PerformClick()
                   ' Each OK is queued before its click, because the answerer takes answers in the
                   ' order the dialogs appear.
                   Answer(DialogResult.OK)
                   form.mnuToolLogRead1.PerformClick()
                   WaitFor(Function() Seen.Count = 1, 10)
                   Answer(DialogResult.OK)
                   form.mnuToolLogRead2.PerformClick()
                   WaitFor(Function() Seen.Count = 2, 10)
                   Answer(DialogResult.OK)
                   form.mnuToolLogRead3.PerformClick()
                   WaitFor(Function() Seen.Count = 3, 10)
                   Assert.Equal({"データ読み込み(差分): 通信渋滞です。", "データ読み込み(過去1日): 通信渋滞です。", "データ読み込み(過去5日): 通信渋滞です。"}, Seen)
               End Sub)
    End Sub

End Class
