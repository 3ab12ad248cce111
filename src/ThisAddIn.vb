Imports System.Windows.Forms
Imports Word = Microsoft.Office.Interop.Word
Imports Microsoft.Office.Tools.Word
Imports System.Runtime.CompilerServices
Imports AddInHost
Imports WordAddIn.Support

''' <summary>
''' Marks this class as the add-in's startup object and demands the FullTrust permission set.
''' </summary>
<Microsoft.VisualStudio.Tools.Applications.Runtime.StartupObjectAttribute(0), System.Security.Permissions.PermissionSetAttribute(System.Security.Permissions.SecurityAction.Demand, Name:="FullTrust")>
Public NotInheritable Class ThisAddIn
    Inherits Microsoft.Office.Tools.AddInBase

    ''' <summary>
    ''' Stays Nothing until InitializeControls assigns it during Initialize, and it is disposed in
    ''' OnShutdown, so code that runs earlier or later must not touch it.
    ''' </summary>
    <System.Diagnostics.DebuggerBrowsableAttribute(System.Diagnostics.DebuggerBrowsableState.Never)>
    Friend WithEvents CustomTaskPanes As Microsoft.Office.Tools.CustomTaskPaneCollection

    ''' <summary>
    ''' Has the same lifetime as CustomTaskPanes: it is created in InitializeControls, wrapped in
    ''' BeginInit and EndInit around data binding, and disposed in OnShutdown.
    ''' </summary>
    <System.Diagnostics.DebuggerBrowsableAttribute(System.Diagnostics.DebuggerBrowsableState.Never)>
    Friend WithEvents VstoSmartTags As Microsoft.Office.Tools.SmartTagCollection

    ''' <summary>
    ''' Declared WithEvents, so the Handles clause on Application_WindowSelectionChange is wired up
    ''' only when Initialize assigns this field; until then no selection events arrive.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Tools.Office.ProgrammingModel.dll", "16.0.0.0"), System.Diagnostics.DebuggerBrowsableAttribute(System.Diagnostics.DebuggerBrowsableState.Never)>
    Friend WithEvents Application As Word.Application

    ''' <summary>
    ''' Left empty; code added here runs when FinishInitialization raises Startup through OnStartup.
    ''' </summary>
    Private Sub ThisAddIn_Startup() Handles Me.Startup
    End Sub

    ''' <summary>
    ''' Left empty; it handles the add-in's Shutdown event.
    ''' </summary>
    Private Sub ThisAddIn_Shutdown() Handles Me.Shutdown
    End Sub

    ''' <summary>
    ''' Copies the selection's font name and size into the ribbon boxes. Any exception is swallowed,
    ''' so both boxes keep their previous text.
    ''' </summary>
    Private Sub Application_WindowSelectionChange(ByVal Sel As Word.Selection) Handles Application.WindowSelectionChange
        ' The Sel argument is not used; the font is read from
        ' GlobalState.WordApplication.Selection instead, so the boxes show whatever that shared
        ' application object reports.
        Try
            ' Both assignments share one Try. If reading the name throws, the size box is left
            ' alone too, but if only the size step fails, the name box has already been updated.
            AddInContext.RibbonWrapper.Ribbon1.fontsco.Text = GlobalState.WordApplication.Selection.Font.Name
            ' Font.Size is a Single and is converted to text implicitly, so a size of 10.5 is
            ' written as "10.5".
            AddInContext.RibbonWrapper.Ribbon1.ComboBox2.Text = GlobalState.WordApplication.Selection.Font.Size
        Catch ex As Exception
            ' Exit Try only leaves the block, so the failure is silent and the next selection
            ' change tries again.
            Exit Try
        End Try
    End Sub

    <System.Diagnostics.DebuggerNonUserCodeAttribute(), System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Never)>
    Public Sub New(ByVal factory As ApplicationFactory, ByVal serviceProvider As System.IServiceProvider)
        ' Empty strings are passed for the base's two string arguments, while the factory and
        ' service provider go to the base unchanged.
        MyBase.New(factory, serviceProvider, "", "")
        ' InitializeControls reads this factory to create the task pane and smart tag collections,
        ' so it must be set before Initialize runs.
        AddInContext.ApplicationFactory = factory
    End Sub

    <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Tools.Office.ProgrammingModel.dll", "16.0.0.0"), System.Diagnostics.DebuggerNonUserCodeAttribute(), System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Never)>
    Protected Overrides Sub Initialize()
        ' Order matters here. AddInContext.ThisAddIn is set before the other steps, and
        ' InitializeControls must create the collections before BeginInitialization calls
        ' BeginInit on them.
        MyBase.Initialize()
        ' Assigning the host's Word Application to the WithEvents field is what hooks up the
        ' selection-change handler.
        Me.Application = Me.GetHostItem(Of Word.Application)(GetType(Word.Application), "")
        ' Published right after Application is set, so the later steps and other code can reach
        ' this instance through AddInContext.
        AddInContext.ThisAddIn = Me
        ' Visual styles are enabled before any of the following steps can create Windows Forms
        ' controls.
        System.Windows.Forms.Application.EnableVisualStyles()
        ' Cached data is filled before the controls and components are created.
        Me.InitializeCachedData()
        Me.InitializeControls()
        Me.InitializeComponents()
        ' InitializeComponents and InitializeData are both empty, so after InitializeControls
        ' there is no further setup here.
        Me.InitializeData()
    End Sub

    <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Tools.Office.ProgrammingModel.dll", "16.0.0.0"), System.Diagnostics.DebuggerNonUserCodeAttribute(), System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Never)>
    Protected Overrides Sub FinishInitialization()
        ' OnStartup raises the Startup event, whose handler in this class is empty.
        Me.OnStartup()
    End Sub

    <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Tools.Office.ProgrammingModel.dll", "16.0.0.0"), System.Diagnostics.DebuggerNonUserCodeAttribute(), System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Never)>
    Protected Overrides Sub InitializeDataBindings()
        ' BindToData runs between BeginInit and EndInit, so the collections finish initializing
        ' only after binding.
        Me.BeginInitialization()
        ' Because BindToData is empty, this pass only brackets the add-in and both collections
        ' with BeginInit and EndInit.
        Me.BindToData()
        Me.EndInitialization()
    End Sub

    <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Tools.Office.ProgrammingModel.dll", "16.0.0.0"), System.Diagnostics.DebuggerNonUserCodeAttribute(), System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Never)>
    Private Sub InitializeCachedData()
        ' With no DataHost, cached data is skipped instead of failing.
        If (Me.DataHost Is Nothing) Then
            Return
        End If
        ' Cached values are filled only when the host reports its cache as initialized; otherwise
        ' the fields keep their defaults.
        If Me.DataHost.IsCacheInitialized Then
            Me.DataHost.FillCachedData(Me)
        End If
    End Sub

    <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Tools.Office.ProgrammingModel.dll", "16.0.0.0"), System.Diagnostics.DebuggerNonUserCodeAttribute(), System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Never)>
    Private Sub InitializeData()
    End Sub

    <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Tools.Office.ProgrammingModel.dll", "16.0.0.0"), System.Diagnostics.DebuggerNonUserCodeAttribute(), System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Never)>
    Private Sub BindToData()
    End Sub

    ''' <summary>
    ''' Unlike InitializeCachedData, these caching helpers do not check DataHost, so callers need it
    ''' to be set.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute(), System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
    Private Sub StartCaching(ByVal propertyName As String)
        ' Calls DataHost without a null check, so this throws if the add-in has no data host.
        Me.DataHost.StartCaching(Me, propertyName)
    End Sub

    <System.Diagnostics.DebuggerNonUserCodeAttribute(), System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
    Private Sub StopCaching(ByVal propertyName As String)
        Me.DataHost.StopCaching(Me, propertyName)
    End Sub

    <System.Diagnostics.DebuggerNonUserCodeAttribute(), System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
    Private Function IsCached(ByVal propertyName As String) As Boolean
        Return Me.DataHost.IsCached(Me, propertyName)
    End Function

    <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Tools.Office.ProgrammingModel.dll", "16.0.0.0"), System.Diagnostics.DebuggerNonUserCodeAttribute(), System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Never)>
    Private Sub BeginInitialization()
        ' EndInitialization ends these in the reverse order.
        Me.BeginInit()
        ' Depends on InitializeControls having run first; otherwise both collection fields are
        ' Nothing and these calls throw.
        Me.CustomTaskPanes.BeginInit()
        Me.VstoSmartTags.BeginInit()
    End Sub

    <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Tools.Office.ProgrammingModel.dll", "16.0.0.0"), System.Diagnostics.DebuggerNonUserCodeAttribute(), System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Never)>
    Private Sub EndInitialization()
        ' Ends in the reverse order of BeginInitialization, so the add-in's own EndInit comes
        ' last, after both collections have finished.
        Me.VstoSmartTags.EndInit()
        Me.CustomTaskPanes.EndInit()
        Me.EndInit()
    End Sub

    <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Tools.Office.ProgrammingModel.dll", "16.0.0.0"), System.Diagnostics.DebuggerNonUserCodeAttribute(), System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Never)>
    Private Sub InitializeControls()
        ' Both collections are built from the factory saved in the constructor, with Nothing and
        ' empty strings for the other arguments and this add-in as the owner.
        Me.CustomTaskPanes = AddInContext.ApplicationFactory.CreateCustomTaskPaneCollection(Nothing, Nothing, "", "", Me)
        Me.VstoSmartTags = AddInContext.ApplicationFactory.CreateSmartTagCollection(Nothing, Nothing, "", "", Me)
    End Sub

    <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Tools.Office.ProgrammingModel.dll", "16.0.0.0"), System.Diagnostics.DebuggerNonUserCodeAttribute(), System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Never)>
    Private Sub InitializeComponents()
    End Sub

    <System.Diagnostics.DebuggerNonUserCodeAttribute(), System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
    Private Function NeedsFill(ByVal propertyName As String) As Boolean
        ' Like the other caching helpers, this forwards to DataHost without checking it for
        ' Nothing.
        Return Me.DataHost.NeedsFill(Me, propertyName)
    End Function

    <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Tools.Office.ProgrammingModel.dll", "16.0.0.0"), System.Diagnostics.DebuggerNonUserCodeAttribute(), System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Never)>
    Protected Overrides Sub OnShutdown()
        ' Disposes both collections before the base shutdown runs.
        Me.VstoSmartTags.Dispose()
        ' Task panes are disposed after smart tags, in the same order that EndInitialization ends
        ' them.
        Me.CustomTaskPanes.Dispose()
        ' The base shutdown runs last, once both collections have been released.
        MyBase.OnShutdown()
    End Sub

End Class
