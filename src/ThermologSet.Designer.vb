<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ThermologSet
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.LabelComPort = New System.Windows.Forms.Label()
        Me.ListBoxComPort = New System.Windows.Forms.ListBox()
        Me.LabelDispFormat = New System.Windows.Forms.Label()
        Me.ComboBoxDispFormat = New System.Windows.Forms.ComboBox()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'LabelComPort
        '
        Me.LabelComPort.AutoSize = True
        Me.LabelComPort.Location = New System.Drawing.Point(12, 9)
        Me.LabelComPort.Name = "LabelComPort"
        Me.LabelComPort.Size = New System.Drawing.Size(59, 12)
        Me.LabelComPort.TabIndex = 0
        Me.LabelComPort.Text = "COMポート"
        '
        'ListBoxComPort
        '
        Me.ListBoxComPort.FormattingEnabled = True
        Me.ListBoxComPort.ItemHeight = 12
        Me.ListBoxComPort.Items.AddRange(New Object() {"COM1", "COM2", "COM3", "COM4", "COM5", "COM6", "COM7", "COM8", "COM9", "COM10", "COM11", "COM12", "COM13", "COM14", "COM15", "COM16", "COM17", "COM18", "COM19", "COM20"})
        Me.ListBoxComPort.Location = New System.Drawing.Point(12, 24)
        Me.ListBoxComPort.Name = "ListBoxComPort"
        Me.ListBoxComPort.Size = New System.Drawing.Size(80, 112)
        Me.ListBoxComPort.TabIndex = 1
        '
        'LabelDispFormat
        '
        Me.LabelDispFormat.AutoSize = True
        Me.LabelDispFormat.Location = New System.Drawing.Point(110, 9)
        Me.LabelDispFormat.Name = "LabelDispFormat"
        Me.LabelDispFormat.Size = New System.Drawing.Size(53, 12)
        Me.LabelDispFormat.TabIndex = 2
        Me.LabelDispFormat.Text = "表示形式"
        '
        'ComboBoxDispFormat
        '
        Me.ComboBoxDispFormat.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxDispFormat.FormattingEnabled = True
        Me.ComboBoxDispFormat.Items.AddRange(New Object() {"100910051234075", "2010/09/10 (Fri.) 12:34  07.5 ﾟC", "2010年09月10日 (金) 12時34分  07.5℃"})
        Me.ComboBoxDispFormat.Location = New System.Drawing.Point(110, 24)
        Me.ComboBoxDispFormat.Name = "ComboBoxDispFormat"
        Me.ComboBoxDispFormat.Size = New System.Drawing.Size(240, 20)
        Me.ComboBoxDispFormat.TabIndex = 3
        '
        'OK_Button
        '
        Me.OK_Button.Location = New System.Drawing.Point(194, 113)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(75, 23)
        Me.OK_Button.TabIndex = 4
        Me.OK_Button.Text = "OK"
        Me.OK_Button.UseVisualStyleBackColor = True
        '
        'Cancel_Button
        '
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(275, 113)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(75, 23)
        Me.Cancel_Button.TabIndex = 5
        Me.Cancel_Button.Text = "キャンセル"
        Me.Cancel_Button.UseVisualStyleBackColor = True
        '
        'ThermologSet
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(362, 148)
        Me.Controls.Add(Me.LabelComPort)
        Me.Controls.Add(Me.ListBoxComPort)
        Me.Controls.Add(Me.LabelDispFormat)
        Me.Controls.Add(Me.ComboBoxDispFormat)
        Me.Controls.Add(Me.OK_Button)
        Me.Controls.Add(Me.Cancel_Button)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ThermologSet"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "設定"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LabelComPort As System.Windows.Forms.Label
    Friend WithEvents ListBoxComPort As System.Windows.Forms.ListBox
    Friend WithEvents LabelDispFormat As System.Windows.Forms.Label
    Friend WithEvents ComboBoxDispFormat As System.Windows.Forms.ComboBox
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button

End Class
