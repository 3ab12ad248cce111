' Stand-in for Word's tables (Microsoft.Office.Interop.Word Table(s), Rows, Columns, Cell), as far as
' issue 8's handlers use them: a table stands at one character of the text (code 7, Word's end-of-cell
' mark) whose CharInfo.Anchor holds it; its cells keep their text. A cell's Range.Text ends with the
' end-of-cell mark (vbCr & Chr(7)), as in Word.
Namespace Microsoft.Office.Interop.Word
    Partial Public Class Table
        Friend ReadOnly Document As Document
        Friend ReadOnly Cells As New List(Of List(Of String))

        Friend Sub New(ByVal doc As Document, ByVal numRows As Integer, ByVal numColumns As Integer)
            Document = doc
            For r As Integer = 1 To numRows
                Cells.Add(Enumerable.Repeat("", numColumns).ToList())
            Next
        End Sub

        Public ReadOnly Property Rows As Rows
            Get
                Return New Rows(Me)
            End Get
        End Property

        Public ReadOnly Property Columns As Columns
            Get
                Return New Columns(Me)
            End Get
        End Property

        Public Function Cell(ByVal Row As Integer, ByVal Column As Integer) As Cell
            Return New Cell(Me, Row, Column)
        End Function

        Public ReadOnly Property Range As Range
            Get
                Dim i As Integer = Document.Chars.FindIndex(Function(c) c.Anchor Is Me)
                Return Document.Range(i, i + 1)
            End Get
        End Property

        Public Sub Delete()
            Range.Delete()
        End Sub
    End Class

    Partial Public Class Rows
        Private ReadOnly _table As Table
        Friend Sub New(ByVal table As Table)
            _table = table
        End Sub
        Public ReadOnly Property Count As Integer
            Get
                Return _table.Cells.Count
            End Get
        End Property
    End Class

    Partial Public Class Columns
        Private ReadOnly _table As Table
        Friend Sub New(ByVal table As Table)
            _table = table
        End Sub
        Public ReadOnly Property Count As Integer
            Get
                Return If(_table.Cells.Count = 0, 0, _table.Cells(0).Count)
            End Get
        End Property
    End Class

    Partial Public Class Cell
        Public ReadOnly Property Range As Range
        Friend Sub New(ByVal table As Table, ByVal row As Integer, ByVal column As Integer)
            _Range = New CellRange(table, row - 1, column - 1)
        End Sub
    End Class

    ''' <summary>A cell's text as a Range: reading gives the text and the end-of-cell mark, setting replaces it.</summary>
    Friend Class CellRange
        Inherits Range
        Private ReadOnly _table As Table
        Private ReadOnly _row As Integer
        Private ReadOnly _column As Integer

        Friend Sub New(ByVal table As Table, ByVal row As Integer, ByVal column As Integer)
            MyBase.New(table.Document, 0, 0)
            _table = table
            _row = row
            _column = column
        End Sub

        Public Overrides Property Text As String
            Get
                Return _table.Cells(_row)(_column) & vbCr & ChrW(7)
            End Get
            Set(ByVal value As String)
                _table.Cells(_row)(_column) = If(value, "")
                _table.Document.Saved = False
            End Set
        End Property
    End Class

    ''' <summary>The tables that stand in a range (a collapsed range: the one at its position).</summary>
    Partial Public Class Tables
        Implements IEnumerable
        Private ReadOnly _range As Range

        Friend Sub New(ByVal range As Range)
            _range = range
        End Sub

        Private Function All() As List(Of Table)
            Dim doc As Document = _range.Document
            Dim result As New List(Of Table)
            For i As Integer = _range.Start To Math.Min(Math.Max(_range.End, _range.Start + 1), doc.Chars.Count) - 1
                If TypeOf doc.Chars(i).Anchor Is Table Then result.Add(DirectCast(doc.Chars(i).Anchor, Table))
            Next
            Return result
        End Function

        Public ReadOnly Property Count As Integer
            Get
                Return All().Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As Table
            Get
                Return All()(index - 1)
            End Get
        End Property

        ''' <summary>Puts a new empty table in place of the range.</summary>
        Public Function Add(ByVal Range As Range, ByVal NumRows As Integer, ByVal NumColumns As Integer, Optional ByVal DefaultTableBehavior As Object = Nothing, Optional ByVal AutoFitBehavior As Object = Nothing) As Table
            Dim doc As Document = Range.Document
            Dim t As New Table(doc, NumRows, NumColumns)
            Dim at As Integer = Range.Start
            doc.Edit(Range.Start, Range.End, ChrW(7))
            doc.Chars(at).Anchor = t
            Return t
        End Function

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return All().GetEnumerator()
        End Function
    End Class

    Partial Public Class Range
        Public ReadOnly Property Tables As Tables
            Get
                Return New Tables(Me)
            End Get
        End Property
    End Class

    Partial Public Class Document
        Public ReadOnly Property Tables As Tables
            Get
                Return Content.Tables
            End Get
        End Property
    End Class
End Namespace
