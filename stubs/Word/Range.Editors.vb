' Stand-in for Microsoft Word's object model (Microsoft.Office.Interop.Word): what the find
' dialogs use of Range and Document - FormattedText (text with its font values, also across
' documents), the story ranges (the main text), and editable ranges (Editors) that
' SelectAllEditableRanges selects.
Namespace Microsoft.Office.Interop.Word
    Partial Public Class Range
        ''' <summary>Get: the range itself. Set: this range's text becomes the source's text with the
        ''' source's font values, character by character.</summary>
        Public Property FormattedText As Range
            Get
                Return Duplicate()
            End Get
            Set(ByVal value As Range)
                Dim fonts As List(Of Dictionary(Of String, Object)) = Enumerable.Range(value.Start, value.End - value.Start).Select(Function(i) New Dictionary(Of String, Object)(value.Document.Chars(i).Font)).ToList()
                Text = value.Text
                For i As Integer = 0 To fonts.Count - 1
                    _doc.Chars(Start + i).Font = fonts(i)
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
