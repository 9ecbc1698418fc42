''' <summary>
''' Keeps a temperature log that is read from a device over a serial port. On startup it loads the
''' port index and display format from a two-line shift-jis settings file and restores the saved log
''' into TextBox1. Read commands send a request ("CTR", "SAR1", "SAR2" or "SAR3", each ending in
''' CRLF) and start a one-shot timer that reports silence if ReceiveData is still empty when it
''' fires. The DataReceived handler runs on the form's thread and turns each fixed-length record
''' into text in TextBox2, counting records in DataReceiveKonkai. DispRenew_Timer1 waits until that
''' count stops changing, then moves TextBox2 above TextBox1. TextBox1 is written back to the log
''' file on exit.
''' </summary>
Public Class Form1
    ''' <summary>
    ''' FileConnect maps index 0–19 to COM1–COM20, and -1 means no port has been chosen. The value
    ''' comes from dat(0) at load time.
    ''' </summary>
    Public ComPort As Integer ' COM ポート
    Public DispFormat As Integer ' 表示形式　0 = 数値「201039101234c707」、1 = 数値「2010/09/10 (Fri.) 12:34 07.c ﾟC」、2 = 日本語「2010年09月10日 (金) 12時34分 07.5℃」
    Public nlReceive As String ' 受信データの終端文字
    Public nlTransmit As String ' 送信データの終端文字
    Public ReceiveData As String ' 受信データ
    Public DataKensuu As Integer ' データバックログ件数
    Public DataReceiveZenkai As Integer ' データ受信件数　（前回）
    Public DataReceiveKonkai As Integer ' データ受信件数　（今回）
    ''' <summary>
    ''' ToolLogRead1 sets this before sending CTR, so the next DataReceived reads the first line as
    ''' the reply rather than as a record. It is cleared once that line is read or when
    ''' ToolLogRead1_Timer1 fires.
    ''' </summary>
    Public CtrRead As Boolean ' データリクエストの場合、True
    Private datPath As String = My.Application.Info.DirectoryPath & "\THERMOLOG.dat" ' dat ファイルのパス
    ''' <summary>
    ''' Only indices 0 and 1 are read from the dat file at startup and written back by
    ''' DataFileWrite.
    ''' </summary>
    Public dat(105) As String ' フォームのコントロールのデータ保存場所
    Private logPath As String = My.Application.Info.DirectoryPath & "\THERMOLOG.log" ' 受信データをバックアップする logファイルのパス
    Private helpFileName As String = "THERMOLOG.html" ' HTML ヘルプファイル

    ''' <summary>
    ''' The defaults "0" and "0" stand when the file is new or short, giving port index 0 (COM1) and
    ''' format 0. The file must exist before the reader opens it, which is why the create step comes
    ''' first.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim fsDat As System.IO.FileStream
        Dim r As System.IO.StreamReader
        Dim datLine As String
        Dim datCtr As Integer

        ' dat データの数
        dat(0) = "0"
        dat(1) = "0"

        ' dat ファイルの存在確認
        Try
            ' OpenOrCreate makes an empty file on first run, so the StreamReader below finds a
            ' file to open.
            fsDat = New System.IO.FileStream(datPath, IO.FileMode.OpenOrCreate)
            fsDat.Close()
        Catch ex As Exception
            System.Windows.Forms.MessageBox.Show("DATAファイルが作成できません。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Me.Close()
        End Try

        ' dat ファイルの読み取りモードで開く
        r = New System.IO.StreamReader(datPath, System.Text.Encoding.GetEncoding("shift-jis"))

        Try
            ' ユーザー設定の読み込み
            datCtr = 0
            ' At most two lines are read. On an empty file ReadLine returns Nothing on the first
            ' pass and Peek = -1 ends the loop, leaving the defaults. Any third line is never
            ' read.
            Do
                datLine = r.ReadLine()
                If datLine Is Nothing Then
                Else
                    dat(datCtr) = datLine
                    datCtr = datCtr + 1
                End If
            Loop Until r.Peek() = -1 Or datCtr = 2
        Finally
            If Not r Is Nothing Then
                r.Dispose()
            End If
        End Try

        ' The stored text is converted implicitly to Integer. For example, a first line of "3"
        ' gives ComPort 3, which FileConnect turns into COM4.
        ComPort = dat(0)
        DispFormat = dat(1)

        ' log ファイルの存在確認
        Try
            Dim fs As New System.IO.FileStream(logPath, System.IO.FileMode.OpenOrCreate)
            fs.Close()
        Catch ex As Exception
            System.Windows.Forms.MessageBox.Show("ログファイルが作成できません。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Me.Close()
        End Try

        ' log ファイルから読み込み
        Using sr1 As System.IO.StreamReader = New System.IO.StreamReader(logPath, System.Text.Encoding.GetEncoding("shift-jis"))
            TextBox1.Text = sr1.ReadToEnd
        End Using

        ToolStripStatusLabel1.Text = ""

        ToolStripStatusLabel2.Text = ""
    End Sub

    Private Sub mnuFileConnect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileConnect.Click
        FileConnect()
    End Sub

    Private Sub mnuFileDisConnect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileDisConnect.Click
        FileDisConnect()
    End Sub

    Private Sub mnuFileNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileNew.Click
        FileNew()
    End Sub

    Private Sub mnuFileExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileExit.Click
        ' Me.Close raises FormClosing, which calls FileExit again, so the same text is written
        ' twice.
        FileExit()
        Me.Close()
    End Sub

    Private Sub mnuToolLogRead1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuToolLogRead1.Click
        ToolLogRead1()
    End Sub

    Private Sub mnuToolLogRead2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuToolLogRead2.Click
        ToolLogRead2()
    End Sub

    Private Sub mnuToolLogRead3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuToolLogRead3.Click
        ToolLogRead3()
    End Sub

    Private Sub mnuToolSet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuToolSet.Click
        ToolSet()
    End Sub

    Private Sub mnuHelpIndex_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHelpIndex.Click
        HelpIndex()
    End Sub

    Private Sub mnuHelpAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHelpAbout.Click
        HelpAbout()
    End Sub

    ''' <summary>
    ''' The log is saved however the form is closed.
    ''' </summary>
    Private Sub Form1_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        FileExit()
    End Sub

    Private Sub FileConnect()
        Dim result As DialogResult
        ' A value outside 0–19 other than -1 matches no Case, so PortName keeps whatever value
        ' SerialPort1 already had.
        If ComPort = -1 Then ' SETメニューでCOMポートを選択していない場合
            result = MessageBox.Show("COMポートを設定してください。", "接続", MessageBoxButtons.OK)
        Else
            Select Case ComPort
                Case 0
                    ' The port name is the index plus one; for example, ComPort 4 gives "COM5".
                    SerialPort1.PortName = "COM1"
                Case 1
                    SerialPort1.PortName = "COM2"
                Case 2
                    SerialPort1.PortName = "COM3"
                Case 3
                    SerialPort1.PortName = "COM4"
                Case 4
                    SerialPort1.PortName = "COM5"
                Case 5
                    SerialPort1.PortName = "COM6"
                Case 6
                    SerialPort1.PortName = "COM7"
                Case 7
                    SerialPort1.PortName = "COM8"
                Case 8
                    SerialPort1.PortName = "COM9"
                Case 9
                    SerialPort1.PortName = "COM10"
                Case 10
                    SerialPort1.PortName = "COM11"
                Case 11
                    SerialPort1.PortName = "COM12"
                Case 12
                    SerialPort1.PortName = "COM13"
                Case 13
                    SerialPort1.PortName = "COM14"
                Case 14
                    SerialPort1.PortName = "COM15"
                Case 15
                    SerialPort1.PortName = "COM16"
                Case 16
                    SerialPort1.PortName = "COM17"
                Case 17
                    SerialPort1.PortName = "COM18"
                Case 18
                    SerialPort1.PortName = "COM19"
                Case 19
                    SerialPort1.PortName = "COM20"
            End Select

            ' These are set only here, on connect. Every ReadTo in DataReceived splits on
            ' nlReceive, and every request is suffixed with nlTransmit.
            nlReceive = vbCrLf
            nlTransmit = vbCrLf

            Err.Clear()
            Try
                SerialPort1.Open() 'シリアルポートを開く
                ' Drops bytes that were waiting before the connection, so they are not parsed as
                ' records.
                SerialPort1.DiscardInBuffer() '受信バッファを消去
                ' mnuFileConnect.Enabled doubles as the "not connected" flag: the read commands
                ' exit early while it is True.
                mnuFileConnect.Enabled = False
                ToolStripStatusLabel1.Text = "接続中"
            Catch ex As Exception
                SerialPort1.Close()
                System.Windows.Forms.MessageBox.Show("COMポートがオープンできません。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                mnuFileConnect.Enabled = True
                ToolStripStatusLabel1.Text = ""
            End Try
        End If
    End Sub

    Private Sub FileDisConnect()
        SerialPort1.Close()
        mnuFileConnect.Enabled = True
        ToolStripStatusLabel1.Text = ""
    End Sub

    ''' <summary>
    ''' Clears only the on-screen log. The file is overwritten with the now-empty text on exit.
    ''' </summary>
    Private Sub FileNew()
        Dim result As DialogResult

        If TextBox1.Text = "" Then
        Else
            result = MessageBox.Show("ログを消去します。よろしいですか?", "新規ログ", MessageBoxButtons.YesNo)
            If result = Windows.Forms.DialogResult.Yes Then
                TextBox1.Text = ""
            Else
                Exit Sub
            End If
        End If
    End Sub

    Private Sub FileExit()
        ' Append is False, so each save replaces the whole file with the current TextBox1 text.
        Using sw As System.IO.StreamWriter = New System.IO.StreamWriter(logPath, False, System.Text.Encoding.GetEncoding("shift-jis"))
            sw.Write(TextBox1.Text)
        End Using
    End Sub

    Private Sub SerialPort1_DataReceived(ByVal sender As System.Object, ByVal e As System.IO.Ports.SerialDataReceivedEventArgs) Handles SerialPort1.DataReceived
        Dim dataTemp As String
        Dim dataSet As String
        Dim dataYear As String
        Dim dataMonth As String
        Dim dataDay As String
        Dim dataHour As String
        Dim dataMinute As String
        Dim dataDays As String
        Dim dataTemperature As String
        Dim i As Integer
        Dim dataWeekday As Integer
        Dim strTemp As String
        Dim lenTemp As Integer

        ' SerialPort raises this on a worker thread of its own: the call is handed to the form's
        ' thread, where the controls and the timers that read the counts live, and a port closed
        ' in the meantime has nothing left to read.
        If Me.InvokeRequired Then
            Me.BeginInvoke(New System.IO.Ports.SerialDataReceivedEventHandler(AddressOf SerialPort1_DataReceived), sender, e)
            Exit Sub
        ElseIf Not SerialPort1.IsOpen Then
            Exit Sub
        End If

        dataDays = ""

        ' Integer division gives the number of whole records waiting. For example, 40 bytes gives
        ' 2 passes, and the remaining 6 bytes stay in the buffer for a later event.
        lenTemp = SerialPort1.BytesToRead \ 17 ' 受信バッファ内の1ログのデータへの変換 17バイト = 16 + CR

        ' A failing ReadTo or conversion skips only that statement. Because strTemp is reset to
        ' Nothing before each ReadTo, a failed read then falls into the Nothing branch and is not
        ' counted.
        On Error Resume Next

        ' The CTR reply is taken off the front of the buffer before the record loop.
        ' ToolLogRead1_Timer1 then sees ReceiveData as non-empty.
        If CtrRead = True Then
            strTemp = SerialPort1.ReadTo(nlReceive)
            If strTemp Is Nothing Then
            Else
                ReceiveData = strTemp & vbCrLf
                CtrRead = False
            End If
        End If

        For i = 1 To lenTemp Step 1
            strTemp = Nothing
            strTemp = SerialPort1.ReadTo(nlReceive)

            If strTemp Is Nothing Then
            Else
                ' ReceiveData is set by any line read, which is what the per-request timers test
                ' to decide whether the device answered.
                ReceiveData = strTemp & vbCrLf
                ' Lines shorter than 11 characters make Mid return "", so they are skipped without
                ' being formatted or counted.
                If Mid(strTemp, 11, 1) = "" Then
                Else
                    ' Format 0 keeps the line exactly as received.
                    If DispFormat = 0 Then
                        dataTemp = dataTemp & strTemp & vbCrLf
                    End If

                    If DispFormat = 1 Then
                        ' Field layout: 1–2 year, 3–4 month, 5–6 day, 7–8 weekday, 9–10 hour,
                        ' 11–12 minute, 13–15 temperature in tenths. For example, a line starting
                        ' 100910051234075 becomes "2010/09/10 (Fri.) 12:34  07.5 ﾟC".
                        dataYear = "20" & Mid(strTemp, 1, 2)
                        dataMonth = Mid(strTemp, 3, 2)
                        dataDay = Mid(strTemp, 5, 2)

                        ' The two digits are converted implicitly to Integer. A value outside 0–6
                        ' matches no Case, so dataDays keeps its value from an earlier record in
                        ' this call, or "" for the first record.
                        dataWeekday = Mid(strTemp, 7, 2)
                        Select Case dataWeekday
                            Case 0
                                dataDays = "Sun."
                            Case 1
                                dataDays = "Mon."
                            Case 2
                                dataDays = "Tue."
                            Case 3
                                dataDays = "Wed."
                            Case 4
                                dataDays = "Thu."
                            Case 5
                                dataDays = "Fri."
                            Case 6
                                dataDays = "Sat."
                        End Select

                        dataHour = Mid(strTemp, 9, 2)
                        dataMinute = Mid(strTemp, 11, 2)
                        ' Two integer digits plus one tenth digit; for example, "07" and "5" give
                        ' "07.5".
                        dataTemperature = Mid(strTemp, 13, 2) & "." & Mid(strTemp, 15, 1)

                        dataSet = dataYear & "/" & dataMonth & "/" & dataDay & " (" & dataDays & ") " & dataHour & ":" & dataMinute & "  " & dataTemperature & " ﾟC"
                        dataTemp = dataTemp & dataSet & vbCrLf
                    End If

                    ' Same field layout as format 1, with Japanese unit words and weekday names.
                    If DispFormat = 2 Then
                        dataYear = "20" & Mid(strTemp, 1, 2)
                        dataMonth = Mid(strTemp, 3, 2)
                        dataDay = Mid(strTemp, 5, 2)

                        dataWeekday = Mid(strTemp, 7, 2)
                        Select Case dataWeekday
                            Case 0
                                dataDays = "日"
                            Case 1
                                dataDays = "月"
                            Case 2
                                dataDays = "火"
                            Case 3
                                dataDays = "水"
                            Case 4
                                dataDays = "木"
                            Case 5
                                dataDays = "金"
                            Case 6
                                dataDays = "土"
                        End Select

                        dataHour = Mid(strTemp, 9, 2)
                        dataMinute = Mid(strTemp, 11, 2)
                        dataTemperature = Mid(strTemp, 13, 2) & "." & Mid(strTemp, 15, 1)

                        dataSet = dataYear & "年" & dataMonth & "月" & dataDay & "日 (" & dataDays & ") " & dataHour & "時" & dataMinute & "分  " & dataTemperature & "℃"
                        dataTemp = dataTemp & dataSet & vbCrLf
                    End If
                    ' Only lines that passed the length check are counted. DispRenew_Timer1
                    ' watches this count to tell when the transfer has stopped.
                    DataReceiveKonkai = DataReceiveKonkai + 1
                    ToolStripStatusLabel2.Text = "読み込み件数：" & DataReceiveKonkai.ToString
                End If
            End If
        Next

        ' dataTemp starts as Nothing, and concatenating Nothing yields "", so an event with no
        ' records leaves TextBox2 unchanged.
        TextBox2.Text = TextBox2.Text & dataTemp


    End Sub

    ''' <summary>
    ''' First step of the difference read: CTR asks how many records are pending. TextBox2 and the
    ''' counters are reset even when the port is closed.
    ''' </summary>
    Private Sub ToolLogRead1()
        TextBox2.Text = ""
        DataReceiveZenkai = 0
        DataReceiveKonkai = 0
        ' Enabled = True means no port is open, so nothing is sent and no timer is started.
        If mnuFileConnect.Enabled = True Then Exit Sub

        Try

            CtrRead = True
            ReceiveData = ""
            DataKensuu = 0
            SerialPort1.Write("CTR" & nlTransmit)
        Catch ex As Exception

        End Try
        ' Started whether or not the request went out, so that a failed write is reported too.
        ToolLogRead1_Timer1.Enabled = True
    End Sub

    ''' <summary>
    ''' One-shot: the timer disables itself on its first tick. An empty ReceiveData means no CTR
    ''' reply arrived in time. Otherwise characters 5–8 of the reply give the count; for example,
    ''' "0012" there gives DataKensuu 12.
    ''' </summary>
    Private Sub ToolLogRead1_Timer1_Tick(sender As Object, e As EventArgs) Handles ToolLogRead1_Timer1.Tick
        Dim result As DialogResult

        ToolLogRead1_Timer1.Enabled = False
        CtrRead = False
        If ReceiveData = "" Then
            ToolStripStatusLabel2.Text = ""
            result = MessageBox.Show("通信渋滞です。", "データ読み込み(差分)", MessageBoxButtons.OK)
            If result = Windows.Forms.DialogResult.OK Then
            Else
            End If
        Else
            DataKensuu = Mid(ReceiveData, 5, 4)
            result = MessageBox.Show("差分件数は" & DataKensuu & "件です。" & vbCrLf & "読み込みますか?", "データ読み込み(差分)", MessageBoxButtons.YesNo)
            If result = Windows.Forms.DialogResult.No Then
                Exit Sub
            ElseIf result = Windows.Forms.DialogResult.Yes Then
                ' A count of 0 ends the exchange even when the user answers Yes, so no SAR1 is
                ' sent.
                If DataKensuu = 0 Then Exit Sub
            End If
            If result = Windows.Forms.DialogResult.Yes Then
                ToolLogRead1_DataRead()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Second step of the difference read. DiscardInBuffer drops anything left from the CTR reply
    ''' before SAR1 is sent, so stray bytes are not parsed as records.
    ''' </summary>
    Private Sub ToolLogRead1_DataRead()

        SerialPort1.DiscardInBuffer() '受信バッファを消去

        TextBox2.Text = ""
        DataReceiveZenkai = 0
        DataReceiveKonkai = 0
        ' The counters are zeroed before the timer starts, so its first tick compares counts that
        ' belong to this request.
        DispRenew_Timer1.Enabled = True

        Try
            ReceiveData = ""
            SerialPort1.Write("SAR1" & nlTransmit)
        Catch ex As Exception

        End Try
        ToolLogRead1_Timer2.Enabled = True
    End Sub

    ''' <summary>
    ''' This tick only reports silence. The received records themselves are moved into TextBox1 by
    ''' DispRenew_Timer1.
    ''' </summary>
    Private Sub ToolLogRead1_Timer2_Tick(sender As Object, e As EventArgs) Handles ToolLogRead1_Timer2.Tick
        Dim result As DialogResult
        ToolLogRead1_Timer2.Enabled = False
        If ReceiveData = "" Then
            ToolStripStatusLabel2.Text = ""
            result = MessageBox.Show("通信渋滞です。", "データ読み込み(差分)", MessageBoxButtons.OK)
            If result = Windows.Forms.DialogResult.OK Then
            Else
            End If
        End If

    End Sub

    ''' <summary>
    ''' Same sequence as ToolLogRead1_DataRead, but it sends SAR2 without a CTR step and reports
    ''' under its own dialog title.
    ''' </summary>
    Private Sub ToolLogRead2()

        If mnuFileConnect.Enabled = True Then Exit Sub
        SerialPort1.DiscardInBuffer() '受信バッファを消去

        TextBox2.Text = ""
        DataReceiveZenkai = 0
        DataReceiveKonkai = 0
        DispRenew_Timer1.Enabled = True

        Try
            ReceiveData = ""
            SerialPort1.Write("SAR2" & nlTransmit)
        Catch ex As Exception

        End Try
        ToolLogRead2_Timer1.Enabled = True

    End Sub

    Private Sub ToolLogRead2_Timer1_Tick(sender As Object, e As EventArgs) Handles ToolLogRead2_Timer1.Tick
        Dim result As DialogResult
        ToolLogRead2_Timer1.Enabled = False
        If ReceiveData = "" Then
            ToolStripStatusLabel2.Text = ""
            result = MessageBox.Show("通信渋滞です。", "データ読み込み(過去1日)", MessageBoxButtons.OK)
            If result = Windows.Forms.DialogResult.OK Then
            Else
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same sequence as ToolLogRead2, but it sends SAR3 and reports under its own title.
    ''' </summary>
    Private Sub ToolLogRead3()

        If mnuFileConnect.Enabled = True Then Exit Sub
        SerialPort1.DiscardInBuffer() '受信バッファを消去

        TextBox2.Text = ""
        DataReceiveZenkai = 0
        DataReceiveKonkai = 0
        DispRenew_Timer1.Enabled = True

        Try
            ReceiveData = ""
            SerialPort1.Write("SAR3" & nlTransmit)
        Catch ex As Exception

        End Try
        ToolLogRead3_Timer1.Enabled = True
    End Sub

    Private Sub ToolLogRead3_Timer1_Tick(sender As Object, e As EventArgs) Handles ToolLogRead3_Timer1.Tick
        Dim result As DialogResult
        ToolLogRead3_Timer1.Enabled = False
        If ReceiveData = "" Then
            ToolStripStatusLabel2.Text = ""
            result = MessageBox.Show("通信渋滞です。", "データ読み込み(過去5日)", MessageBoxButtons.OK)
            If result = Windows.Forms.DialogResult.OK Then
            Else
            End If
        End If
    End Sub

    ''' <summary>
    ''' The dat file is written only when the dialog returns OK. ComPort and DispFormat are not
    ''' reassigned from dat here; they are set from it only in Form1_Load.
    ''' </summary>
    Private Sub ToolSet()
        ThermologSet.ShowDialog() 'フォーム表示
        If ThermologSet.DialogResult = Windows.Forms.DialogResult.OK Then
            '戻り値　OK
            DataFileWrite()
        Else
            '戻り値　キャンセル
        End If
    End Sub

    Private Sub HelpIndex()
        Try
            ' The help file name is relative, and any exception from ShowHelp is shown as a "file
            ' not found" message.
            Help.ShowHelp(Me, helpFileName)
        Catch ex As Exception
            System.Windows.Forms.MessageBox.Show("ヘルプファイルが見つかりません")
        End Try
    End Sub

    Private Sub HelpAbout()
        Dim aboutForm As New About()
        aboutForm.ShowDialog()
    End Sub

    ''' <summary>
    ''' Writes dat(0) and dat(1) as one line each, overwriting the file. This matches the two-line
    ''' read in Form1_Load.
    ''' </summary>
    Private Sub DataFileWrite()
        Dim w As System.IO.StreamWriter
        Dim datCtr As Integer

        ' フォームのコントロールのデータをファイルへ書き込み
        w = New System.IO.StreamWriter(datPath, False, System.Text.Encoding.GetEncoding("shift-jis"))
        Try
            datCtr = 0
            Do
                w.WriteLine(dat(datCtr))
                datCtr = datCtr + 1
            Loop Until datCtr > 1
        Finally
            If Not w Is Nothing Then
                w.Dispose()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Stops after a tick in which no new record arrived. For example, counts of 0→5, then 5→9,
    ''' then 9→9 stop on the third tick. If nothing ever arrives, the first tick sees 0 = 0 and
    ''' stops at once.
    ''' </summary>
    Private Sub DispRenew_Timer1_Tick(sender As Object, e As EventArgs) Handles DispRenew_Timer1.Tick
        If DataReceiveZenkai = DataReceiveKonkai Then
            DispRenew_Timer1.Enabled = False
            ' The newest batch is placed above the existing log text.
            TextBox1.Text = TextBox2.Text & TextBox1.Text
            ToolStripStatusLabel2.Text = ""
        Else
            DataReceiveZenkai = DataReceiveKonkai
        End If
    End Sub

End Class
