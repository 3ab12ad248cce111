' Stand-in for Microsoft Word's object model (Microsoft.Office.Interop.Word): what Word's collections
' (Paragraphs, Sections, Fields, Tables) share - Count, a 1-based Item, First, Last and For Each - over
' the items that each one finds in the document.
Namespace Microsoft.Office.Interop.Word
    Public MustInherit Class WordCollection(Of T)
        Implements IEnumerable(Of T)

        Friend MustOverride Function All() As List(Of T)

        Public Overridable ReadOnly Property Count As Integer
            Get
                Return All().Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal Index As Integer) As T
            Get
                Return All()(Index - 1)
            End Get
        End Property

        Public ReadOnly Property First As T
            Get
                Return All().First()
            End Get
        End Property

        Public ReadOnly Property Last As T
            Get
                Return All().Last()
            End Get
        End Property

        Public Function GetEnumerator() As IEnumerator(Of T) Implements IEnumerable(Of T).GetEnumerator
            Return All().GetEnumerator()
        End Function

        Private Function GetEnumerator1() As IEnumerator Implements IEnumerable.GetEnumerator
            Return GetEnumerator()
        End Function
    End Class
End Namespace
