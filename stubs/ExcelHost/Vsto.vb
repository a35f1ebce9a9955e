' Stand-in for the VSTO runtime (Microsoft.Office.Tools, Microsoft.Office.Tools.Excel,
' Microsoft.VisualStudio.Tools.Applications.Runtime): only what the add-in's generated ThisAddIn calls.
Namespace Microsoft.VisualStudio.Tools.Applications.Runtime
    <AttributeUsage(AttributeTargets.Class)>
    Public NotInheritable Class StartupObjectAttribute
        Inherits Attribute
        Public Sub New(ByVal index As Integer)
        End Sub
    End Class
End Namespace

Namespace Microsoft.Office.Tools
    Public Interface IDataHost
        ReadOnly Property IsCacheInitialized As Boolean
        Sub FillCachedData(ByVal hostItem As Object)
        Sub StartCaching(ByVal hostItem As Object, ByVal memberName As String)
        Sub StopCaching(ByVal hostItem As Object, ByVal memberName As String)
        Function IsCached(ByVal hostItem As Object, ByVal memberName As String) As Boolean
        Function NeedsFill(ByVal hostItem As Object, ByVal memberName As String) As Boolean
    End Interface

    Public Class AddInBase
        Inherits System.ComponentModel.Component
        Private ReadOnly _factory As Microsoft.Office.Tools.Excel.ApplicationFactory
        Public Event Startup As EventHandler
        Public Event Shutdown As EventHandler

        Public Sub New(ByVal factory As Microsoft.Office.Tools.Excel.ApplicationFactory, ByVal serviceProvider As IServiceProvider, ByVal primaryCookie As String, ByVal identifier As String)
            _factory = factory
        End Sub

        ' The host item the add-in asks for: the Excel Application of the host.
        Protected Function GetHostItem(Of T)(ByVal type As Type, ByVal cookie As String) As T
            Return CType(CObj(_factory.Application), T)
        End Function

        ' No cached data in this host.
        Protected ReadOnly Property DataHost As IDataHost
            Get
                Return Nothing
            End Get
        End Property

        Protected Overridable Sub Initialize()
        End Sub
        Protected Overridable Sub FinishInitialization()
        End Sub
        Protected Overridable Sub InitializeDataBindings()
        End Sub
        Protected Overridable Sub OnStartup()
            RaiseEvent Startup(Me, EventArgs.Empty)
        End Sub
        Protected Overridable Sub OnShutdown()
            RaiseEvent Shutdown(Me, EventArgs.Empty)
        End Sub
        Protected Sub BeginInit()
        End Sub
        Protected Sub EndInit()
        End Sub

        ' What VSTO does when Office loads the add-in.
        Public Sub HostStart()
            Initialize()
            InitializeDataBindings()
            FinishInitialization()
        End Sub
        Public Sub HostShutdown()
            OnShutdown()
        End Sub
    End Class

    Public Class CustomTaskPaneCollection
        Implements IDisposable
        Public Sub BeginInit()
        End Sub
        Public Sub EndInit()
        End Sub
        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    Public Class SmartTagCollection
        Implements IDisposable
        Public Sub BeginInit()
        End Sub
        Public Sub EndInit()
        End Sub
        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class
End Namespace

Namespace Microsoft.Office.Tools.Excel
    Public Class ApplicationFactory
        Public ReadOnly Property Application As Microsoft.Office.Interop.Excel.Application
        Private ReadOnly _ribbonFactory As New Microsoft.Office.Tools.Ribbon.RibbonFactory()

        Public Sub New(ByVal app As Microsoft.Office.Interop.Excel.Application)
            Me.Application = app
        End Sub
        Public Function GetRibbonFactory() As Microsoft.Office.Tools.Ribbon.RibbonFactory
            Return _ribbonFactory
        End Function
        Public Function CreateCustomTaskPaneCollection(ByVal serviceProvider As IServiceProvider, ByVal container As System.ComponentModel.IContainer, ByVal primaryCookie As String, ByVal identifier As String, ByVal containerComponent As Object) As Microsoft.Office.Tools.CustomTaskPaneCollection
            Return New Microsoft.Office.Tools.CustomTaskPaneCollection()
        End Function
        Public Function CreateSmartTagCollection(ByVal serviceProvider As IServiceProvider, ByVal container As System.ComponentModel.IContainer, ByVal primaryCookie As String, ByVal identifier As String, ByVal containerComponent As Object) As Microsoft.Office.Tools.SmartTagCollection
            Return New Microsoft.Office.Tools.SmartTagCollection()
        End Function
    End Class
End Namespace

Namespace Microsoft.Office.Core
    ''' <summary>
    ''' Only msoTrue and msoFalse are defined; Office's MsoTriState also has msoCTrue,
    ''' msoTriStateMixed and msoTriStateToggle.
    ''' </summary>
    Public Enum MsoTriState
        msoTrue = -1
        msoFalse = 0
    End Enum
    Public Enum RibbonControlSize
        RibbonControlSizeRegular = 0
        RibbonControlSizeLarge = 1
    End Enum
End Namespace
