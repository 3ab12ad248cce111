' Stand-in for Microsoft Word's object model (Microsoft.Office.Interop.Word), the minimum of pictures
' that the document dialogs (picture extraction, picture deletion) use (Shapes.vb adds charts and wrap).
' An inline picture stands at one character (ChrW(1), as in Word's text) whose Anchor it is; a
' floating picture is held by the document. A picture knows the file it came from: a PDF inserted is
' an embedded object, any other file a picture. Range.EnhMetaFileBits gives the picture of the first
' inline picture in the range as image bytes (PNG; a PDF object gives a blank image of its first page).
Namespace Microsoft.Office.Interop.Word
    Public Enum WdInlineShapeType
        wdInlineShapeEmbeddedOLEObject = 1
        wdInlineShapeLinkedOLEObject = 2
        wdInlineShapePicture = 3
        wdInlineShapeLinkedPicture = 4
    End Enum

    Partial Public Class Document
        Friend ReadOnly FloatingShapes As New List(Of Shape)

        Public ReadOnly Property InlineShapes As InlineShapes
            Get
                Return New InlineShapes(Me)
            End Get
        End Property

        Public ReadOnly Property Shapes As Shapes
            Get
                Return New Shapes(Me)
            End Get
        End Property
    End Class

    Partial Public Class InlineShapes
        Inherits WordCollection(Of InlineShape)
        Private ReadOnly _doc As Document
        Private ReadOnly _start As Integer
        Private ReadOnly _end As Integer

        Friend Sub New(ByVal doc As Document, Optional ByVal start As Integer = 0, Optional ByVal [end] As Integer = Integer.MaxValue)
            _doc = doc
            _start = start
            _end = [end]
        End Sub

        ''' <summary>The inline pictures whose character lies in [start, end).</summary>
        Friend Overrides Function All() As List(Of InlineShape)
            Return _doc.Chars.Skip(_start).Take(Math.Max(0, Math.Min(_end, _doc.Chars.Count) - _start)).Select(Function(c) TryCast(c.Anchor, InlineShape)).Where(Function(s) s IsNot Nothing).ToList()
        End Function

        Public Function AddPicture(ByVal FileName As String, Optional ByVal LinkToFile As Object = Nothing, Optional ByVal SaveWithDocument As Object = Nothing, Optional ByVal Range As Object = Nothing) As InlineShape
            Dim at As Integer = If(Range Is Nothing, _start, CType(Range, Range).Start)
            Dim shape As New InlineShape(_doc, System.IO.Path.GetFullPath(FileName))
            Dim atSelection As Boolean = Range Is Nothing AndAlso _doc.Selection.Start = _start AndAlso _doc.Selection.End = _end
            _doc.Edit(at, If(Range Is Nothing, at, CType(Range, Range).End), ChrW(1))
            _doc.Chars(at).Anchor = shape
            ' Added at the selection (no Range given), the picture leaves the cursor after it, as typing does.
            If atSelection Then _doc.Selection.SetRange(at + 1, at + 1)
            Return shape
        End Function
    End Class

    Partial Public Class InlineShape
        Private ReadOnly _doc As Document
        Friend ReadOnly SourcePath As String
        Public Property Width As Single
        Public Property Height As Single

        Friend Sub New(ByVal doc As Document, ByVal path As String)
            _doc = doc
            SourcePath = path
            Dim size = Pictures.SizeOf(path)
            Width = size.Width
            Height = size.Height
        End Sub

        Public ReadOnly Property Type As WdInlineShapeType
            Get
                Return If(Pictures.IsPdf(SourcePath), WdInlineShapeType.wdInlineShapeEmbeddedOLEObject, WdInlineShapeType.wdInlineShapePicture)
            End Get
        End Property

        Public ReadOnly Property Range As Range
            Get
                Dim i As Integer = _doc.Chars.FindIndex(Function(c) c.Anchor Is Me)
                Return New Range(_doc, i, i + 1)
            End Get
        End Property

        Public Sub Delete()
            Dim i As Integer = _doc.Chars.FindIndex(Function(c) c.Anchor Is Me)
            If i >= 0 Then _doc.Edit(i, i + 1, "")
        End Sub
    End Class

    Partial Public Class Shapes
        Inherits WordCollection(Of Shape)
        Private ReadOnly _doc As Document
        Private ReadOnly _list As List(Of Shape)

        ''' <summary>The document's floating shapes, or those of list (a ShapeRange).</summary>
        Friend Sub New(ByVal doc As Document, Optional ByVal list As List(Of Shape) = Nothing)
            _doc = doc
            _list = If(list, doc.FloatingShapes)
        End Sub

        Friend Overrides Function All() As List(Of Shape)
            Return _list.ToList()
        End Function

        Public Function AddPicture(ByVal FileName As String, Optional ByVal LinkToFile As Object = Nothing, Optional ByVal SaveWithDocument As Object = Nothing, Optional ByVal Left As Object = Nothing, Optional ByVal Top As Object = Nothing, Optional ByVal Width As Object = Nothing, Optional ByVal Height As Object = Nothing, Optional ByVal Anchor As Object = Nothing) As Shape
            Dim shape As New Shape(_doc, System.IO.Path.GetFullPath(FileName))
            If Width IsNot Nothing Then shape.Width = CSng(Width)
            If Height IsNot Nothing Then shape.Height = CSng(Height)
            _doc.FloatingShapes.Add(shape)
            Return shape
        End Function
    End Class

    Partial Public Class Shape
        Private ReadOnly _doc As Document
        Friend ReadOnly SourcePath As String
        Public Property Width As Single
        Public Property Height As Single

        Friend Sub New(ByVal doc As Document, ByVal path As String)
            _doc = doc
            SourcePath = path
            Dim size = Pictures.SizeOf(path)
            Width = size.Width
            Height = size.Height
        End Sub

        Public Sub Delete()
            _doc.FloatingShapes.Remove(Me)
        End Sub
    End Class

    Partial Public Class Range
        Public ReadOnly Property EnhMetaFileBits As Object
            Get
                Dim shape As InlineShape = Nothing
                For i As Integer = Start To Math.Min([End], Document.Chars.Count) - 1
                    shape = TryCast(Document.Chars(i).Anchor, InlineShape)
                    If shape IsNot Nothing Then Exit For
                Next
                If shape Is Nothing Then Return Nothing
                Using img = Pictures.ImageOf(shape.SourcePath), ms As New System.IO.MemoryStream()
                    img.Save(ms, System.Drawing.Imaging.ImageFormat.Png)
                    Return ms.ToArray()
                End Using
            End Get
        End Property
    End Class

    Friend Module Pictures
        Function IsPdf(ByVal path As String) As Boolean
            Return path.EndsWith(".pdf", StringComparison.OrdinalIgnoreCase)
        End Function

        ''' <summary>The size in points (at 96 dpi) of the picture a file shows.</summary>
        Function SizeOf(ByVal path As String) As System.Drawing.SizeF
            Using img = ImageOf(path)
                Return New System.Drawing.SizeF(img.Width * 72.0F / 96.0F, img.Height * 72.0F / 96.0F)
            End Using
        End Function

        ''' <summary>The picture a file shows: the image itself, or a PDF's first page blank at 96 dpi.</summary>
        Function ImageOf(ByVal path As String) As System.Drawing.Image
            If Not IsPdf(path) Then
                Using fs As New System.IO.FileStream(path, System.IO.FileMode.Open, System.IO.FileAccess.Read)
                    Return New System.Drawing.Bitmap(System.Drawing.Image.FromStream(fs))
                End Using
            End If
            Using pdf = O2S.Components.PDFRender4NET.PDFFile.Open(path)
                Return pdf.GetPageImage(0, 96)
            End Using
        End Function
    End Module
End Namespace
