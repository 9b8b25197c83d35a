<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<Global.System.CLSCompliant(False)> Partial Class Form1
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
        Me.label3 = New System.Windows.Forms.Label
        Me.LogTextBox = New System.Windows.Forms.TextBox
        Me.OverWriteCheckBox = New System.Windows.Forms.CheckBox
        Me.CloseCheckBox = New System.Windows.Forms.CheckBox
        Me.SaveCheckBox = New System.Windows.Forms.CheckBox
        Me.groupBox1 = New System.Windows.Forms.GroupBox
        Me.P21CheckBox = New System.Windows.Forms.CheckBox
        Me.SfcCheckBox = New System.Windows.Forms.CheckBox
        Me.JwwCheckBox = New System.Windows.Forms.CheckBox
        Me.JwcCheckBox = New System.Windows.Forms.CheckBox
        Me.DwgCheckBox = New System.Windows.Forms.CheckBox
        Me.DxfCheckBox = New System.Windows.Forms.CheckBox
        Me.DjcCheckBox = New System.Windows.Forms.CheckBox
        Me.label2 = New System.Windows.Forms.Label
        Me.label1 = New System.Windows.Forms.Label
        Me.WriteFolderBrowserDlgButton = New System.Windows.Forms.Button
        Me.ReadFolderBrowserDlgButton = New System.Windows.Forms.Button
        Me.WriteFilesFolderTextBox = New System.Windows.Forms.TextBox
        Me.ReadFilesFolderTextBox = New System.Windows.Forms.TextBox
        Me.Button2 = New System.Windows.Forms.Button
        Me.ExecButton = New System.Windows.Forms.Button
        Me.ReadFolderBrowserDlg = New System.Windows.Forms.FolderBrowserDialog
        Me.WriteFolderBrowserDlg = New System.Windows.Forms.FolderBrowserDialog
        Me.groupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'label3
        '
        Me.label3.AutoSize = True
        Me.label3.Location = New System.Drawing.Point(24, 233)
        Me.label3.Name = "label3"
        Me.label3.Size = New System.Drawing.Size(29, 12)
        Me.label3.TabIndex = 10
        Me.label3.Text = "ログ："
        '
        'LogTextBox
        '
        Me.LogTextBox.Location = New System.Drawing.Point(23, 251)
        Me.LogTextBox.Multiline = True
        Me.LogTextBox.Name = "LogTextBox"
        Me.LogTextBox.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.LogTextBox.Size = New System.Drawing.Size(456, 168)
        Me.LogTextBox.TabIndex = 11
        '
        'OverWriteCheckBox
        '
        Me.OverWriteCheckBox.AutoSize = True
        Me.OverWriteCheckBox.Location = New System.Drawing.Point(26, 204)
        Me.OverWriteCheckBox.Name = "OverWriteCheckBox"
        Me.OverWriteCheckBox.Size = New System.Drawing.Size(144, 16)
        Me.OverWriteCheckBox.TabIndex = 8
        Me.OverWriteCheckBox.Text = "同名ファイルは上書きする"
        Me.OverWriteCheckBox.UseVisualStyleBackColor = True
        '
        'CloseCheckBox
        '
        Me.CloseCheckBox.AutoSize = True
        Me.CloseCheckBox.Checked = True
        Me.CloseCheckBox.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CloseCheckBox.Location = New System.Drawing.Point(184, 204)
        Me.CloseCheckBox.Name = "CloseCheckBox"
        Me.CloseCheckBox.Size = New System.Drawing.Size(104, 16)
        Me.CloseCheckBox.TabIndex = 9
        Me.CloseCheckBox.Text = "保存したら閉じる"
        Me.CloseCheckBox.UseVisualStyleBackColor = True
        '
        'SaveCheckBox
        '
        Me.SaveCheckBox.AutoSize = True
        Me.SaveCheckBox.Checked = True
        Me.SaveCheckBox.CheckState = System.Windows.Forms.CheckState.Checked
        Me.SaveCheckBox.Location = New System.Drawing.Point(26, 129)
        Me.SaveCheckBox.Name = "SaveCheckBox"
        Me.SaveCheckBox.Size = New System.Drawing.Size(312, 16)
        Me.SaveCheckBox.TabIndex = 4
        Me.SaveCheckBox.Text = "読み込んだら「RootPro CAD」ファイル(Rpcd)形式で保存する"
        Me.SaveCheckBox.UseVisualStyleBackColor = True
        '
        'groupBox1
        '
        Me.groupBox1.Controls.Add(Me.P21CheckBox)
        Me.groupBox1.Controls.Add(Me.SfcCheckBox)
        Me.groupBox1.Controls.Add(Me.JwwCheckBox)
        Me.groupBox1.Controls.Add(Me.JwcCheckBox)
        Me.groupBox1.Controls.Add(Me.DwgCheckBox)
        Me.groupBox1.Controls.Add(Me.DxfCheckBox)
        Me.groupBox1.Controls.Add(Me.DjcCheckBox)
        Me.groupBox1.Location = New System.Drawing.Point(13, 13)
        Me.groupBox1.Name = "groupBox1"
        Me.groupBox1.Size = New System.Drawing.Size(480, 45)
        Me.groupBox1.TabIndex = 0
        Me.groupBox1.TabStop = False
        Me.groupBox1.Text = "読み込むファイル形式"
        '
        'P21CheckBox
        '
        Me.P21CheckBox.AutoSize = True
        Me.P21CheckBox.Checked = True
        Me.P21CheckBox.CheckState = System.Windows.Forms.CheckState.Checked
        Me.P21CheckBox.Location = New System.Drawing.Point(412, 18)
        Me.P21CheckBox.Name = "P21CheckBox"
        Me.P21CheckBox.Size = New System.Drawing.Size(43, 16)
        Me.P21CheckBox.TabIndex = 6
        Me.P21CheckBox.Text = "P21"
        Me.P21CheckBox.UseVisualStyleBackColor = True
        '
        'SfcCheckBox
        '
        Me.SfcCheckBox.AutoSize = True
        Me.SfcCheckBox.Checked = True
        Me.SfcCheckBox.CheckState = System.Windows.Forms.CheckState.Checked
        Me.SfcCheckBox.Location = New System.Drawing.Point(347, 18)
        Me.SfcCheckBox.Name = "SfcCheckBox"
        Me.SfcCheckBox.Size = New System.Drawing.Size(46, 16)
        Me.SfcCheckBox.TabIndex = 5
        Me.SfcCheckBox.Text = "SFC"
        Me.SfcCheckBox.UseVisualStyleBackColor = True
        '
        'JwwCheckBox
        '
        Me.JwwCheckBox.AutoSize = True
        Me.JwwCheckBox.Checked = True
        Me.JwwCheckBox.CheckState = System.Windows.Forms.CheckState.Checked
        Me.JwwCheckBox.Location = New System.Drawing.Point(279, 18)
        Me.JwwCheckBox.Name = "JwwCheckBox"
        Me.JwwCheckBox.Size = New System.Drawing.Size(49, 16)
        Me.JwwCheckBox.TabIndex = 4
        Me.JwwCheckBox.Text = "JWW"
        Me.JwwCheckBox.UseVisualStyleBackColor = True
        '
        'JwcCheckBox
        '
        Me.JwcCheckBox.AutoSize = True
        Me.JwcCheckBox.Checked = True
        Me.JwcCheckBox.CheckState = System.Windows.Forms.CheckState.Checked
        Me.JwcCheckBox.Location = New System.Drawing.Point(212, 18)
        Me.JwcCheckBox.Name = "JwcCheckBox"
        Me.JwcCheckBox.Size = New System.Drawing.Size(48, 16)
        Me.JwcCheckBox.TabIndex = 3
        Me.JwcCheckBox.Text = "JWC"
        Me.JwcCheckBox.UseVisualStyleBackColor = True
        '
        'DwgCheckBox
        '
        Me.DwgCheckBox.AutoSize = True
        Me.DwgCheckBox.Checked = True
        Me.DwgCheckBox.CheckState = System.Windows.Forms.CheckState.Checked
        Me.DwgCheckBox.Location = New System.Drawing.Point(144, 18)
        Me.DwgCheckBox.Name = "DwgCheckBox"
        Me.DwgCheckBox.Size = New System.Drawing.Size(49, 16)
        Me.DwgCheckBox.TabIndex = 2
        Me.DwgCheckBox.Text = "DWG"
        Me.DwgCheckBox.UseVisualStyleBackColor = True
        '
        'DxfCheckBox
        '
        Me.DxfCheckBox.AutoSize = True
        Me.DxfCheckBox.Checked = True
        Me.DxfCheckBox.CheckState = System.Windows.Forms.CheckState.Checked
        Me.DxfCheckBox.Location = New System.Drawing.Point(79, 18)
        Me.DxfCheckBox.Name = "DxfCheckBox"
        Me.DxfCheckBox.Size = New System.Drawing.Size(46, 16)
        Me.DxfCheckBox.TabIndex = 1
        Me.DxfCheckBox.Text = "DXF"
        Me.DxfCheckBox.UseVisualStyleBackColor = True
        '
        'DjcCheckBox
        '
        Me.DjcCheckBox.AutoSize = True
        Me.DjcCheckBox.Checked = True
        Me.DjcCheckBox.CheckState = System.Windows.Forms.CheckState.Checked
        Me.DjcCheckBox.Location = New System.Drawing.Point(13, 18)
        Me.DjcCheckBox.Name = "DjcCheckBox"
        Me.DjcCheckBox.Size = New System.Drawing.Size(47, 16)
        Me.DjcCheckBox.TabIndex = 0
        Me.DjcCheckBox.Text = "DJC"
        Me.DjcCheckBox.UseVisualStyleBackColor = True
        '
        'label2
        '
        Me.label2.AutoSize = True
        Me.label2.Location = New System.Drawing.Point(24, 152)
        Me.label2.Name = "label2"
        Me.label2.Size = New System.Drawing.Size(115, 12)
        Me.label2.TabIndex = 5
        Me.label2.Text = "ファイルを保存する場所"
        '
        'label1
        '
        Me.label1.AutoSize = True
        Me.label1.Location = New System.Drawing.Point(23, 71)
        Me.label1.Name = "label1"
        Me.label1.Size = New System.Drawing.Size(137, 12)
        Me.label1.TabIndex = 1
        Me.label1.Text = "読み込むファイルのある場所"
        '
        'WriteFolderBrowserDlgButton
        '
        Me.WriteFolderBrowserDlgButton.Location = New System.Drawing.Point(449, 169)
        Me.WriteFolderBrowserDlgButton.Name = "WriteFolderBrowserDlgButton"
        Me.WriteFolderBrowserDlgButton.Size = New System.Drawing.Size(30, 23)
        Me.WriteFolderBrowserDlgButton.TabIndex = 7
        Me.WriteFolderBrowserDlgButton.Text = "..."
        Me.WriteFolderBrowserDlgButton.UseVisualStyleBackColor = True
        '
        'ReadFolderBrowserDlgButton
        '
        Me.ReadFolderBrowserDlgButton.Location = New System.Drawing.Point(449, 88)
        Me.ReadFolderBrowserDlgButton.Name = "ReadFolderBrowserDlgButton"
        Me.ReadFolderBrowserDlgButton.Size = New System.Drawing.Size(30, 23)
        Me.ReadFolderBrowserDlgButton.TabIndex = 3
        Me.ReadFolderBrowserDlgButton.Text = "..."
        Me.ReadFolderBrowserDlgButton.UseVisualStyleBackColor = True
        '
        'WriteFilesFolderTextBox
        '
        Me.WriteFilesFolderTextBox.Location = New System.Drawing.Point(24, 171)
        Me.WriteFilesFolderTextBox.Name = "WriteFilesFolderTextBox"
        Me.WriteFilesFolderTextBox.Size = New System.Drawing.Size(419, 19)
        Me.WriteFilesFolderTextBox.TabIndex = 6
        '
        'ReadFilesFolderTextBox
        '
        Me.ReadFilesFolderTextBox.Location = New System.Drawing.Point(25, 90)
        Me.ReadFilesFolderTextBox.Name = "ReadFilesFolderTextBox"
        Me.ReadFilesFolderTextBox.Size = New System.Drawing.Size(418, 19)
        Me.ReadFilesFolderTextBox.TabIndex = 12
        '
        'Button2
        '
        Me.Button2.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button2.Location = New System.Drawing.Point(412, 431)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(75, 23)
        Me.Button2.TabIndex = 13
        Me.Button2.Text = "閉じる"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'ExecButton
        '
        Me.ExecButton.Location = New System.Drawing.Point(331, 431)
        Me.ExecButton.Name = "ExecButton"
        Me.ExecButton.Size = New System.Drawing.Size(75, 23)
        Me.ExecButton.TabIndex = 12
        Me.ExecButton.Text = "実行"
        Me.ExecButton.UseVisualStyleBackColor = True
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(508, 467)
        Me.Controls.Add(Me.label3)
        Me.Controls.Add(Me.LogTextBox)
        Me.Controls.Add(Me.OverWriteCheckBox)
        Me.Controls.Add(Me.CloseCheckBox)
        Me.Controls.Add(Me.SaveCheckBox)
        Me.Controls.Add(Me.groupBox1)
        Me.Controls.Add(Me.label2)
        Me.Controls.Add(Me.label1)
        Me.Controls.Add(Me.WriteFolderBrowserDlgButton)
        Me.Controls.Add(Me.ReadFolderBrowserDlgButton)
        Me.Controls.Add(Me.WriteFilesFolderTextBox)
        Me.Controls.Add(Me.ReadFilesFolderTextBox)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.ExecButton)
        Me.Name = "Form1"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "他の CAD の図面ファイルを一括して「RootPro CAD」の図面ファイルにする"
        Me.groupBox1.ResumeLayout(False)
        Me.groupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents label3 As System.Windows.Forms.Label
    Private WithEvents LogTextBox As System.Windows.Forms.TextBox
    Private WithEvents OverWriteCheckBox As System.Windows.Forms.CheckBox
    Private WithEvents CloseCheckBox As System.Windows.Forms.CheckBox
    Private WithEvents SaveCheckBox As System.Windows.Forms.CheckBox
    Private WithEvents groupBox1 As System.Windows.Forms.GroupBox
    Private WithEvents P21CheckBox As System.Windows.Forms.CheckBox
    Private WithEvents SfcCheckBox As System.Windows.Forms.CheckBox
    Private WithEvents JwwCheckBox As System.Windows.Forms.CheckBox
    Private WithEvents JwcCheckBox As System.Windows.Forms.CheckBox
    Private WithEvents DwgCheckBox As System.Windows.Forms.CheckBox
    Private WithEvents DxfCheckBox As System.Windows.Forms.CheckBox
    Private WithEvents DjcCheckBox As System.Windows.Forms.CheckBox
    Private WithEvents label2 As System.Windows.Forms.Label
    Private WithEvents label1 As System.Windows.Forms.Label
    Private WithEvents WriteFolderBrowserDlgButton As System.Windows.Forms.Button
    Private WithEvents ReadFolderBrowserDlgButton As System.Windows.Forms.Button
    Private WithEvents WriteFilesFolderTextBox As System.Windows.Forms.TextBox
    Private WithEvents ReadFilesFolderTextBox As System.Windows.Forms.TextBox
    Private WithEvents Button2 As System.Windows.Forms.Button
    Private WithEvents ExecButton As System.Windows.Forms.Button
    Friend WithEvents ReadFolderBrowserDlg As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents WriteFolderBrowserDlg As System.Windows.Forms.FolderBrowserDialog
End Class
