<Global.System.CLSCompliant(False), Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ProgressBarForm
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.StopMsglabel = New System.Windows.Forms.Label
        Me.msgLabel = New System.Windows.Forms.Label
        Me.StopButton = New System.Windows.Forms.Button
        Me.counterLabel = New System.Windows.Forms.Label
        Me.progressBar1 = New System.Windows.Forms.ProgressBar
        Me.SuspendLayout()
        '
        'StopMsglabel
        '
        Me.StopMsglabel.AutoSize = True
        Me.StopMsglabel.Location = New System.Drawing.Point(10, 59)
        Me.StopMsglabel.Name = "StopMsglabel"
        Me.StopMsglabel.Size = New System.Drawing.Size(267, 12)
        Me.StopMsglabel.TabIndex = 25
        Me.StopMsglabel.Text = "中断します。現在の処理が終了するまでお待ちください。"
        Me.StopMsglabel.Visible = False
        '
        'msgLabel
        '
        Me.msgLabel.AutoSize = True
        Me.msgLabel.Location = New System.Drawing.Point(10, 36)
        Me.msgLabel.Name = "msgLabel"
        Me.msgLabel.Size = New System.Drawing.Size(386, 12)
        Me.msgLabel.TabIndex = 24
        Me.msgLabel.Text = "ここにメッセージを表示します。ここにメッセージを表示します。ここにメッセージを表示"
        '
        'StopButton
        '
        Me.StopButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.StopButton.Location = New System.Drawing.Point(168, 84)
        Me.StopButton.Name = "StopButton"
        Me.StopButton.Size = New System.Drawing.Size(75, 23)
        Me.StopButton.TabIndex = 23
        Me.StopButton.Text = "中断"
        Me.StopButton.UseVisualStyleBackColor = True
        '
        'counterLabel
        '
        Me.counterLabel.AutoSize = True
        Me.counterLabel.Location = New System.Drawing.Point(359, 15)
        Me.counterLabel.Name = "counterLabel"
        Me.counterLabel.Size = New System.Drawing.Size(47, 12)
        Me.counterLabel.TabIndex = 22
        Me.counterLabel.Text = "001/001"
        '
        'progressBar1
        '
        Me.progressBar1.Location = New System.Drawing.Point(12, 12)
        Me.progressBar1.Name = "progressBar1"
        Me.progressBar1.Size = New System.Drawing.Size(341, 18)
        Me.progressBar1.TabIndex = 21
        '
        'ProgressBarForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.StopButton
        Me.ClientSize = New System.Drawing.Size(410, 119)
        Me.ControlBox = False
        Me.Controls.Add(Me.StopMsglabel)
        Me.Controls.Add(Me.msgLabel)
        Me.Controls.Add(Me.StopButton)
        Me.Controls.Add(Me.counterLabel)
        Me.Controls.Add(Me.progressBar1)
        Me.Name = "ProgressBarForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "実行中"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents StopMsglabel As System.Windows.Forms.Label
    Public WithEvents msgLabel As System.Windows.Forms.Label
    Private WithEvents StopButton As System.Windows.Forms.Button
    Public WithEvents counterLabel As System.Windows.Forms.Label
    Public WithEvents progressBar1 As System.Windows.Forms.ProgressBar
End Class
