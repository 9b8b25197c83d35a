' The add-in's command in the host stand-in's menu, from load to unload.
Public Class AddInTests

    <Fact>
    Public Sub LoadAddsTheCommand()
        Using host As HostForm = StartHost()
            ' FinishInitialization runs before the host first fills its menu, so the registered
            ' command is its only item.
            Assert.Equal({CommandName}, CommandItems(host).Cast(Of ToolStripItem)().Select(Function(i) i.Text))
        End Using
    End Sub

    <Fact>
    Public Sub CommandOpensTheDialogModallyAndDisposesIt()
        Using host As HostForm = StartHost()
            Dim dialog As Form1 = RunCommand(host, Sub(form) Assert.True(form.Modal))
            Assert.True(dialog.IsDisposed)
        End Using
    End Sub

    <Fact>
    Public Sub UnloadRemovesTheCommand()
        Dim host As HostForm = StartHost()
        Dim left As Integer = -1
        ' FormClosed is raised after the host calls OnShutdown and rebuilds the menu, so this
        ' counts the items after unload; -1 would mean the handler never ran.
        AddHandler host.FormClosed, Sub() left = CommandItems(host).Count
        host.Close()
        Assert.Equal(0, left)
    End Sub

End Class
