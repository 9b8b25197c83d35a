' Stand-in for the CAD host program's main window (the host is not rebuilt). It loads the add-in
' whose assembly it is given, shows the add-in's macro commands as menu items, lists the drawings
' open in the host, and unloads the add-in when the window closes.
Imports System.Reflection
Imports System.Windows.Forms

Public Class HostForm
    Inherits Form

    Private ReadOnly app As New Application()
    Private ReadOnly addIn As ApplicationEntryPoint
    Private ReadOnly commandMenu As New ToolStripMenuItem("コマンド")
    Private ReadOnly documentList As New ListBox()

    Public Sub New(ByVal addInPath As String)
        Dim entryType As Type = Assembly.LoadFrom(addInPath).GetTypes().First( _
                Function(t) t.IsSubclassOf(GetType(ApplicationEntryPoint)))
        addIn = CType(Activator.CreateInstance(entryType), ApplicationEntryPoint)
        addIn.Application = app
        addIn.FinishInitialization()

        Text = "CAD host (stand-in)"
        ClientSize = New System.Drawing.Size(640, 360)
        documentList.Name = "DocumentList"
        documentList.Dock = DockStyle.Fill
        Controls.Add(documentList)
        MainMenuStrip = New MenuStrip()
        MainMenuStrip.Items.Add(commandMenu)
        Controls.Add(MainMenuStrip)
        ShowState()
    End Sub

    Private Sub ShowState()
        commandMenu.DropDownItems.Clear()
        For Each command As Command In addIn.CommandManager.Commands
            Dim callback As Command.MacroCommandCallback = command.Callback
            commandMenu.DropDownItems.Add(command.Name, Nothing, _
                Sub()
                    callback()
                    ShowState()
                End Sub)
        Next
        documentList.Items.Clear()
        documentList.Items.AddRange(app.Documents.Items.ToArray())
    End Sub

    Protected Overrides Sub OnFormClosed(ByVal e As FormClosedEventArgs)
        addIn.OnShutdown()
        ShowState()
        MyBase.OnFormClosed(e)
    End Sub

    <STAThread()> _
    Public Shared Sub Main(ByVal args() As String)
        System.Windows.Forms.Application.Run(New HostForm(args(0)))
    End Sub

End Class
