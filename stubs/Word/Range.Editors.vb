' Stand-in for Microsoft Word's object model (Microsoft.Office.Interop.Word): what the find
' dialogs use of Range and Document - FormattedText (text with its values, tables and pictures, also
' across documents), the story ranges (the main text), and editable ranges (Editors) that
' SelectAllEditableRanges selects.
Namespace Microsoft.Office.Interop.Word
    Partial Public Class Range
        ''' <summary>Get: the range itself. Set: this range's text becomes the source's text with the
        ''' source's font and paragraph values, character by character, and copies of its tables and pictures.</summary>
        Public Property FormattedText As Range
            Get
                Return Duplicate()
            End Get
            Set(ByVal value As Range)
                Dim copies As List(Of CharInfo) = value.Document.CopyChars(value.Start, value.End, _doc)
                Text = value.Text
                For i As Integer = 0 To copies.Count - 1
                    _doc.Chars(Start + i) = copies(i)
                Next
            End Set
        End Property

        Public ReadOnly Property Editors As Editors
            Get
                Return New Editors(Me)
            End Get
        End Property
    End Class

    Partial Public Class Editors
        Private ReadOnly _range As Range

        Friend Sub New(ByVal range As Range)
            _range = range
        End Sub

        ''' <summary>Lets the editor (only wdEditorEveryone is used) edit the range.</summary>
        Public Function Add(ByVal EditorID As Object) As Object
            _range.Document.EditableRanges.Add(_range.Duplicate())
            Return Nothing
        End Function
    End Class

    Partial Public Class Document
        Friend ReadOnly EditableRanges As New List(Of Range)

        ''' <summary>Copies of the characters [start, end) for target: their values, and a new picture or
        ''' table for each one anchored there (the cells of one table go to one new table).</summary>
        Friend Function CopyChars(ByVal start As Integer, ByVal [end] As Integer, ByVal target As Document) As List(Of CharInfo)
            Dim tables As New Dictionary(Of TableData, TableData)
            Dim copies As New List(Of CharInfo)
            For i As Integer = start To [end] - 1
                Dim c As CharInfo = Chars(i).Copy()
                Dim m = TryCast(Chars(i).Anchor, CellMark), p = TryCast(Chars(i).Anchor, InlineShape)
                If m IsNot Nothing Then
                    If Not tables.ContainsKey(m.Table) Then tables(m.Table) = m.Table.Copy()
                    c.Anchor = New CellMark With {.Table = tables(m.Table), .Row = m.Row, .Column = m.Column}
                ElseIf p IsNot Nothing Then
                    c.Anchor = New InlineShape(target, p.SourcePath, p.Chart, p.Width, p.Height)
                End If
                copies.Add(c)
            Next
            Return copies
        End Function

        ''' <summary>The document's stories: here the main text story.</summary>
        Public ReadOnly Property StoryRanges As IEnumerable(Of Range)
            Get
                Return {Content}
            End Get
        End Property

        Public Sub DeleteAllEditableRanges(Optional ByVal EditorID As Object = Nothing)
            EditableRanges.Clear()
        End Sub

        ''' <summary>Word selects every editable range at once; the stand-in's one selection spans
        ''' them from the first to the last.</summary>
        Public Sub SelectAllEditableRanges(Optional ByVal EditorID As Object = Nothing)
            If EditableRanges.Count = 0 Then Exit Sub
            Range(EditableRanges.Min(Function(r) r.Start), EditableRanges.Max(Function(r) r.End)).Select()
        End Sub
    End Class
End Namespace
