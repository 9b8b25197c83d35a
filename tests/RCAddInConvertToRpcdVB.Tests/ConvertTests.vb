' Converting the drawings of a folder into .rpcd files, and stopping a run.
Public Class ConvertTests
    Implements IDisposable

    ''' <summary>
    ''' xUnit makes a new instance for each test, so every test gets its own empty folders and its
    ''' own host.
    ''' </summary>
    Private ReadOnly readFolder As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())).FullName
    Private ReadOnly writeFolder As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())).FullName
    Private ReadOnly host As HostForm = StartHost()

    ''' <summary>
    ''' Closing the host unloads the add-in. Both folders are then deleted with whatever the test
    ''' wrote in them.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        host.Close()
        Directory.Delete(readFolder, True)
        Directory.Delete(writeFolder, True)
    End Sub

    Private Sub Drawings(ByVal ParamArray names() As String)
        For Each name As String In names
            ' Each drawing's content names its file, so the content of a saved .rpcd shows which
            ' drawing it came from.
            File.WriteAllText(Path.Combine(readFolder, name), "drawing " & name)
        Next
    End Sub

    ' Points the dialog at the test's folders, clicks 実行 and returns the log's lines.
    Private Function Convert(ByVal dialog As Form1) As String()
        Find(Of TextBox)(dialog, "ReadFilesFolderTextBox").Text = readFolder
        Find(Of TextBox)(dialog, "WriteFilesFolderTextBox").Text = writeFolder
        Find(Of Button)(dialog, "ExecButton").PerformClick()
        ' PerformClick returns only when the run's click handler does, so the log is complete when
        ' it is read.
        Return Find(Of TextBox)(dialog, "LogTextBox").Lines
    End Function

    Private Function Written() As String()
        ' Sorted by name, so the comparison does not depend on the order in which the folder is
        ' listed.
        Return Directory.GetFiles(writeFolder).Select(Function(f) Path.GetFileName(f)).OrderBy(Function(f) f).ToArray()
    End Function

    <Fact>
    Public Sub ConvertsEachFileOfTheCheckedFormatsInOrder()
        ' SFC is unchecked below, so C.SFC must produce no log line and no file.
        Drawings("PLAN.DXF", "WALL.DXF", "A.JWW", "B.JWW", "C.SFC")
        Dim progress As New List(Of String)
        RunCommand(host, _
            Sub(dialog)
                Find(Of CheckBox)(dialog, "SfcCheckBox").Checked = False
                Dim log As TextBox = Find(Of TextBox)(dialog, "LogTextBox")
                ' Reads the progress labels each time a line is logged, while the run's progress
                ' window is still open.
                AddHandler log.TextChanged, _
                    Sub()
                        progress.Add(Find(Of Label)(ProgressWindow(), "counterLabel").Text & " " & Find(Of Label)(ProgressWindow(), "msgLabel").Text)
                    End Sub
                Dim expected As IEnumerable(Of String) = _
                    Directory.GetFiles(readFolder, "*.DXF").Concat(Directory.GetFiles(readFolder, "*.JWW")).SelectMany( _
                        Function(f) {"読み込み:" & Path.GetFileName(f), "保存:" & Path.GetFileNameWithoutExtension(f) & ".rpcd"})
                Assert.Equal(expected.Concat({"完了しました。"}), Convert(dialog))
                ' The progress window shows the files done out of all, and the current file.
                Assert.Equal(expected.Select(Function(line, i) (i \ 2).ToString() & "/4 " & line), progress.Take(8))
            End Sub)
        ' Each output is named by the base name plus .rpcd. Nothing comes from C.SFC.
        Assert.Equal({"A.rpcd", "B.rpcd", "PLAN.rpcd", "WALL.rpcd"}, Written())
        Assert.Equal("drawing PLAN.DXF", File.ReadAllText(Path.Combine(writeFolder, "PLAN.rpcd")))
        ' With the dialog's default settings each saved drawing is closed, so none stays open in
        ' the host.
        Assert.Empty(OpenDrawings(host))
    End Sub

    <Fact>
    Public Sub KeepsOrReplacesAnExistingRpcdAndClosesOnlyWhatItSaved()
        Drawings("PLAN.DXF")
        Dim target As String = Path.Combine(writeFolder, "PLAN.rpcd")
        ' The content "old" shows whether the run replaced this file or kept it.
        File.WriteAllText(target, "old")
        RunCommand(host, _
            Sub(dialog)
                Dim overwrite As CheckBox = Find(Of CheckBox)(dialog, "OverWriteCheckBox")
                Dim closeSaved As CheckBox = Find(Of CheckBox)(dialog, "CloseCheckBox")
                ' Overwrite is off by default: the save is still logged, but the next check finds
                ' the file unchanged.
                Assert.Equal({"読み込み:PLAN.DXF", "保存:PLAN.rpcd", "完了しました。"}, Convert(dialog))
                Assert.Equal("old", File.ReadAllText(target))
                overwrite.Checked = True
                closeSaved.Checked = False
                ' Overwrite on and close off: this run replaces the file and leaves its drawing
                ' open.
                Convert(dialog)
                Assert.Equal("drawing PLAN.DXF", File.ReadAllText(target))
                closeSaved.Checked = True
                Convert(dialog)
            End Sub)
        ' Left open: the drawing not saved in the first run, and the one saved with 保存したら閉じる off.
        Assert.Equal({"PLAN.DXF", "PLAN.DXF"}, OpenDrawings(host))
    End Sub

    <Fact>
    Public Sub WithSavingOffOpensTheFilesAndWritesNothing()
        Drawings("PLAN.DXF")
        ' Removing the write folder shows that a run with saving off never creates it or writes to
        ' it.
        Directory.Delete(writeFolder)
        RunCommand(host, _
            Sub(dialog)
                Find(Of CheckBox)(dialog, "SaveCheckBox").Checked = False
                Assert.Equal({"読み込み:PLAN.DXF", "完了しました。"}, Convert(dialog))
            End Sub)
        Assert.False(Directory.Exists(writeFolder))
        Assert.Equal({"PLAN.DXF"}, OpenDrawings(host))
        ' Recreated because Dispose deletes this folder, and Directory.Delete fails on a folder
        ' that is missing.
        Directory.CreateDirectory(writeFolder)
    End Sub

    <Fact>
    Public Sub StepsPastAnEmptyFile()
        ' The host opens no drawing from a zero-byte file. The add-in logs the read, then saves
        ' and keeps nothing.
        File.WriteAllText(Path.Combine(readFolder, "EMPTY.DXF"), "")
        RunCommand(host, Sub(dialog) Assert.Equal({"読み込み:EMPTY.DXF", "完了しました。"}, Convert(dialog)))
        Assert.Empty(Written())
        Assert.Empty(OpenDrawings(host))
    End Sub

    <Fact>
    Public Sub MissingFolderEndsInError()
        Drawings("PLAN.DXF")
        RunCommand(host, _
            Sub(dialog)
                Directory.Delete(writeFolder)
                ' The error box is modal and would block PerformClick, so the watcher that closes
                ' it is set up before the click.
                CloseMessageBox()
                Assert.Equal({"エラー"}, Convert(dialog))
                Directory.CreateDirectory(writeFolder)
                ' Moved away rather than deleted, so it can be put back for the checks and for
                ' Dispose.
                Directory.Move(readFolder, readFolder & "-gone")
                CloseMessageBox()
                Assert.Equal({"エラー"}, Convert(dialog))
                Directory.Move(readFolder & "-gone", readFolder)
            End Sub)
        ' Neither failed run opened a drawing or wrote a file.
        Assert.Empty(OpenDrawings(host))
        Assert.Empty(Written())
    End Sub

    ' 中断 is clicked as the first file is logged: with saving on, the stop comes after that file
    ' is opened and before it is saved; with saving off, before the next file.
    <Theory, InlineData(True), InlineData(False)>
    Public Sub StopEndsTheRunAndTheNextRunStartsFresh(ByVal saving As Boolean)
        Drawings("A.DXF", "B.DXF", "C.JWW")
        RunCommand(host, _
            Sub(dialog)
                Find(Of CheckBox)(dialog, "SaveCheckBox").Checked = saving
                Dim log As TextBox = Find(Of TextBox)(dialog, "LogTextBox")
                ' Clicks 中断 on the first logged line. The handler is removed before the second
                ' run, so that run is not stopped.
                Dim clickStop As EventHandler = _
                    Sub() Find(Of Button)(ProgressWindow(), "StopButton").PerformClick()
                AddHandler log.TextChanged, clickStop
                Dim lines As String() = Convert(dialog)
                RemoveHandler log.TextChanged, clickStop
                ' The stopped run logs only its first read and the stop message.
                Assert.Equal(2, lines.Length)
                Assert.StartsWith("読み込み:", lines(0))
                Assert.Equal("途中で処理が中断されました。", lines(1))
                ' The same dialog then runs to the end, so the stop does not carry over into the
                ' next run.
                Assert.Equal("完了しました。", Convert(dialog).Last())
            End Sub)
        ' With saving on, the second run writes all three files; the stopped run wrote none.
        Assert.Equal(If(saving, {"A.rpcd", "B.rpcd", "C.rpcd"}, {}), Written())
        ' The drawing opened before the stop stays open; the second run leaves open only unsaved ones.
        Assert.Equal(If(saving, 1, 4), OpenDrawings(host).Length)
    End Sub

End Class
