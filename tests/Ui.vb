''' <summary>
''' Runs each test on one thread, the one where the program's default Form1 lives (My.Forms is kept
''' per thread), and answers the modal dialogs that the program opens there.
''' </summary>
Friend Module Ui
    Private ReadOnly work As New System.Collections.Concurrent.BlockingCollection(Of Action)
    Private ReadOnly worker As Thread = StartWorker()
    Private WithEvents answerer As System.Windows.Forms.Timer
    ''' <summary>What to do with each next dialog, in order. A dialog with none left is cancelled.</summary>
    Friend ReadOnly Answers As New Queue(Of Action(Of Form))
    ''' <summary>The caption and message of each dialog that was answered.</summary>
    Friend ReadOnly Seen As New List(Of String)
    Friend ReadOnly Folder As String = THERMOLOG_VB.My.MyProject.Application.Info.DirectoryPath

    Private Function StartWorker() As Thread
        Dim t As New Thread(Sub()
                                For Each item In work.GetConsumingEnumerable()
                                    item()
                                Next
                            End Sub)
        t.IsBackground = True
        t.SetApartmentState(ApartmentState.STA)
        t.Start()
        Return t
    End Function

    ''' <summary>Runs body on the thread of the forms, with no dialog answers left from before.</summary>
    Sub Run(body As Action)
        Dim failure As Exception = Nothing
        Using done As New ManualResetEventSlim
            work.Add(Sub()
                         Answers.Clear()
                         Seen.Clear()
                         If answerer Is Nothing Then answerer = New System.Windows.Forms.Timer With {.Interval = 50, .Enabled = True}
                         Try
                             body()
                         Catch ex As Exception
                             failure = ex
                         End Try
                         done.Set()
                     End Sub)
            done.Wait()
        End Using
        If failure IsNot Nothing Then Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(failure).Throw()
    End Sub

    Private Sub Answerer_Tick(sender As Object, e As EventArgs) Handles answerer.Tick
        For Each f As Form In Application.OpenForms
            If f.Modal AndAlso f.Visible Then
                Dim message = f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                Seen.Add(f.Text & ": " & If(message Is Nothing, "", CStr(message.GetValue(f))))
                If Answers.Count > 0 Then Answers.Dequeue()(f) Else f.DialogResult = DialogResult.Cancel
                Exit For
            End If
        Next
    End Sub

    ''' <summary>Queues the answer that a message box gets: Yes, No or OK.</summary>
    Sub Answer(result As DialogResult)
        Answers.Enqueue(Sub(f) f.DialogResult = result)
    End Sub

    ''' <summary>Lets the program's timers and dialogs run until done holds, or fails after seconds.</summary>
    Sub WaitFor(done As Func(Of Boolean), seconds As Integer)
        Dim timeout = DateTime.Now.AddSeconds(seconds)
        Do Until done()
            Assert.True(DateTime.Now < timeout, "timed out")
            Application.DoEvents()
            Thread.Sleep(20)
        Loop
    End Sub

    ''' <summary>Lays THERMOLOG.dat and THERMOLOG.log (Nothing: no file) and starts the program's Form1.</summary>
    Function StartForm1(dat As String, log As String) As Form1
        THERMOLOG_VB.My.MyProject.Forms.Form1 = Nothing
        Lay("THERMOLOG.dat", dat)
        Lay("THERMOLOG.log", log)
        Dim form = THERMOLOG_VB.My.MyProject.Forms.Form1
        form.Show()
        Return form
    End Function

    Private Sub Lay(name As String, text As String)
        Dim path = IO.Path.Combine(Folder, name)
        If text Is Nothing Then File.Delete(path) Else File.WriteAllText(path, text, ShiftJis)
    End Sub

    Function ShiftJis() As Encoding
        Return Encoding.GetEncoding("shift-jis")
    End Function
End Module
