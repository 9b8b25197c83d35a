' Batch-converts CAD drawings in a chosen folder by opening each one through the RootPro CAD
' application object and, optionally, saving it as an .rpcd file in a second folder.
' ExecButton_Click checks both folders and collects the files for each ticked extension with
' SearchFile. It adds their counts into readFilesCount to size a ProgressBarForm, then passes each
' array to ReadWriteFile in a fixed order. The fields converting and stopRequest are shared across
' a run. ReadWriteFile polls the public stopRequest so that another object can halt the loop, and
' FormClosing refuses to close while converting is True.
Imports System.IO

Partial Public Class Form1

    ''' <summary>
    ''' Host application passed in by the caller; ReadWriteFile opens every document through its
    ''' Documents collection.
    ''' </summary>
    Private app As RootPro.RootProCAD.Application
    Private progressForm As ProgressBarForm
    ''' <summary>
    ''' Total number of files across all ticked types. It sets the progress bar maximum and is the
    ''' right-hand number of the counter label.
    ''' </summary>
    Private readFilesCount As Integer
    ''' <summary>
    ''' True from the moment a run starts until cleanup. Cleanup also uses it to know that
    ''' progressForm was created and must be closed.
    ''' </summary>
    Private converting As Boolean
    ''' <summary>
    ''' Polled by ReadWriteFile before each file and before each save, and reset to False at the end
    ''' of every run so a stop never carries into the next one.
    ''' </summary>
    Public stopRequest As Boolean

    ''' <summary>
    ''' State is reset before InitializeComponent, and the source folder box defaults to My
    ''' Documents.
    ''' </summary>
    Public Sub New(ByVal rcApp As RootPro.RootProCAD.Application)
        progressForm = Nothing
        readFilesCount = 0
        converting = False
        stopRequest = False
        ' この呼び出しは必ず必要です。
        Me.InitializeComponent()


        app = rcApp
        ' 初期化処理を InitializeComponent() 呼び出しの後で追加します。

        ReadFilesFolderTextBox.Text = System.Environment.GetFolderPath( _
                Environment.SpecialFolder.MyDocuments)

    End Sub

    ''' <summary>
    ''' The browser starts at the typed path, or at My Documents when the box is empty, and only an
    ''' OK result copies the choice back. The new-folder button is hidden because the source folder
    ''' must already hold files.
    ''' </summary>
    Private Sub ReadFolderBrowserDlgButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReadFolderBrowserDlgButton.Click

        Dim openFileDir As String = ReadFilesFolderTextBox.Text

        If openFileDir = "" Then
            openFileDir = System.Environment.GetFolderPath( _
                        Environment.SpecialFolder.MyDocuments)
        End If

        ReadFolderBrowserDlg.SelectedPath = openFileDir
        ReadFolderBrowserDlg.ShowNewFolderButton = False
        If ReadFolderBrowserDlg.ShowDialog() = DialogResult.OK Then
            ReadFilesFolderTextBox.Text = ReadFolderBrowserDlg.SelectedPath
        End If

    End Sub

    ''' <summary>
    ''' Same flow as the source picker, but the new-folder button stays at its default so a
    ''' destination can be created here.
    ''' </summary>
    Private Sub WriteFolderBrowserDlgButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WriteFolderBrowserDlgButton.Click

        Dim openFileDir As String = WriteFilesFolderTextBox.Text
        If openFileDir = "" Then
            openFileDir = System.Environment.GetFolderPath( _
                        Environment.SpecialFolder.MyDocuments)
        End If

        WriteFolderBrowserDlg.SelectedPath = openFileDir
        If WriteFolderBrowserDlg.ShowDialog() = DialogResult.OK Then
            WriteFilesFolderTextBox.Text = WriteFolderBrowserDlg.SelectedPath
        End If

    End Sub

    ''' <summary>
    ''' The source folder must exist, while the destination is checked only when saving is ticked.
    ''' Either failure shows a message and drops to normalFin with converting still False, so no
    ''' progress form is touched.
    ''' </summary>
    Private Sub ExecButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExecButton.Click

        Me.LogTextBox.Clear()

        Dim readFilesFolder As String = ReadFilesFolderTextBox.Text
        Dim writeFilesFolder As String
        If Not Directory.Exists(readFilesFolder) Then
            Dim msg As String = "読み込むファイルのある場所の指定が正しくありません。"
            MessageBox.Show(msg, "RootPro CAD API")
        Else
            writeFilesFolder = WriteFilesFolderTextBox.Text

            If SaveCheckBox.Checked = True AndAlso Not Directory.Exists(writeFilesFolder) Then
                Dim msg As String = "ファイルを保存する場所の指定が正しくありません。"
                MessageBox.Show(msg, "RootPro CAD API")
            Else

                converting = True

                ' Disabling the form stops a second Exec click or option changes while DoEvents
                ' runs inside ReadWriteFile.
                Me.Enabled = False

                Dim fileArrayDjc() As String = Nothing
                Dim fileArrayDxf() As String = Nothing
                Dim fileArrayDwg() As String = Nothing
                Dim fileArrayJwc() As String = Nothing
                Dim fileArrayJww() As String = Nothing
                Dim fileArraySfc() As String = Nothing
                Dim fileArrayP21() As String = Nothing

                If Me.DjcCheckBox.Checked = True Then
                    fileArrayDjc = SearchFile("DJC")
                End If
                If Me.DxfCheckBox.Checked = True Then
                    fileArrayDxf = SearchFile("DXF")
                End If
                If Me.DwgCheckBox.Checked = True Then
                    fileArrayDwg = SearchFile("DWG")
                End If
                If Me.JwcCheckBox.Checked = True Then
                    fileArrayJwc = SearchFile("JWC")
                End If
                If Me.JwwCheckBox.Checked = True Then
                    fileArrayJww = SearchFile("JWW")
                End If
                If Me.SfcCheckBox.Checked = True Then
                    fileArraySfc = SearchFile("SFC")
                End If
                If Me.P21CheckBox.Checked = True Then
                    fileArrayP21 = SearchFile("P21")
                End If

                ' For example, 3 DXF and 2 JWW files ticked give readFilesCount 5, so the bar runs
                ' 0 to 5 with a step of 1.
                readFilesCount = 0

                If Not fileArrayDjc Is Nothing Then
                    readFilesCount += fileArrayDjc.Length
                End If
                If Not fileArrayDxf Is Nothing Then
                    readFilesCount += fileArrayDxf.Length
                End If
                If Not fileArrayDwg Is Nothing Then
                    readFilesCount += fileArrayDwg.Length
                End If
                If Not fileArrayJwc Is Nothing Then
                    readFilesCount += fileArrayJwc.Length
                End If
                If Not fileArrayJww Is Nothing Then
                    readFilesCount += fileArrayJww.Length
                End If
                If Not fileArraySfc Is Nothing Then
                    readFilesCount += fileArraySfc.Length
                End If
                If Not fileArrayP21 Is Nothing Then
                    readFilesCount += fileArrayP21.Length
                End If

                progressForm = New ProgressBarForm(Me)

                '以下はProgressBarの設定
                progressForm.progressBar1.Value = 0
                progressForm.progressBar1.Maximum = readFilesCount
                progressForm.progressBar1.Step = 1
                progressForm.counterLabel.Text = ""
                progressForm.counterLabel.Visible = True
                progressForm.msgLabel.Text = ""
                progressForm.msgLabel.Visible = True

                ' Shown modeless with this form as owner, so the loop below keeps running while it
                ' is visible.
                progressForm.Show(Me)

                '変換START
                If Not fileArrayDjc Is Nothing Then
                    ' Types are processed in this fixed order. A False result only means a stop
                    ' was requested, so the remaining types are skipped and the run jumps to the
                    ' interrupted message.
                    If Not ReadWriteFile(fileArrayDjc) Then
                        GoTo exit_
                    End If
                End If
                If Not fileArrayDxf Is Nothing Then
                    If Not ReadWriteFile(fileArrayDxf) Then
                        GoTo exit_
                    End If
                End If
                If Not fileArrayDwg Is Nothing Then
                    If Not ReadWriteFile(fileArrayDwg) Then
                        GoTo exit_
                    End If
                End If
                If Not fileArrayJwc Is Nothing Then
                    If Not ReadWriteFile(fileArrayJwc) Then
                        GoTo exit_
                    End If
                End If
                If Not fileArrayJww Is Nothing Then
                    If Not ReadWriteFile(fileArrayJww) Then
                        GoTo exit_
                    End If
                End If
                If Not fileArraySfc Is Nothing Then
                    If Not ReadWriteFile(fileArraySfc) Then
                        GoTo exit_
                    End If
                End If
                If Not fileArrayP21 Is Nothing Then
                    If Not ReadWriteFile(fileArrayP21) Then
                        GoTo exit_
                    End If
                End If

                LogTextBox.AppendText("完了しました。")
                GoTo normalFin
            End If
        End If

errLabel:
        LogTextBox.AppendText("エラー")
        GoTo normalFin
exit_:
        '中断時　ここを通ります。
        LogTextBox.AppendText("途中で処理が中断されました。")
        GoTo normalFin

' Every path, including validation failures, ends here to re-enable the form and clear the run
' state.
normalFin:

        Me.Enabled = True

        If converting Then
            progressForm.Close()
        End If

        converting = False
        stopRequest = False

    End Sub

    ''' <summary>
    ''' Returns only top-level files of the source folder whose extension matches, e.g. "*.DXF". The
    ''' returned array can be empty but is not Nothing.
    ''' </summary>
    Private Function SearchFile(ByVal ext As String) As String()

        Dim searchPattern As String = "*." + ext
        Dim dirPath As String = ReadFilesFolderTextBox.Text
        Return Directory.GetFiles(dirPath, searchPattern)

    End Function

    ''' <summary>
    ''' Opens each path, optionally saves it as .rpcd, and advances the progress bar. It returns
    ''' False only when stopRequest is seen, and True otherwise, including for an empty array.
    ''' </summary>
    Private Function ReadWriteFile(ByVal filePaths() As String) As Boolean

        Dim nFiles As Integer = filePaths.Length
        If nFiles > 0 Then
            Dim doc As RootPro.RootProCAD.Document
            Dim ext As String
            Dim dotIndex As Integer
            Dim fileNameIndex As Integer
            Dim fileName As String
            Dim filePath As String
            Dim idx As Integer
            Dim msg As String
            Dim extLen As Integer
            Dim filePathLen As Integer
            Dim writeFileFullPath As String
            Dim fileExists As Boolean
            Dim writeMsg As String
            Dim writeFlg As Boolean
            Dim writeFolder As String


            For idx = 0 To filePaths.Length - 1

                ' Checked at the top of each file, so a stop takes effect between files rather
                ' than during an open.
                If stopRequest Then
                    Return False
                End If

                filePath = filePaths(idx)

                filePathLen = filePath.Length
                dotIndex = filePath.LastIndexOf(".")
                ext = filePath.Substring(dotIndex + 1)
                extLen = ext.Length

                fileNameIndex = filePath.LastIndexOf(Path.DirectorySeparatorChar) + 1
                ' Takes the name without folder or extension. For "C:\work\plan.dxf": length 16,
                ' dot at 12, ext "dxf", fileNameIndex 8, so 16 - 8 - 4 = 4 characters give "plan".
                fileName = filePath.Substring(fileNameIndex, filePathLen - fileNameIndex - (1 + extLen))

                ' Shows files already finished before this one, e.g. "0/5" while the first file
                ' loads.
                progressForm.counterLabel.Text = _
                        progressForm.progressBar1.Value.ToString() & "/" & _
                                    readFilesCount.ToString()

                msg = "読み込み:" & fileName & "." & ext

                progressForm.msgLabel.Text = msg

                Me.LogTextBox.AppendText(msg + System.Environment.NewLine)
                ' Lets the labels repaint and lets the progress form handle input, which is how
                ' stopRequest can change during the loop.
                System.Windows.Forms.Application.DoEvents()

                ' A Nothing result skips the save step, but the bar still advances for that file
                ' below.
                doc = app.Documents.Open(filePath)

                If Not doc Is Nothing Then

                    If Me.SaveCheckBox.Checked Then

                        ' Second stop check, between opening and saving, so a stop can avoid
                        ' writing the file just loaded.
                        If stopRequest Then
                            Return False
                        End If

                        writeFolder = WriteFilesFolderTextBox.Text
                        ' Adds a trailing separator if missing: "C:\out" becomes "C:\out\", while
                        ' "C:\out\" is left as it is.
                        If writeFolder.LastIndexOf(Path.DirectorySeparatorChar) <> writeFolder.Length - 1 Then
                            writeFolder = writeFolder & Path.DirectorySeparatorChar
                        End If
                        writeFileFullPath = writeFolder & fileName & ".rpcd"
                        writeMsg = "保存:" & fileName & ".rpcd"

                        progressForm.msgLabel.Text = writeMsg

                        Me.LogTextBox.AppendText(writeMsg + System.Environment.NewLine)
                        System.Windows.Forms.Application.DoEvents()

                        'ファイルが存在するかどうか調べる
                        fileExists = File.Exists(writeFileFullPath)

                        ' An existing target is written only when overwrite is ticked; otherwise
                        ' the save is skipped and writeFlg stays False.
                        writeFlg = False
                        If Not fileExists Then
                            doc.SaveAs(writeFileFullPath)
                            writeFlg = True
                        ElseIf Me.OverWriteCheckBox.Checked Then
                            doc.SaveAs(writeFileFullPath)
                            writeFlg = True
                        End If
                        ' Only a document that was just saved is closed, so skipped or unsaved
                        ' documents stay open in the application.
                        If writeFlg AndAlso Me.CloseCheckBox.Checked Then
                            doc.Close()
                        End If

                    End If

                End If

                ' Advances once per path whether or not the open succeeded, so the bar reaches
                ' readFilesCount at the end.
                progressForm.progressBar1.PerformStep()

            Next

        End If

        Return True

    End Function

    ''' <summary>
    ''' Cancels closing during a run, since DoEvents would otherwise let the window close while the
    ''' loop still uses its controls.
    ''' </summary>
    Private Sub Form1_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        If converting Then
            e.Cancel = True
        End If

    End Sub

    ''' <summary>
    ''' The destination, overwrite and close options only matter when saving, so they follow the
    ''' Save box's state.
    ''' </summary>
    Private Sub SaveCheckBox_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles SaveCheckBox.CheckStateChanged
        Dim bChecked As Boolean = SaveCheckBox.Checked
        WriteFilesFolderTextBox.Enabled = bChecked
        WriteFolderBrowserDlgButton.Enabled = bChecked
        OverWriteCheckBox.Enabled = bChecked
        CloseCheckBox.Enabled = bChecked
    End Sub
End Class
