' Stand-in for SerialPort.DataReceived, which Mono never raises on Linux: only where the program runs
' on Mono, a timer hands Form1's own SerialPort1_DataReceived what the open port has buffered.
Partial Class Form1
    Private WithEvents MonoDataReceived_Timer As System.Windows.Forms.Timer

    Private Sub MonoDataReceived_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If Type.GetType("Mono.Runtime") IsNot Nothing Then
            MonoDataReceived_Timer = New System.Windows.Forms.Timer(components)
            MonoDataReceived_Timer.Interval = 50
            MonoDataReceived_Timer.Enabled = True
        End If
    End Sub

    Private Sub MonoDataReceived_Timer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles MonoDataReceived_Timer.Tick
        If SerialPort1.IsOpen AndAlso SerialPort1.BytesToRead > 0 Then
            SerialPort1_DataReceived(SerialPort1, Nothing)
        End If
    End Sub
End Class
