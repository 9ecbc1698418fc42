''' <summary>Start, File > 新規ログ and 終了, Help > 目次 and バージョン情報.</summary>
Public Class Form1Tests

    <Fact>
    Public Sub StartReadsDatAndLog()
        Ui.Run(Sub()
                   ' The dat file holds ComPort on its first line and DispFormat on its second,
                   ' and the log text is expected in TextBox1 unchanged.
                   Dim form = StartForm1("3" & vbCrLf & "2" & vbCrLf, "2010年09月10日 (金) 12時34分  07.5℃" & vbCrLf)
                   Assert.Equal("2010年09月10日 (金) 12時34分  07.5℃" & vbCrLf, form.TextBox1.Text)
                   Assert.Equal(3, form.ComPort)
                   Assert.Equal(2, form.DispFormat)
               End Sub)
    End Sub

    <Fact>
    Public Sub StartWithoutFilesCreatesThem()
        Ui.Run(Sub()
                   ' Passing Nothing deletes both files, so Form1 has to create them, fall back to
                   ' 0 for both settings and start with empty text.
                   Dim form = StartForm1(Nothing, Nothing)
                   Assert.True(File.Exists(Path.Combine(Folder, "THERMOLOG.dat")))
                   Assert.True(File.Exists(Path.Combine(Folder, "THERMOLOG.log")))
                   Assert.Equal(0, form.ComPort)
                   Assert.Equal(0, form.DispFormat)
                   Assert.Equal("", form.TextBox1.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub FileNewClearsOnlyOnYes()
        Ui.Run(Sub()
                   Dim form = StartForm1(Nothing, "ログ" & vbCrLf)
                   ' Answers are used in order, one per dialog: the first confirmation gets No and
                   ' the log stays, and the second gets Yes and clears it.
                   Answer(DialogResult.No)
                   form.mnuFileNew.PerformClick()
                   Assert.Equal("ログ" & vbCrLf, form.TextBox1.Text)
                   Answer(DialogResult.Yes)
                   form.mnuFileNew.PerformClick()
                   Assert.Equal("", form.TextBox1.Text)
                   ' Each entry in Seen is the caption and message of one answered dialog, so both
                   ' clicks showed the same question.
                   Assert.Equal({"新規ログ: ログを消去します。よろしいですか?", "新規ログ: ログを消去します。よろしいですか?"}, Seen)
               End Sub)
    End Sub

    <Fact>
    Public Sub FileExitWritesLog()
        Ui.Run(Sub()
                   Dim form = StartForm1(Nothing, "2010年09月10日 (金) 12時34分  07.5℃" & vbCrLf)
                   ' On exit the form is expected to be disposed and to have saved TextBox1 to the
                   ' log file.
                   form.mnuFileExit.PerformClick()
                   Assert.True(form.IsDisposed)
                   ' The file is read back as Shift-JIS, the encoding StartForm1 wrote it in, so
                   ' the ℃ and kanji compare exactly.
                   Assert.Equal("2010年09月10日 (金) 12時34分  07.5℃" & vbCrLf, File.ReadAllText(Path.Combine(Folder, "THERMOLOG.log"), ShiftJis))
               End Sub)
    End Sub

    <Fact>
    Public Sub HelpIndexFindsHelpFile()
        Ui.Run(Sub()
                   Dim form = StartForm1(Nothing, Nothing)
                   ' The relative path resolves against the current directory, where the help file
                   ' must exist for the click to find it.
                   Assert.True(File.Exists("THERMOLOG.html"))
                   form.mnuHelpIndex.PerformClick()
                   Assert.DoesNotContain(": ヘルプファイルが見つかりません", Seen)
               End Sub)
    End Sub

    <Fact>
    Public Sub HelpAboutClosesWithOk()
        Ui.Run(Sub()
                   Dim form = StartForm1(Nothing, Nothing)
                   Dim about As About = Nothing
                   ' About is not a message box, so its answer presses the OK button instead of
                   ' setting DialogResult, and it keeps the form for the checks made after the
                   ' modal call returns.
                   Answers.Enqueue(Sub(f)
                                       about = DirectCast(f, About)
                                       about.OKButton.PerformClick()
                                   End Sub)
                   form.mnuHelpAbout.PerformClick()
                   Assert.Equal(DialogResult.OK, about.DialogResult)
                   Assert.False(about.Visible)
               End Sub)
    End Sub

End Class
