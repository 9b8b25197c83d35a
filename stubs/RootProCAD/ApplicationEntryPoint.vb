' Stand-in for the CAD host's add-in API (the host program is not rebuilt): the base class of an
' add-in's entry point. The host creates the entry point, hands it the host's Application, calls
' FinishInitialization when it loads the add-in and OnShutdown when it unloads it.
Public MustInherit Class ApplicationEntryPoint

    Private m_application As Application

    Protected Sub New()
    End Sub

    Public Property Application() As Application
        Get
            Return m_application
        End Get
        Friend Set(ByVal value As Application)
            m_application = value
        End Set
    End Property

    ' The macro commands that this add-in registers; the host shows them in its menu.
    Public ReadOnly Property CommandManager() As New CommandManager()

    Protected Friend Overridable Sub FinishInitialization()
    End Sub

    Protected Friend Overridable Sub OnShutdown()
    End Sub

    Protected MustOverride ReadOnly Property PrimaryCookie() As String

End Class
