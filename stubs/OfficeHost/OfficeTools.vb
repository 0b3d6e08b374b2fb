' Stand-in for the Office tools runtime (Microsoft.Office.Tools and Microsoft.VisualStudio.Tools), which
' loads an add-in into its host: the add-in base class, the entry points the host calls, and the
' attribute that marks the startup object.
Namespace Microsoft.VisualStudio.Tools.Applications.Runtime

    <AttributeUsage(AttributeTargets.Class)> _
    Public NotInheritable Class StartupObjectAttribute
        Inherits Attribute

        Public Sub New(ByVal index As Integer)
        End Sub

    End Class

End Namespace

Namespace Microsoft.VisualStudio.Tools.Office

    ''' <summary>
    ''' What the host calls on an add-in, in this order.
    ''' </summary>
    Public Interface IOfficeEntryPoint
        Sub Initialize(ByVal hostApplication As Object)
        Sub InitializeDataBindings()
        Sub FinishInitialization()
        Sub OnShutdown()
    End Interface

End Namespace

Namespace Microsoft.Office.Tools

    ''' <summary>
    ''' The host's store of an add-in's cached data; no host here hands one in.
    ''' </summary>
    Public Interface ICachedDataHost
        ReadOnly Property IsCacheInitialized As Boolean
        Sub FillCachedData(ByVal addIn As Object)
        Sub StartCaching(ByVal addIn As Object, ByVal memberName As String)
        Sub StopCaching(ByVal addIn As Object, ByVal memberName As String)
        Function IsCached(ByVal addIn As Object, ByVal memberName As String) As Boolean
        Function NeedsFill(ByVal addIn As Object, ByVal memberName As String) As Boolean
    End Interface

    Public Class AddIn
        Implements Microsoft.VisualStudio.Tools.Office.IOfficeEntryPoint

        Private hostApplication As Object

        Public Event Startup As EventHandler

        Public Event Shutdown As EventHandler

        Public Sub New(ByVal primaryCookie As String, ByVal identifier As String)
        End Sub

        ''' <summary>
        ''' Nothing, since no host here hands in a data host.
        ''' </summary>
        Protected ReadOnly Property DataHost As ICachedDataHost

        Protected Overridable Sub Initialize()
        End Sub

        Protected Overridable Sub InitializeDataBindings()
        End Sub

        Protected Overridable Sub FinishInitialization()
        End Sub

        Protected Sub OnStartup()
            RaiseEvent Startup(Me, EventArgs.Empty)
        End Sub

        ''' <summary>
        ''' Returns the Application the host handed in.
        ''' </summary>
        Protected Function GetHostItem(Of T)(ByVal type As Type, ByVal primaryCookie As String) As T
            Return DirectCast(hostApplication, T)
        End Function

        Protected Sub BeginInit()
        End Sub

        Protected Sub EndInit()
        End Sub

        Private Sub HostInitialize(ByVal hostApplication As Object) Implements Microsoft.VisualStudio.Tools.Office.IOfficeEntryPoint.Initialize
            Me.hostApplication = hostApplication
            Initialize()
        End Sub

        Private Sub HostInitializeDataBindings() Implements Microsoft.VisualStudio.Tools.Office.IOfficeEntryPoint.InitializeDataBindings
            InitializeDataBindings()
        End Sub

        Private Sub HostFinishInitialization() Implements Microsoft.VisualStudio.Tools.Office.IOfficeEntryPoint.FinishInitialization
            FinishInitialization()
        End Sub

        Private Sub HostShutdown() Implements Microsoft.VisualStudio.Tools.Office.IOfficeEntryPoint.OnShutdown
            RaiseEvent Shutdown(Me, EventArgs.Empty)
        End Sub

    End Class

End Namespace
