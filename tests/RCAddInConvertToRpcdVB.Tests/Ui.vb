<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

' Drives the add-in as a user does: the host stand-in's window as the start command opens it, its
' menu, and the forms that open on top of it.
Module Ui

    Public Const CommandName As String = "「RootPro CAD」図面ファイルに変換"

    Private failure As Exception

    Function StartHost() As HostForm
        Dim host As New HostForm(GetType(RootProCADApplication).Assembly.Location)
        host.Show()
        Return host
    End Function

    Function CommandItems(ByVal host As HostForm) As ToolStripItemCollection
        Return CType(host.MainMenuStrip.Items(0), ToolStripMenuItem).DropDownItems
    End Function

    Function OpenDrawings(ByVal host As HostForm) As String()
        Return Find(Of ListBox)(host, "DocumentList").Items.Cast(Of Object)().Select( _
                Function(drawing) Path.GetFileName(drawing.ToString())).ToArray()
    End Function

    Function Find(Of T As Control)(ByVal form As Control, ByVal name As String) As T
        Return CType(form.Controls.Find(name, True).Single(), T)
    End Function

    ' The progress window of the run going on.
    Function ProgressWindow() As ProgressBarForm
        Return System.Windows.Forms.Application.OpenForms.OfType(Of ProgressBarForm)().Single()
    End Function

    ' Runs action once a form of type T that meets the condition is shown, from the message loop
    ' of the modal window on top. A failure closes that form and is thrown when the command ends.
    Sub WhenShown(Of T As Form)(ByVal action As Action(Of T), Optional ByVal condition As Func(Of T, Boolean) = Nothing)
        Dim timer As New Timer With {.Interval = 50}
        AddHandler timer.Tick, _
            Sub()
                Dim form As T = System.Windows.Forms.Application.OpenForms.OfType(Of T)().FirstOrDefault( _
                        Function(f) f.Visible AndAlso (condition Is Nothing OrElse condition(f)))
                If form IsNot Nothing Then
                    timer.Dispose()
                    Try
                        action(form)
                    Catch ex As Exception
                        failure = ex
                        form.Dispose()
                    End Try
                End If
            End Sub
        timer.Start()
    End Sub

    ' Runs the command from the host's menu; action gets the dialog that it opens, which 閉じる
    ' then closes. Returns the dialog.
    Function RunCommand(ByVal host As HostForm, ByVal action As Action(Of Form1)) As Form1
        Dim dialog As Form1 = Nothing
        failure = Nothing
        WhenShown(Of Form1)( _
            Sub(form)
                dialog = form
                action(form)
                Find(Of Button)(form, "Button2").PerformClick()
            End Sub)
        ' Past ten seconds, each tick ends the modal window on top, so that no test hangs.
        Dim watchdog As New Timer With {.Interval = 10000}
        AddHandler watchdog.Tick, _
            Sub()
                failure = New TimeoutException("A window was left open.")
                System.Windows.Forms.Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(f) f.Modal)?.Dispose()
            End Sub
        watchdog.Start()
        CommandItems(host)(0).PerformClick()
        watchdog.Dispose()
        If failure IsNot Nothing Then
            System.Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(failure).Throw()
        End If
        Return dialog
    End Function

    ' Closes the message box that the command shows.
    Sub CloseMessageBox()
        WhenShown(Of Form)(Sub(box) box.Close(), Function(box) box.Text = "RootPro CAD API")
    End Sub

End Module
