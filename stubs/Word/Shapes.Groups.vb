' Stand-in for Word's pictures and drawing shapes (Microsoft.Office.Interop.Word), the members the
' picture commands add to the picture model of Shapes.vb / Shapes.Pictures.vb: a picture's brightness and
' contrast, drawing shapes that are not pictures, and groups of shapes (grouped and ungrouped).
Namespace Microsoft.Office.Interop.Word
    Partial Public Class InlineShape
        Public ReadOnly Property PictureFormat As New PictureFormat()
    End Class

    Partial Public Class PictureFormat
        Public Property Brightness As Single = 0.5F
        Public Property Contrast As Single = 0.5F
    End Class

    Partial Public Class Shape
        ''' <summary>A picture unless made as a drawing or a group.</summary>
        Public Property Type As Microsoft.Office.Core.MsoShapeType = Microsoft.Office.Core.MsoShapeType.msoPicture
        Friend ReadOnly Items As New List(Of Shape)

        Friend Sub New(ByVal doc As Document, ByVal type As Microsoft.Office.Core.MsoShapeType)
            _doc = doc
            Me.Type = type
        End Sub

        ''' <summary>Puts the group's shapes back in the document in its place and removes the group.</summary>
        Public Function Ungroup() As Shapes
            _doc.FloatingShapes.InsertRange(_doc.FloatingShapes.IndexOf(Me), Items)
            _doc.FloatingShapes.Remove(Me)
            Return New Shapes(_doc, Items.ToList())
        End Function
    End Class

    Partial Public Class Shapes
        Public Function AddShape(ByVal Type As Integer, ByVal Left As Single, ByVal Top As Single, ByVal Width As Single, ByVal Height As Single, Optional ByVal Anchor As Object = Nothing) As Shape
            Dim s As New Shape(_doc, Microsoft.Office.Core.MsoShapeType.msoAutoShape) With {.Width = Width, .Height = Height}
            _doc.FloatingShapes.Add(s)
            Return s
        End Function

        ''' <summary>The shapes numbered in Index (an array), as a ShapeRange.</summary>
        Public Function Range(ByVal Index As Object) As Shapes
            Return New Shapes(_doc, CType(Index, IEnumerable).Cast(Of Object)().Select(Function(i) Item(i)).ToList())
        End Function

        ''' <summary>Groups the range's shapes into one group shape standing where the first stood.</summary>
        Public Function Group() As Shape
            Dim g As New Shape(_doc, Microsoft.Office.Core.MsoShapeType.msoGroup)
            g.Items.AddRange(_list)
            _doc.FloatingShapes.Insert(_doc.FloatingShapes.IndexOf(_list(0)), g)
            _doc.FloatingShapes.RemoveAll(Function(s) g.Items.Contains(s))
            Return g
        End Function
    End Class
End Namespace
