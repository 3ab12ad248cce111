' Stand-in for Microsoft Word's object model (Microsoft.Office.Interop.Word): the Application, not a
' rebuild of Word. It holds the open documents and records the built-in commands called on it.
Imports System.Runtime.InteropServices

Namespace Microsoft.Office.Interop.Word
    <ProgId("Word.Application")>
    Partial Public Class Application
        ''' <summary>
        ''' Keeps the open documents and tracks which one is active. Add and Open make their
        ''' document active, and Remove falls back to the last one left. ActiveDocument and
        ''' Selection throw a COMException when no document is open.
        ''' </summary>
        Public Event WindowSelectionChange(ByVal Sel As Selection)

        Public ReadOnly Property Documents As Documents
        ''' <summary>The built-in commands called (CommandBars.ExecuteMso, FindControl(...).Execute ...), in order.</summary>
        Public ReadOnly Property BuiltInCommands As New List(Of String)
        Public ReadOnly Property CommandBars As Microsoft.Office.Core.CommandBars
        Public Property ScreenUpdating As Boolean = True
        Public Property Visible As Boolean = True

        Public Sub New()
            _Documents = New Documents(Me)
            _CommandBars = New Microsoft.Office.Core.CommandBars(BuiltInCommands)
        End Sub

        Public ReadOnly Property Application As Application
            Get
                Return Me
            End Get
        End Property

        Public ReadOnly Property ActiveDocument As Document
            Get
                If Documents.Active Is Nothing Then Throw New COMException("This command is not available because no document is open.")
                Return Documents.Active
            End Get
        End Property

        Public ReadOnly Property Selection As Selection
            Get
                Return ActiveDocument.Selection
            End Get
        End Property

        Friend Sub OnSelectionChange(ByVal sel As Selection)
            RaiseEvent WindowSelectionChange(sel)
        End Sub
    End Class

    Partial Public Class Documents
        Implements IEnumerable(Of Document)
        Private ReadOnly _app As Application
        Private ReadOnly _docs As New List(Of Document)
        Friend Property Active As Document

        Friend Sub New(ByVal app As Application)
            _app = app
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return _docs.Count
            End Get
        End Property

        ''' <summary>By 1-based index or by name / full name, as in Word.</summary>
        Default Public ReadOnly Property Item(ByVal index As Object) As Document
            Get
                If TypeOf index Is String Then
                    Return _docs.First(Function(d) String.Equals(d.Name, index, StringComparison.OrdinalIgnoreCase) OrElse String.Equals(d.FullName, index, StringComparison.OrdinalIgnoreCase))
                End If
                Return _docs(CInt(index) - 1)
            End Get
        End Property

        Public Function Add(Optional ByVal Template As Object = Nothing, Optional ByVal NewTemplate As Object = Nothing, Optional ByVal DocumentType As Object = Nothing, Optional ByVal Visible As Object = Nothing) As Document
            ' All arguments are ignored here. The result is an empty document with an empty path,
            ' and it becomes the active one.
            Return Register(New Document(_app, ""))
        End Function

        Public Function Open(ByVal FileName As Object, Optional ByVal ConfirmConversions As Object = Nothing, Optional ByVal [ReadOnly] As Object = Nothing, Optional ByVal AddToRecentFiles As Object = Nothing, Optional ByVal PasswordDocument As Object = Nothing, Optional ByVal PasswordTemplate As Object = Nothing, Optional ByVal Revert As Object = Nothing, Optional ByVal WritePasswordDocument As Object = Nothing, Optional ByVal WritePasswordTemplate As Object = Nothing, Optional ByVal Format As Object = Nothing, Optional ByVal Encoding As Object = Nothing, Optional ByVal Visible As Object = Nothing) As Document
            Dim path As String = System.IO.Path.GetFullPath(CStr(FileName))
            If Not System.IO.File.Exists(path) Then Throw New COMException("Sorry, we couldn't find your file: " & path)
            Dim doc As New Document(_app, path)
            doc.Load(path)
            Return Register(doc)
        End Function

        Private Function Register(ByVal doc As Document) As Document
            _docs.Add(doc)
            Active = doc
            Return doc
        End Function

        Friend Sub Remove(ByVal doc As Document)
            _docs.Remove(doc)
            If Active Is doc Then Active = _docs.LastOrDefault()
        End Sub

        Friend Sub Activate(ByVal doc As Document)
            Active = doc
        End Sub

        Public Function GetEnumerator() As IEnumerator(Of Document) Implements IEnumerable(Of Document).GetEnumerator
            Return _docs.ToList().GetEnumerator()
        End Function

        Private Function GetEnumerator1() As IEnumerator Implements IEnumerable.GetEnumerator
            Return GetEnumerator()
        End Function
    End Class
End Namespace
