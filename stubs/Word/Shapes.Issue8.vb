' Stand-in for Word's pictures and drawing shapes (Microsoft.Office.Interop.Word InlineShape(s),
' Shape(s), PictureFormat): an inline picture is one character (code 1, as Word's Range.Text shows it)
' whose CharInfo.Anchor holds the InlineShape; floating shapes are held in the document's list.
' Sizes are in points; a picture added from a file takes the image's size at 96 dpi.
Namespace Microsoft.Office.Interop.Word
    Partial Public Class InlineShape
        Friend ReadOnly Document As Document
        Public Property Width As Single
        Public Property Height As Single
        Public Property Type As WdInlineShapeType = WdInlineShapeType.wdInlineShapePicture
        Public Property SourceFullName As String
        Public ReadOnly Property PictureFormat As New PictureFormat()

        Friend Sub New(ByVal doc As Document)
            Document = doc
        End Sub

        Public ReadOnly Property Range As Range
            Get
                Dim i As Integer = Document.Chars.FindIndex(Function(c) c.Anchor Is Me)
                Return Document.Range(i, i + 1)
            End Get
        End Property

        Public Sub [Select]()
            Range.Select()
        End Sub

        Public Sub Delete()
            Range.Delete()
        End Sub

        Friend Sub SizeFrom(ByVal fileName As String)
            Using img As System.Drawing.Image = System.Drawing.Image.FromFile(fileName)
                Width = img.Width * 72.0F / 96.0F
                Height = img.Height * 72.0F / 96.0F
            End Using
        End Sub
    End Class

    Partial Public Class PictureFormat
        Public Property Brightness As Single = 0.5F
        Public Property Contrast As Single = 0.5F
    End Class

    ''' <summary>The inline pictures of a range, in document order.</summary>
    Partial Public Class InlineShapes
        Implements IEnumerable
        Private ReadOnly _range As Range

        Friend Sub New(ByVal range As Range)
            _range = range
        End Sub

        Private Function All() As List(Of InlineShape)
            Dim doc As Document = _range.Document
            Dim result As New List(Of InlineShape)
            For i As Integer = _range.Start To Math.Min(_range.End, doc.Chars.Count) - 1
                If TypeOf doc.Chars(i).Anchor Is InlineShape Then result.Add(DirectCast(doc.Chars(i).Anchor, InlineShape))
            Next
            Return result
        End Function

        Public ReadOnly Property Count As Integer
            Get
                Return All().Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As InlineShape
            Get
                Return All()(index - 1)
            End Get
        End Property

        ''' <summary>Inserts the picture in place of the range (the selection's when no Range is given);
        ''' a picture added at the selection leaves the selection after it, as typing does.</summary>
        Public Function AddPicture(ByVal FileName As String, Optional ByVal LinkToFile As Object = Nothing, Optional ByVal SaveWithDocument As Object = Nothing, Optional ByVal Range As Object = Nothing) As InlineShape
            Dim doc As Document = _range.Document
            Dim shape As New InlineShape(doc) With {.SourceFullName = FileName}
            shape.SizeFrom(FileName)
            Dim target As Range = If(Range, _range)
            Dim at As Integer = target.Start
            If TypeOf target Is Selection Then
                DirectCast(target, Selection).TypeText(ChrW(1))
            Else
                doc.Edit(target.Start, target.End, ChrW(1))
            End If
            doc.Chars(at).Anchor = shape
            Return shape
        End Function

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return All().GetEnumerator()
        End Function
    End Class

    Partial Public Class Range
        Public ReadOnly Property InlineShapes As InlineShapes
            Get
                Return New InlineShapes(Me)
            End Get
        End Property
    End Class

    Partial Public Class Document
        Public ReadOnly Property InlineShapes As InlineShapes
            Get
                Return Content.InlineShapes
            End Get
        End Property

        Friend ReadOnly ShapeList As New List(Of Shape)

        Public ReadOnly Property Shapes As Shapes
            Get
                Return New Shapes(Me)
            End Get
        End Property
    End Class

    ''' <summary>A floating shape: a picture, a drawing (auto shape, line, text box) or a group of shapes.</summary>
    Partial Public Class Shape
        Friend ReadOnly Document As Document
        Public Property Type As Microsoft.Office.Core.MsoShapeType
        Public Property Name As String
        Public Property Width As Single
        Public Property Height As Single
        Public Property Left As Single
        Public Property Top As Single
        Friend ReadOnly Items As New List(Of Shape)

        Friend Sub New(ByVal doc As Document, ByVal type As Microsoft.Office.Core.MsoShapeType)
            Document = doc
            Me.Type = type
        End Sub

        Public ReadOnly Property GroupItems As List(Of Shape)
            Get
                Return Items
            End Get
        End Property

        Public Sub [Select]()
        End Sub

        Public Sub Delete()
            Document.ShapeList.Remove(Me)
        End Sub

        ''' <summary>Puts the group's shapes back into the document in its place and removes the group.</summary>
        Public Function Ungroup() As List(Of Shape)
            Dim at As Integer = Document.ShapeList.IndexOf(Me)
            Document.ShapeList.InsertRange(at, Items)
            Document.ShapeList.Remove(Me)
            Return Items.ToList()
        End Function
    End Class

    Partial Public Class Shapes
        Implements IEnumerable
        Private ReadOnly _doc As Document

        Friend Sub New(ByVal doc As Document)
            _doc = doc
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return _doc.ShapeList.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Object) As Shape
            Get
                If TypeOf index Is String Then Return _doc.ShapeList.First(Function(s) s.Name = CStr(index))
                Return _doc.ShapeList(CInt(index) - 1)
            End Get
        End Property

        Public Function AddPicture(ByVal FileName As String, Optional ByVal LinkToFile As Object = Nothing, Optional ByVal SaveWithDocument As Object = Nothing, Optional ByVal Left As Object = Nothing, Optional ByVal Top As Object = Nothing, Optional ByVal Width As Object = Nothing, Optional ByVal Height As Object = Nothing, Optional ByVal Anchor As Object = Nothing) As Shape
            Dim probe As New InlineShape(_doc)
            probe.SizeFrom(FileName)
            Return Added(New Shape(_doc, Microsoft.Office.Core.MsoShapeType.msoPicture) With {.Width = If(Width, probe.Width), .Height = If(Height, probe.Height)})
        End Function

        Public Function AddShape(ByVal Type As Integer, ByVal Left As Single, ByVal Top As Single, ByVal Width As Single, ByVal Height As Single, Optional ByVal Anchor As Object = Nothing) As Shape
            Return Added(New Shape(_doc, Microsoft.Office.Core.MsoShapeType.msoAutoShape) With {.Left = Left, .Top = Top, .Width = Width, .Height = Height})
        End Function

        ''' <summary>The shapes named (or numbered) in Index, as Word's Shapes.Range(Array(...)).</summary>
        Public Function Range(ByVal Index As Object) As ShapeRange
            Return New ShapeRange(Me, CType(Index, IEnumerable).Cast(Of Object)().Select(Function(n) Item(n)).ToList())
        End Function

        ''' <summary>Groups the shapes into one group shape standing where the first of them stood.</summary>
        Friend Function Group(ByVal items As List(Of Shape)) As Shape
            Dim g As New Shape(_doc, Microsoft.Office.Core.MsoShapeType.msoGroup)
            g.Items.AddRange(items)
            Dim at As Integer = _doc.ShapeList.IndexOf(g.Items(0))
            _doc.ShapeList.RemoveAll(Function(s) g.Items.Contains(s))
            _doc.ShapeList.Insert(Math.Min(at, _doc.ShapeList.Count), g)
            Return g
        End Function

        Private Function Added(ByVal s As Shape) As Shape
            s.Name = "Shape " & (_doc.ShapeList.Count + 1)
            _doc.ShapeList.Add(s)
            Return s
        End Function

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return _doc.ShapeList.ToList().GetEnumerator()
        End Function
    End Class
    Partial Public Class ShapeRange
        Private ReadOnly _shapes As Shapes
        Private ReadOnly _items As List(Of Shape)

        Friend Sub New(ByVal shapes As Shapes, ByVal items As List(Of Shape))
            _shapes = shapes
            _items = items
        End Sub

        Public Function Group() As Shape
            Return _shapes.Group(_items)
        End Function
    End Class
End Namespace
