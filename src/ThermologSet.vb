''' <summary>
''' Settings dialog for the COM port and display format. Each time it becomes visible it selects
''' Form1's current ComPort and DispFormat, where -1 leaves no port chosen. On OK it copies both
''' indexes back to Form1 and as text into dat(0) and dat(1), then ends with DialogResult OK.
''' </summary>
Public Class ThermologSet

    Private Sub ThermologSet_VisibleChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.VisibleChanged
        ' 表示のたびに現在の設定を表示　-1 = COM ポート未選択
        If Me.Visible Then
            ListBoxComPort.SelectedIndex = Form1.ComPort
            ComboBoxDispFormat.SelectedIndex = Form1.DispFormat
        End If
    End Sub

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        ' 選択を Form1 の設定と dat データへ反映
        Form1.ComPort = ListBoxComPort.SelectedIndex
        Form1.DispFormat = ComboBoxDispFormat.SelectedIndex
        Form1.dat(0) = Form1.ComPort.ToString
        Form1.dat(1) = Form1.DispFormat.ToString
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

End Class
