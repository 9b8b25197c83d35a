' The dialog's folder buttons, its save switch and its closing.
Public Class DialogTests
    Implements IDisposable

    ' Under My Documents, where the folder dialog here can open at a folder.
    Private ReadOnly myDocuments As String = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)
    Private ReadOnly folder As String = Directory.CreateDirectory(Path.Combine(myDocuments, Path.GetRandomFileName(), "sub")).FullName
    Private ReadOnly host As HostForm = StartHost()

    Public Sub Dispose() Implements IDisposable.Dispose
        host.Close()
        Directory.Delete(Path.GetDirectoryName(folder), True)
    End Sub

    ' The read dialog shows OK and Cancel alone; the write dialog also has its new-folder button.
    <Theory>
    <InlineData("ReadFolderBrowserDlgButton", "ReadFilesFolderTextBox", 2)>
    <InlineData("WriteFolderBrowserDlgButton", "WriteFilesFolderTextBox", 3)>
    Public Sub BrowseOpensAtTheBoxsFolderAndOkPutsTheChosenOneInIt(ByVal button As String, ByVal box As String, ByVal buttons As Integer)
        RunCommand(host, _
            Sub(dialog)
                Dim isBrowser As Func(Of Form, Boolean) = Function(browser) browser.Modal AndAlso Not TypeOf browser Is Form1
                Dim text As TextBox = Find(Of TextBox)(dialog, box)
                text.Text = folder
                WhenShown(Of Form)( _
                    Sub(browser)
                        Assert.Equal(buttons, browser.Controls.OfType(Of Button)().Count(Function(b) b.Visible))
                        Dim tree As TreeView = browser.Controls.OfType(Of TreeView)().Single()
                        Assert.Equal("sub", tree.SelectedNode.Text)
                        tree.SelectedNode = tree.SelectedNode.Parent
                        CType(browser.AcceptButton, Button).PerformClick()
                    End Sub, isBrowser)
                Find(Of Button)(dialog, button).PerformClick()
                Assert.Equal(Path.GetDirectoryName(folder), text.Text)

                text.Text = ""
                WhenShown(Of Form)(Sub(browser) CType(browser.AcceptButton, Button).PerformClick(), isBrowser)
                Find(Of Button)(dialog, button).PerformClick()
                Assert.Equal(myDocuments, text.Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub SaveSwitchEnablesTheSaveControls()
        RunCommand(host, _
            Sub(dialog)
                Dim save As CheckBox = Find(Of CheckBox)(dialog, "SaveCheckBox")
                Dim saveControls As Control() = {"WriteFilesFolderTextBox", "WriteFolderBrowserDlgButton", "OverWriteCheckBox", "CloseCheckBox"} _
                        .Select(Function(name) Find(Of Control)(dialog, name)).ToArray()
                ' Set as a click sets it: here setting Checked does not raise CheckStateChanged.
                save.CheckState = CheckState.Unchecked
                Assert.All(saveControls, Sub(c) Assert.False(c.Enabled))
                save.CheckState = CheckState.Checked
                Assert.All(saveControls, Sub(c) Assert.True(c.Enabled))
            End Sub)
    End Sub

    ' The dialog is asked to close as the first file is logged. Here a disabled form ignores
    ' Close(), so the request is made by the application's exit, which asks every form.
    <Fact>
    Public Sub ClosingIsRefusedDuringARunAndCloseWorksAfterIt()
        File.WriteAllText(Path.Combine(folder, "PLAN.DXF"), "drawing")
        Dim dialogClosed As Form1 = RunCommand(host, _
            Sub(dialog)
                Find(Of TextBox)(dialog, "ReadFilesFolderTextBox").Text = folder
                Find(Of CheckBox)(dialog, "SaveCheckBox").Checked = False
                Dim refused As Boolean? = Nothing
                ' Added after the dialog's own handler; keeps the run going should the dialog not refuse.
                Dim keepOpen As FormClosingEventHandler = _
                    Sub(sender, e)
                        refused = e.Cancel
                        e.Cancel = True
                    End Sub
                AddHandler dialog.FormClosing, keepOpen
                Dim log As TextBox = Find(Of TextBox)(dialog, "LogTextBox")
                AddHandler log.TextChanged, _
                    Sub()
                        If refused Is Nothing Then
                            System.Windows.Forms.Application.Exit(New System.ComponentModel.CancelEventArgs())
                        End If
                    End Sub
                Find(Of Button)(dialog, "ExecButton").PerformClick()
                RemoveHandler dialog.FormClosing, keepOpen
                Assert.True(refused)
                Assert.EndsWith("完了しました。", log.Text)
            End Sub)
        Assert.True(dialogClosed.IsDisposed)
    End Sub

End Class
