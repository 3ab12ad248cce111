' Stand-in for the VSTO runtime (Microsoft.Office.Tools, Microsoft.Office.Tools.Word,
' Microsoft.VisualStudio.Tools.Applications.Runtime): the add-in base class and the factory that
' Word's loader hands to the add-in. Only what ThisAddIn.vb overrides and calls.
Imports System.ComponentModel
Imports System.Reflection

Namespace Microsoft.VisualStudio.Tools.Applications.Runtime
    ''' <summary>
    ''' Imitates the VSTO add-in base and Word's application factory. The loader calls the
    ''' IEntryPoint members, which hand on to the overridable methods. DataHost always gives
    ''' Nothing, and GetHostItem asks the service provider by type alone, ignoring the cookie.
    ''' Startup is raised only when a subclass calls OnStartup, because FinishInitialization does
    ''' nothing here.
    ''' </summary>
    <AttributeUsage(AttributeTargets.Class)>
    Public NotInheritable Class StartupObjectAttribute
        Inherits Attribute
        Public ReadOnly Property Index As Integer
        Public Sub New(ByVal index As Integer)
            Me.Index = index
        End Sub
    End Class

    ''' <summary>What the VSTO loader calls on the add-in, in this order: Initialize,
    ''' InitializeDataBindings, CreateRibbonObjects, FinishInitialization; OnShutdown at the end.</summary>
    Public Interface IEntryPoint
        Sub Initialize()
        Sub InitializeDataBindings()
        Function CreateRibbonObjects() As Microsoft.Office.Tools.Ribbon.RibbonBase()
        Sub FinishInitialization()
        Sub OnShutdown()
    End Interface
End Namespace

Namespace Microsoft.Office.Tools
    Public Interface ICachedDataHost
        ReadOnly Property IsCacheInitialized As Boolean
        Sub FillCachedData(ByVal hostItem As Object)
        Sub StartCaching(ByVal hostItem As Object, ByVal propertyName As String)
        Sub StopCaching(ByVal hostItem As Object, ByVal propertyName As String)
        Function IsCached(ByVal hostItem As Object, ByVal propertyName As String) As Boolean
        Function NeedsFill(ByVal hostItem As Object, ByVal propertyName As String) As Boolean
    End Interface

    Public MustInherit Class AddInBase
        Implements ISupportInitialize, Microsoft.VisualStudio.Tools.Applications.Runtime.IEntryPoint

        Private ReadOnly _factory As Microsoft.Office.Tools.Word.ApplicationFactory
        Private ReadOnly _serviceProvider As IServiceProvider

        Public Event Startup As EventHandler
        Public Event Shutdown As EventHandler

        Protected Sub New(ByVal factory As Microsoft.Office.Tools.Word.ApplicationFactory, ByVal serviceProvider As IServiceProvider, ByVal primaryCookie As String, ByVal identifier As String)
            _factory = factory
            _serviceProvider = serviceProvider
        End Sub

        ''' <summary>No cached data here: VSTO gives Nothing when the document holds none.</summary>
        Protected ReadOnly Property DataHost As ICachedDataHost
            Get
                Return Nothing
            End Get
        End Property

        Protected Overridable Sub Initialize()
        End Sub

        Protected Overridable Sub InitializeDataBindings()
        End Sub

        Protected Overridable Sub FinishInitialization()
        End Sub

        Protected Overridable Sub OnStartup()
            RaiseEvent Startup(Me, EventArgs.Empty)
        End Sub

        Protected Overridable Sub OnShutdown()
            RaiseEvent Shutdown(Me, EventArgs.Empty)
        End Sub

        ''' <summary>As VSTO does when the add-in does not override it: every ribbon class of the add-in's
        ''' assembly, made with its parameterless constructor.</summary>
        Protected Overridable Function CreateRibbonObjects() As Microsoft.Office.Tools.Ribbon.RibbonBase()
            Return (From t In Me.GetType().Assembly.GetTypes()
                    Where GetType(Microsoft.Office.Tools.Ribbon.RibbonBase).IsAssignableFrom(t) AndAlso Not t.IsAbstract AndAlso t.GetConstructor(Type.EmptyTypes) IsNot Nothing
                    Select CType(Activator.CreateInstance(t), Microsoft.Office.Tools.Ribbon.RibbonBase)).ToArray()
        End Function

        Protected Function GetHostItem(Of T)(ByVal type As Type, ByVal cookie As String) As T
            Return CType(_serviceProvider.GetService(type), T)
        End Function

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        Private Sub EntryInitialize() Implements Microsoft.VisualStudio.Tools.Applications.Runtime.IEntryPoint.Initialize
            Initialize()
        End Sub
        Private Sub EntryInitializeDataBindings() Implements Microsoft.VisualStudio.Tools.Applications.Runtime.IEntryPoint.InitializeDataBindings
            InitializeDataBindings()
        End Sub
        Private Function EntryCreateRibbonObjects() As Microsoft.Office.Tools.Ribbon.RibbonBase() Implements Microsoft.VisualStudio.Tools.Applications.Runtime.IEntryPoint.CreateRibbonObjects
            Return CreateRibbonObjects()
        End Function
        Private Sub EntryFinishInitialization() Implements Microsoft.VisualStudio.Tools.Applications.Runtime.IEntryPoint.FinishInitialization
            FinishInitialization()
        End Sub
        Private Sub EntryOnShutdown() Implements Microsoft.VisualStudio.Tools.Applications.Runtime.IEntryPoint.OnShutdown
            OnShutdown()
        End Sub
    End Class

    ''' <summary>
    ''' Holds nothing in this stub: unlike VSTO's task pane collection, it has no Add, Remove or
    ''' items, and Dispose does nothing.
    ''' </summary>
    Public Class CustomTaskPaneCollection
        Implements ISupportInitialize, IDisposable
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    Public Class SmartTagCollection
        Implements ISupportInitialize, IDisposable
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class
End Namespace

Namespace Microsoft.Office.Tools.Word
    ''' <summary>The factory the VSTO loader gives the add-in: it makes the task pane and smart tag
    ''' collections and holds the one ribbon factory of the add-in.</summary>
    Public Class ApplicationFactory
        Private ReadOnly _ribbonFactory As New Microsoft.Office.Tools.Ribbon.RibbonFactory()

        ''' <summary>
        ''' Both Create methods ignore every argument and return a new, empty collection on each
        ''' call.
        ''' </summary>
        Public Function CreateCustomTaskPaneCollection(ByVal serviceProvider As IServiceProvider, ByVal container As Object, ByVal primaryCookie As String, ByVal identifier As String, ByVal hostItem As Object) As Microsoft.Office.Tools.CustomTaskPaneCollection
            Return New Microsoft.Office.Tools.CustomTaskPaneCollection()
        End Function

        Public Function CreateSmartTagCollection(ByVal serviceProvider As IServiceProvider, ByVal container As Object, ByVal primaryCookie As String, ByVal identifier As String, ByVal hostItem As Object) As Microsoft.Office.Tools.SmartTagCollection
            Return New Microsoft.Office.Tools.SmartTagCollection()
        End Function

        Public Function GetRibbonFactory() As Microsoft.Office.Tools.Ribbon.RibbonFactory
            Return _ribbonFactory
        End Function
    End Class
End Namespace
