' The Word stand-in host: does the part of Word and the VSTO loader that starts an add-in, and no
' more. It opens a document in the Word stand-in, loads the add-in through the VSTO sequence and
' raises the ribbon controls' events as Word does when the user clicks or types.
Imports System.Reflection
Imports System.Text
Imports Microsoft.Office.Tools.Ribbon
Imports Microsoft.VisualStudio.Tools.Applications.Runtime
Imports Word = Microsoft.Office.Interop.Word

Namespace WordHost
    Public Class HostSession
        Public ReadOnly Property Application As Word.Application
        Public ReadOnly Property AddIn As Object
        Public ReadOnly Property Ribbons As RibbonBase()
        ''' <summary>Every ribbon control by the field name it has in its ribbon class.</summary>
        Public ReadOnly Property Controls As New Dictionary(Of String, RibbonComponent)

        ''' <summary>Opens the document (none when the path is empty) and loads the add-in.</summary>
        Public Shared Function Load(ByVal documentPath As String, Optional ByVal addInAssembly As String = "Word") As HostSession
            Return New HostSession(documentPath, Assembly.Load(addInAssembly))
        End Function

        Private Sub New(ByVal documentPath As String, ByVal addInAssembly As Assembly)
            _Application = New Word.Application()
            If Not String.IsNullOrEmpty(documentPath) Then Application.Documents.Open(documentPath) Else Application.Documents.Add()
            RunningObjects.Register("Word.Application", Application)
            Dim startup As Type = addInAssembly.GetTypes().First(Function(t) t.GetCustomAttributes(GetType(StartupObjectAttribute), False).Length > 0)
            Dim factory As New Microsoft.Office.Tools.Word.ApplicationFactory()
            _AddIn = Activator.CreateInstance(startup, factory, New Services(Application))
            Dim entry As IEntryPoint = CType(AddIn, IEntryPoint)
            entry.Initialize()
            entry.InitializeDataBindings()
            _Ribbons = entry.CreateRibbonObjects()
            entry.FinishInitialization()
            For Each ribbon In Ribbons
                For Each p In ribbon.GetType().GetProperties(BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic)
                    If GetType(RibbonComponent).IsAssignableFrom(p.PropertyType) AndAlso p.GetIndexParameters().Length = 0 Then
                        Dim c As RibbonComponent = CType(p.GetValue(ribbon), RibbonComponent)
                        If c IsNot Nothing Then Controls(p.Name) = c
                    End If
                Next
            Next
        End Sub

        Public Function ControlName(ByVal c As Object) As String
            Return Controls.FirstOrDefault(Function(p) p.Value Is c).Key
        End Function

        ''' <summary>Raises a control's event as Word does: "Field" clicks a button (or a group's dialog
        ''' launcher); "Field=text" types text into an edit box or combo box; "Gallery=n" picks item n (0-based).</summary>
        Public Sub Run(ByVal spec As String)
            Dim name As String = spec, value As String = Nothing
            If spec.Contains("=") Then
                name = spec.Substring(0, spec.IndexOf("="c))
                value = spec.Substring(spec.IndexOf("="c) + 1)
            End If
            Dim c As RibbonComponent = Nothing
            If Not Controls.TryGetValue(name, c) Then Throw New ArgumentException("No ribbon control named " & name)
            If TypeOf c Is RibbonGallery Then
                Dim g As RibbonGallery = CType(c, RibbonGallery)
                g.RaiseClick(g.Items(CInt(If(value, "0"))))
            ElseIf TypeOf c Is RibbonEditBox Then
                CType(c, RibbonEditBox).RaiseTextChanged(If(value, ""))
            ElseIf TypeOf c Is RibbonButton Then
                CType(c, RibbonButton).RaiseClick()
            ElseIf TypeOf c Is RibbonToggleButton Then
                CType(c, RibbonToggleButton).RaiseClick()
            ElseIf TypeOf c Is RibbonSplitButton Then
                CType(c, RibbonSplitButton).RaiseClick()
            ElseIf TypeOf c Is RibbonGroup Then
                CType(c, RibbonGroup).RaiseDialogLauncherClick()
            Else
                Throw New ArgumentException(name & " raises no event")
            End If
        End Sub

        ''' <summary>The ribbon as an outline: tab, groups, controls (menus' items indented), by field name.</summary>
        Public Function Outline() As String
            Dim sb As New StringBuilder()
            For Each ribbon In Ribbons
                For Each rtab In ribbon.Tabs
                    sb.AppendLine(ControlName(rtab))
                    For Each g In rtab.Groups
                        sb.AppendLine("  " & ControlName(g) & If(g.DialogLauncher IsNot Nothing, " [launcher]", ""))
                        AppendItems(sb, g.Items, "    ")
                    Next
                Next
            Next
            Return sb.ToString()
        End Function

        Friend Shared Function ItemsOf(ByVal c As RibbonComponent) As IEnumerable(Of RibbonComponent)
            If TypeOf c Is RibbonMenu Then Return CType(c, RibbonMenu).Items
            If TypeOf c Is RibbonBox Then Return CType(c, RibbonBox).Items
            If TypeOf c Is RibbonGallery Then Return CType(c, RibbonGallery).Buttons
            Return Enumerable.Empty(Of RibbonComponent)()
        End Function

        Private Sub AppendItems(ByVal sb As StringBuilder, ByVal items As IEnumerable(Of RibbonComponent), ByVal indent As String)
            For Each c In items
                sb.AppendLine(indent & ControlName(c))
                AppendItems(sb, ItemsOf(c), indent & "  ")
            Next
        End Sub

        Private Class Services
            Implements IServiceProvider
            Private ReadOnly _app As Word.Application
            Public Sub New(ByVal app As Word.Application)
                _app = app
            End Sub
            Public Function GetService(ByVal serviceType As Type) As Object Implements IServiceProvider.GetService
                Return If(serviceType.IsInstanceOfType(_app), _app, Nothing)
            End Function
        End Class
    End Class
End Namespace
