' Entry point for a RootPro CAD add-in that registers one macro command when the host finishes
' initialization and removes it at shutdown. FinishInitialization runs the base initialization,
' then OnStartup, then raises Startup, whose handler registers Macro under a Japanese display
' name. OnShutdown raises Shutdown before the base shutdown, so the handler unregisters Macro
' first. Running the macro shows Form1 modally with the host application and disposes it
' afterward.
Imports Rcad = RootPro.RootProCAD
Imports System
Imports System.Diagnostics

<Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Tools.Applications.ProgrammingModel.dll", "9.0.0.0"), _
 Global.System.CLSCompliant(False)> _
Public NotInheritable Class RootProCADApplication
    Inherits Rcad.ApplicationEntryPoint

    Public Event Startup As System.EventHandler

    Public Event Shutdown As System.EventHandler

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Public Sub New()
        MyBase.New()
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Never)> _
    Private Sub OnStartup()
    End Sub

    <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Never), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Protected Overrides Sub FinishInitialization()
        MyBase.FinishInitialization()
        Me.OnStartup()
        ' Raised after base initialization and OnStartup, so Startup handlers run last in the
        ' startup sequence.
        RaiseEvent Startup(Me, System.EventArgs.Empty)
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Never)> _
    Protected Overrides Sub OnShutdown()
        ' Raised before MyBase.OnShutdown, so the Shutdown handler removes the macro before the
        ' base class shuts down.
        RaiseEvent Shutdown(Me, System.EventArgs.Empty)
        MyBase.OnShutdown()
    End Sub

    <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Never), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Protected Overrides ReadOnly Property PrimaryCookie() As String
        Get
            Return "RootProCADApplication"
        End Get
    End Property

    Private Sub RootProCADApplication_Startup(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Startup

        Dim callback As Rcad.Command.MacroCommandCallback = AddressOf Macro
        CommandManager.AddMacroCommand("「RootPro CAD」図面ファイルに変換", callback)

    End Sub

    Private Sub RootProCADApplication_Shutdown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shutdown

        ' Names the same Macro method registered at startup, undoing that registration.
        CommandManager.RemoveMacroCommand(AddressOf Macro)

    End Sub

    Public Sub Macro()


        Dim convertForm As Form1
        convertForm = New Form1(Me.Application)

        ' ShowDialog blocks until the form closes, so Dispose below runs only after the user is
        ' done with it.
        convertForm.ShowDialog()

        ' A form shown with ShowDialog is not disposed when it closes, so it is disposed here
        ' explicitly.
        convertForm.Dispose()

    End Sub

End Class
