' The Word stand-in host's start: like Word with an add-in installed. Opens the document named on the
' command line and loads the add-in; then either shows a window with the document and the ribbon, or,
' like Word's /m switch, runs /m:<control field name> commands (and /sel:<start>-<end> first), saves
' the document and prints it with what it holds beyond its text, and exits.
Imports System.Drawing
Imports Microsoft.Office.Tools.Ribbon

Namespace WordHost
    Public Module Program
        Public Function Main(ByVal args As String()) As Integer
            Dim doc As String = args.FirstOrDefault(Function(a) Not a.StartsWith("/m:") AndAlso Not a.StartsWith("/sel:") AndAlso a <> "/ppt")
            Dim runs = args.Where(Function(a) a.StartsWith("/m:")).Select(Function(a) a.Substring(3)).ToList()
            Dim sel As String = args.Where(Function(a) a.StartsWith("/sel:")).Select(Function(a) a.Substring(5)).FirstOrDefault()
            Dim session As HostSession = HostSession.Load(doc)
            ' /ppt: a PowerPoint runs beside Word (an empty presentation), printed after the runs.
            Dim ppt As Microsoft.Office.Interop.PowerPoint.Application = If(args.Contains("/ppt"), New Microsoft.Office.Interop.PowerPoint.Application(), Nothing)
            If ppt IsNot Nothing Then RunningObjects.Register("PowerPoint.Application", ppt)
            If sel IsNot Nothing Then
                Dim parts = sel.Split("-"c)
                session.Application.ActiveDocument.Range(CInt(parts(0)), CInt(parts(1))).Select()
            End If
            If runs.Count = 0 Then
                Application.Run(New HostWindow(session))
                Return 0
            End If
            Dim failed As Integer = 0
            For Each r In runs
                Console.WriteLine("== /m:" & r)
                Dim shown As New List(Of String)
                Try
                    DialogPrinter.Run(Sub() session.Run(r), Nothing, shown)
                Catch ex As Exception
                    failed += 1
                    shown.Add("error: " & ex.GetBaseException().GetType().Name & ": " & ex.GetBaseException().Message)
                End Try
                shown.ForEach(Sub(line) Console.WriteLine("   " & line))
            Next
            Dim active = session.Application.ActiveDocument
            If active.FullName <> "" Then active.Save()
            Console.WriteLine("== document " & active.FullName)
            Console.Write(active.Describe())
            Console.WriteLine("selection: " & active.Selection.Start & "-" & active.Selection.End & " """ & active.Selection.Text.Replace(vbCr, "^p") & """")
            If ppt IsNot Nothing Then Console.Write(ppt.Describe())
            Return If(failed > 0, 1, 0)
        End Function
    End Module

    ''' <summary>During /m: runs nobody is at the screen: each modal dialog a run opens (MsgBox, InputBox,
    ''' ShowDialog) is noted as "caption: texts" and handed to answer on a WinForms timer, or closed with its
    ''' default answer, as if Enter were pressed.</summary>
    Public Module DialogPrinter
        Public Function Run(ByVal action As Action, Optional ByVal answer As Action(Of Form) = Nothing, Optional ByVal shown As List(Of String) = Nothing) As List(Of String)
            If shown Is Nothing Then shown = New List(Of String)
            Dim seen As New HashSet(Of Form)
            Dim t As New Timer With {.Interval = 50}
            AddHandler t.Tick, Sub()
                                   For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                       If f.Modal AndAlso f.Visible AndAlso seen.Add(f) Then
                                           shown.Add(f.Text & ": " & String.Join(" | ", TextsOf(f)))
                                           If answer IsNot Nothing Then answer(f)
                                           If f.Visible AndAlso f.DialogResult = DialogResult.None Then f.DialogResult = If(f.AcceptButton IsNot Nothing AndAlso f.AcceptButton.DialogResult <> DialogResult.None, f.AcceptButton.DialogResult, DialogResult.OK)
                                       End If
                                   Next
                               End Sub
            t.Start()
            Try
                action()
            Finally
                t.Stop()
                t.Dispose()
            End Try
            Return shown
        End Function

        ''' <summary>The texts a dialog shows: its controls' texts, and the message of a message box.</summary>
        Public Function TextsOf(ByVal f As Form) As List(Of String)
            Dim texts As New List(Of String)
            For Each fi In f.GetType().GetFields(Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
                If fi.FieldType Is GetType(String) AndAlso fi.Name.ToLower().Contains("text") Then texts.Add(CStr(fi.GetValue(f)))
            Next
            AddTexts(f, texts)
            Return texts.Where(Function(s) Not String.IsNullOrEmpty(s)).ToList()
        End Function

        Private Sub AddTexts(ByVal c As Control, ByVal texts As List(Of String))
            For Each child As Control In c.Controls
                texts.Add(child.Text)
                AddTexts(child, texts)
            Next
        End Sub
    End Module

    ''' <summary>The window: the ribbon by field names on the left, the document on the right. Double-click
    ''' a control to raise its event (edit boxes take the text typed in the box above).</summary>
    Public Class HostWindow
        Inherits Form
        Private ReadOnly _session As HostSession
        Private ReadOnly _tree As New TreeView With {.Dock = DockStyle.Left, .Width = 320}
        Private ReadOnly _typed As New TextBox With {.Dock = DockStyle.Top}
        Private ReadOnly _doc As New TextBox With {.Dock = DockStyle.Fill, .Multiline = True, .ScrollBars = ScrollBars.Both, .ReadOnly = True, .Font = New Font(FontFamily.GenericMonospace, 10)}
        Private ReadOnly _status As New Label With {.Dock = DockStyle.Bottom, .Height = 40}

        Public Sub New(ByVal session As HostSession)
            _session = session
            Text = "Word stand-in — " & session.Application.ActiveDocument.Name
            Size = New Size(1100, 750)
            Controls.Add(_doc)
            Controls.Add(_typed)
            Controls.Add(_tree)
            Controls.Add(_status)
            For Each ribbon In session.Ribbons
                For Each rtab In ribbon.Tabs
                    Dim tabNode = _tree.Nodes.Add(session.ControlName(rtab))
                    For Each g In rtab.Groups
                        Dim gNode = tabNode.Nodes.Add(session.ControlName(g) & If(g.DialogLauncher IsNot Nothing, " [launcher]", ""))
                        gNode.Tag = g
                        AddNodes(gNode, g.Items)
                    Next
                    tabNode.ExpandAll()
                Next
            Next
            AddHandler _tree.NodeMouseDoubleClick, AddressOf OnRaise
            ShowDocument()
        End Sub

        Private Sub AddNodes(ByVal parent As TreeNode, ByVal items As IEnumerable(Of RibbonComponent))
            For Each c In items
                Dim node = parent.Nodes.Add(_session.ControlName(c))
                node.Tag = c
                AddNodes(node, HostSession.ItemsOf(c))
                If TypeOf c Is RibbonGallery Then
                    Dim g As RibbonGallery = CType(c, RibbonGallery)
                    For i As Integer = 0 To g.Items.Count - 1
                        node.Nodes.Add(New TreeNode(_session.ControlName(g) & "=" & i & " (item " & Convert.ToString(g.Items(i).Tag) & ")") With {.Tag = i})
                    Next
                End If
            Next
        End Sub

        Private Sub OnRaise(ByVal sender As Object, ByVal e As TreeNodeMouseClickEventArgs)
            Dim spec As String
            If TypeOf e.Node.Tag Is Integer Then
                spec = _session.ControlName(e.Node.Parent.Tag) & "=" & CInt(e.Node.Tag)
            ElseIf TypeOf e.Node.Tag Is RibbonEditBox Then
                spec = _session.ControlName(e.Node.Tag) & "=" & _typed.Text
            ElseIf e.Node.Tag IsNot Nothing Then
                spec = _session.ControlName(e.Node.Tag)
            Else
                Return
            End If
            Try
                _session.Run(spec)
                _status.Text = "ran " & spec
            Catch ex As Exception
                _status.Text = spec & ": " & ex.GetBaseException().Message
            End Try
            ShowDocument()
        End Sub

        Private Sub ShowDocument()
            Try
                _doc.Text = _session.Application.ActiveDocument.Describe().Replace(vbLf, vbCrLf)
            Catch ex As Exception
                _doc.Text = ex.Message
            End Try
        End Sub
    End Class
End Namespace
