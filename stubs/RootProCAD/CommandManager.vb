' Stand-in for the CAD host's add-in API: the macro commands that an add-in registers, each a
' display name and the callback that runs it.
Public Class Command

    Public Delegate Sub MacroCommandCallback()

    Friend ReadOnly Name As String
    Friend ReadOnly Callback As MacroCommandCallback

    Friend Sub New(ByVal name As String, ByVal callback As MacroCommandCallback)
        Me.Name = name
        Me.Callback = callback
    End Sub

End Class

Public Class CommandManager

    Friend ReadOnly Commands As New List(Of Command)

    Public Sub AddMacroCommand(ByVal name As String, ByVal callback As Command.MacroCommandCallback)
        Commands.Add(New Command(name, callback))
    End Sub

    ' Finds the command by a delegate equal to the registered one: the same method on the same object.
    Public Sub RemoveMacroCommand(ByVal callback As Command.MacroCommandCallback)
        Commands.RemoveAll(Function(command) command.Callback.Equals(callback))
    End Sub

End Class
