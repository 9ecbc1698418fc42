''' <summary>Tool > 設定: the settings dialog on the program's running Form1.</summary>
Public Class ThermologSetTests

    ''' <summary>Queues what the settings dialog gets: it notes what the dialog shows, chooses, and presses button.</summary>
    Private Sub Choose(port As Integer, format As Integer, button As Func(Of ThermologSet, Button), shown As List(Of Integer))
        ' The answer runs from the answerer's timer while the dialog is open modally. It receives
        ' the dialog as a Form and casts it.
        Answers.Enqueue(Sub(f)
                            Dim dialog = DirectCast(f, ThermologSet)
                            ' The indexes are recorded before being changed, which shows what the
                            ' dialog selected from Form1 when it became visible.
                            shown.AddRange({dialog.ListBoxComPort.SelectedIndex, dialog.ComboBoxDispFormat.SelectedIndex})
                            dialog.ListBoxComPort.SelectedIndex = port
                            dialog.ComboBoxDispFormat.SelectedIndex = format
                            ' The button selector lets one helper end the dialog with OK or with
                            ' Cancel.
                            button(dialog).PerformClick()
                        End Sub)
    End Sub

    <Fact>
    Public Sub OkWritesChoicesToDatAndForm1()
        Ui.Run(Sub()
                   ' A port of -1 starts the dialog with no COM port selected.
                   Dim form = StartForm1("-1" & vbCrLf & "0" & vbCrLf, Nothing)
                   Dim shown As New List(Of Integer)
                   Choose(2, 1, Function(d) d.OK_Button, shown)
                   form.mnuToolSet.PerformClick()
                   Assert.Equal({-1, 0}, shown)
                   ' After OK the dat file is expected to hold the new port and format, one a
                   ' line, matching Form1's fields.
                   Assert.Equal({"2", "1"}, File.ReadAllLines(Path.Combine(Folder, "THERMOLOG.dat")))
                   Assert.Equal(2, form.ComPort)
                   Assert.Equal(1, form.DispFormat)
               End Sub)
    End Sub

    <Fact>
    Public Sub CancelChangesNothing()
        Ui.Run(Sub()
                   Dim form = StartForm1("5" & vbCrLf & "2" & vbCrLf, Nothing)
                   Dim shown As New List(Of Integer)
                   ' Choices are made but Cancel is pressed, so the file, dat and both fields are
                   ' expected to keep 5 and 2.
                   Choose(2, 1, Function(d) d.Cancel_Button, shown)
                   form.mnuToolSet.PerformClick()
                   Assert.Equal({5, 2}, shown)
                   Assert.Equal({"5", "2"}, File.ReadAllLines(Path.Combine(Folder, "THERMOLOG.dat")))
                   Assert.Equal({"5", "2"}, form.dat.Take(2))
                   Assert.Equal(5, form.ComPort)
                   Assert.Equal(2, form.DispFormat)
               End Sub)
    End Sub

End Class
