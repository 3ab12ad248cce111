' Stand-in for Microsoft Word's object model (Microsoft.Office.Interop.Word): tables with rows,
' columns, cells, borders and shading, and borders/shading/highlight of ranges. A cell is its text
' ended by a paragraph mark that carries the cell (its Anchor), as Word ends each cell with a mark;
' in the file form a run of lines starting with | is a table, its cells split by |.
Imports System.Text

Namespace Microsoft.Office.Interop.Word
    ''' <summary>What a table holds beyond its cells' text: its values (borders, shading, autofit),
    ''' each row's values and each cell's values.</summary>
    Friend Class TableData
        Public ReadOnly Values As New Dictionary(Of String, Object)
        Public ReadOnly RowValues As New Dictionary(Of Integer, Dictionary(Of String, Object))
        Public ReadOnly CellValues As New Dictionary(Of String, Dictionary(Of String, Object))

        Public Function RowOf(ByVal r As Integer) As Dictionary(Of String, Object)
            If Not RowValues.ContainsKey(r) Then RowValues(r) = New Dictionary(Of String, Object)
            Return RowValues(r)
        End Function

        Public Function CellOf(ByVal r As Integer, ByVal c As Integer) As Dictionary(Of String, Object)
            Dim k As String = r & "," & c
            If Not CellValues.ContainsKey(k) Then CellValues(k) = New Dictionary(Of String, Object)
            Return CellValues(k)
        End Function

        ''' <summary>A copy for the table copied elsewhere (Range.FormattedText).</summary>
        Public Function Copy() As TableData
            Dim c As New TableData()
            For Each p In Values
                c.Values(p.Key) = p.Value
            Next
            For Each p In RowValues
                c.RowValues(p.Key) = New Dictionary(Of String, Object)(p.Value)
            Next
            For Each p In CellValues
                c.CellValues(p.Key) = New Dictionary(Of String, Object)(p.Value)
            Next
            Return c
        End Function
    End Class

    ''' <summary>Carried by the paragraph mark that ends a cell.</summary>
    Friend Class CellMark
        Public Table As TableData
        Public Row As Integer
        Public Column As Integer
    End Class

    ''' <summary>One cell found in the text: [Start, Mark) its text, Mark its ending mark.</summary>
    Friend Class CellSpan
        Public Mark As CellMark
        Public Start As Integer
        Public MarkAt As Integer
    End Class

    Partial Public Class Document
        ''' <summary>The cells of every table, tables in order of their first cell.</summary>
        Friend Function TableCells() As List(Of List(Of CellSpan))
            Dim tables As New List(Of List(Of CellSpan))
            Dim byTable As New Dictionary(Of TableData, List(Of CellSpan))
            Dim text As String = Buffer.ToString()
            For i As Integer = 0 To Buffer.Length - 1
                Dim m As CellMark = TryCast(Chars(i).Anchor, CellMark)
                If m Is Nothing OrElse Buffer(i) <> vbCr Then Continue For
                Dim cells As List(Of CellSpan) = Nothing
                If Not byTable.TryGetValue(m.Table, cells) Then
                    cells = New List(Of CellSpan)
                    byTable(m.Table) = cells
                    tables.Add(cells)
                End If
                Dim start As Integer = If(cells.Count > 0, cells.Last().MarkAt + 1, If(i = 0, 0, text.LastIndexOf(vbCr, i - 1) + 1))
                cells.Add(New CellSpan With {.Mark = m, .Start = start, .MarkAt = i})
            Next
            Return tables
        End Function

        Public ReadOnly Property Tables As Tables
            Get
                Return Content.Tables
            End Get
        End Property

        ''' <summary>Turns the file form's | lines into tables: each cell a paragraph ended by its mark.</summary>
        Private Sub LoadTables()
            Dim lines As String() = Buffer.ToString(0, Buffer.Length - 1).Split(CChar(vbCr))
            Dim pos As Integer = 0
            Dim table As TableData = Nothing
            Dim row As Integer = 0
            For Each line In lines
                If Not line.StartsWith("|") Then
                    table = Nothing
                    pos += line.Length + 1
                    Continue For
                End If
                If table Is Nothing Then
                    table = New TableData()
                    row = 0
                End If
                row += 1
                Dim inner As String = line.Substring(1)
                If inner.EndsWith("|") Then inner = inner.Substring(0, inner.Length - 1)
                Dim cells As String() = inner.Split("|"c)
                Edit(pos, pos + line.Length, String.Join(vbCr, cells))
                For c As Integer = 0 To cells.Length - 1
                    pos += cells(c).Length
                    Chars(pos).Anchor = New CellMark With {.Table = table, .Row = row, .Column = c + 1}
                    pos += 1
                Next
            Next
        End Sub

        ''' <summary>Writes each table back as | lines.</summary>
        Private Sub SaveTables(ByVal parts As String())
            For Each t In TableCells()
                For Each c In t
                    parts(c.MarkAt) = If(t.Any(Function(o) o.Mark.Row = c.Mark.Row AndAlso o.Mark.Column > c.Mark.Column), "", "|" & vbCr)
                    parts(c.Start) = "|" & parts(c.Start)
                Next
            Next
        End Sub

        Private Sub DescribeTables(ByVal sb As StringBuilder)
            Dim n As Integer = 0
            For Each t In TableCells()
                n += 1
                Dim data As TableData = t(0).Mark.Table
                Dim rows As Integer = t.Max(Function(c) c.Mark.Row)
                sb.AppendLine("table " & n & ": " & rows & " rows x " & t.Max(Function(c) c.Mark.Column) & " columns" & If(data.Values.Count > 0, ": " & Values(data.Values), ""))
                For r As Integer = 1 To rows
                    Dim rr As Integer = r
                    sb.AppendLine("    row " & r & ": |" & String.Join("|", t.Where(Function(c) c.Mark.Row = rr).Select(Function(c) Visible(Buffer.ToString(c.Start, c.MarkAt - c.Start)))) & "|" &
                                  If(data.RowValues.ContainsKey(r) AndAlso data.RowValues(r).Count > 0, " " & Values(data.RowValues(r)), ""))
                Next
                For Each cv In data.CellValues.Where(Function(p) p.Value.Count > 0)
                    sb.AppendLine("    cell " & cv.Key & ": " & Values(cv.Value))
                Next
            Next
        End Sub
    End Class

    Partial Public Class Range
        ''' <summary>The tables that the range touches.</summary>
        Public ReadOnly Property Tables As Tables
            Get
                Dim s As Integer = Start, e As Integer = Math.Max(Start + 1, [End])
                Return New Tables(Document.TableCells().Where(Function(t) t.First().Start < e AndAlso t.Last().MarkAt >= s).Select(Function(t) New Table(Document, t(0).Mark.Table)).ToList())
            End Get
        End Property

        ''' <summary>The cells that the range touches.</summary>
        Public ReadOnly Property Cells As Cells
            Get
                Dim s As Integer = Start, e As Integer = Math.Max(Start + 1, [End])
                Return New Cells(Document, Document.TableCells().SelectMany(Function(t) t).Where(Function(c) c.Start < e AndAlso c.MarkAt >= s).Select(Function(c) c.Mark).ToList())
            End Get
        End Property

        ''' <summary>The rows of the cells that the range touches.</summary>
        Public ReadOnly Property Rows As Rows
            Get
                Dim marks = Cells.Marks
                If marks.Count = 0 Then Throw New System.Runtime.InteropServices.COMException("The selection is not in a table.")
                Return New Rows(Document, marks(0).Table, marks.Where(Function(m) m.Table Is marks(0).Table).Select(Function(m) m.Row).Distinct().ToList())
            End Get
        End Property

        ''' <summary>Paragraph borders of the paragraphs the range touches.</summary>
        Public ReadOnly Property Borders As Borders
            Get
                Dim s As Integer = Start, e As Integer = [End]
                Return New Borders(Function(k) Document.GetParaValue(s, e, k, Nothing), Sub(k, v) Document.SetParaValue(s, e, k, v))
            End Get
        End Property

        Public ReadOnly Property Shading As Shading
            Get
                Dim s As Integer = Start, e As Integer = [End]
                Return New Shading(Function(k) Document.GetCharValue(s, e, k, Nothing), Sub(k, v) Document.SetCharValue(s, e, k, v))
            End Get
        End Property

        Public Property HighlightColorIndex As WdColorIndex
            Get
                Return CInt(Document.GetCharValue(Start, [End], "HighlightColorIndex", 0))
            End Get
            Set(ByVal value As WdColorIndex)
                Document.SetCharValue(Start, [End], "HighlightColorIndex", CInt(value))
            End Set
        End Property
    End Class

    Partial Public Class Selection
        ''' <summary>Extends the selection over the table row it starts in.</summary>
        Public Sub SelectRow()
            Dim m As CellMark = Cells.Marks.First()
            Dim row = Document.TableCells().First(Function(t) t(0).Mark.Table Is m.Table).Where(Function(c) c.Mark.Row = m.Row).ToList()
            ' The row spans from its first cell's start to just past its last cell's mark. Word
            ' also takes in the row's end-of-row mark, which does not exist in this stub.
            SetRange(row.First().Start, row.Last().MarkAt + 1)
        End Sub
    End Class

    Partial Public Class Font
        Public ReadOnly Property Shading As Shading
            Get
                If _range Is Nothing Then Return New Shading(Function(k) If(Values.ContainsKey(k), Values(k), Nothing), Sub(k, v) Values(k) = v)
                Dim s As Integer = _range.Start, e As Integer = _range.End, d As Document = _range.Document
                Return New Shading(Function(k) d.GetCharValue(s, e, k, Nothing), Sub(k, v) d.SetCharValue(s, e, k, v))
            End Get
        End Property
    End Class

    Partial Public Class Tables
        Inherits WordCollection(Of Table)
        Private ReadOnly _all As List(Of Table)
        Friend Sub New(ByVal all As List(Of Table))
            _all = all
        End Sub
        Friend Overrides Function All() As List(Of Table)
            Return _all
        End Function
    End Class

    Partial Public Class Table
        Private ReadOnly _doc As Document
        Friend ReadOnly Data As TableData
        Friend Sub New(ByVal doc As Document, ByVal data As TableData)
            _doc = doc
            Me.Data = data
        End Sub

        Private Function CellSpans() As List(Of CellSpan)
            Return _doc.TableCells().First(Function(t) t(0).Mark.Table Is Data)
        End Function

        Public ReadOnly Property Range As Range
            Get
                Dim cells = CellSpans()
                ' The range runs from the first cell's text to just past the last cell's mark.
                ' Each cell takes exactly one mark character here and rows have no end-of-row mark
                ' of their own, so positions and lengths over a table differ from Word's.
                Return New Range(_doc, cells.First().Start, cells.Last().MarkAt + 1)
            End Get
        End Property

        Public ReadOnly Property Rows As Rows
            Get
                Return New Rows(_doc, Data, CellSpans().Select(Function(c) c.Mark.Row).Distinct().ToList())
            End Get
        End Property

        Public ReadOnly Property Columns As Columns
            Get
                Return New Columns(CellSpans().Max(Function(c) c.Mark.Column))
            End Get
        End Property

        Public Function Cell(ByVal Row As Integer, ByVal Column As Integer) As Cell
            Dim c = CellSpans().FirstOrDefault(Function(x) x.Mark.Row = Row AndAlso x.Mark.Column = Column)
            If c Is Nothing Then Throw New System.Runtime.InteropServices.COMException("The requested member of the collection does not exist.")
            Return New Cell(_doc, c.Mark)
        End Function

        Public ReadOnly Property Borders As Borders
            Get
                Return New Borders(Function(k) If(Data.Values.ContainsKey(k), Data.Values(k), Nothing), Sub(k, v) Data.Values(k) = v)
            End Get
        End Property

        Public ReadOnly Property Shading As Shading
            Get
                Return New Shading(Function(k) If(Data.Values.ContainsKey(k), Data.Values(k), Nothing), Sub(k, v) Data.Values(k) = v)
            End Get
        End Property

        Public Sub AutoFitBehavior(ByVal Behavior As WdAutoFitBehavior)
            ' Only records the behavior in the table's values. Word resizes the columns and the
            ' table to fit, but no widths change here.
            Data.Values("AutoFitBehavior") = CInt(Behavior)
        End Sub
    End Class

    ''' <summary>Rows of one table; reading a value that differs over them gives wdUndefined.</summary>
    Partial Public Class Rows
        Private ReadOnly _doc As Document
        Private ReadOnly _table As TableData
        Private ReadOnly _rows As List(Of Integer)
        Friend Sub New(ByVal doc As Document, ByVal table As TableData, ByVal rows As List(Of Integer))
            _doc = doc
            _table = table
            _rows = rows
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return _rows.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal Index As Integer) As Row
            Get
                Return New Row(_table, _rows(Index - 1))
            End Get
        End Property

        Private Function GetValue(ByVal key As String, ByVal defaultValue As Object) As Object
            Dim vs = _rows.Select(Function(r) If(_table.RowOf(r).ContainsKey(key), _table.RowOf(r)(key), defaultValue)).Distinct().ToList()
            Return If(vs.Count = 1, vs(0), CObj(wdUndefined))
        End Function

        Private Sub SetValue(ByVal key As String, ByVal value As Object)
            For Each r In _rows
                _table.RowOf(r)(key) = value
            Next
        End Sub

        Public Property Height As Single
            Get
                Return CSng(GetValue("Height", 0!))
            End Get
            Set(ByVal value As Single)
                ' Only the height is stored and HeightRule is left unchanged. In Word, setting a
                ' height on a row whose rule is wdRowHeightAuto also changes the rule to
                ' wdRowHeightAtLeast.
                SetValue("Height", value)
            End Set
        End Property

        Public Property HeightRule As WdRowHeightRule
            Get
                Return CInt(GetValue("HeightRule", 0))
            End Get
            Set(ByVal value As WdRowHeightRule)
                SetValue("HeightRule", CInt(value))
            End Set
        End Property

        ''' <summary>Whether the table floats with text wrapped around it (a table value).</summary>
        Public Property WrapAroundText As Integer
            Get
                Return CInt(If(_table.Values.ContainsKey("WrapAroundText"), _table.Values("WrapAroundText"), 0))
            End Get
            Set(ByVal value As Integer)
                _table.Values("WrapAroundText") = value
            End Set
        End Property
    End Class

    Partial Public Class Row
        Private ReadOnly _table As TableData
        Private ReadOnly _row As Integer
        Friend Sub New(ByVal table As TableData, ByVal row As Integer)
            _table = table
            _row = row
        End Sub
        Public ReadOnly Property Index As Integer
            Get
                Return _row
            End Get
        End Property
        Public ReadOnly Property Borders As Borders
            Get
                Dim d = _table.RowOf(_row)
                Return New Borders(Function(k) If(d.ContainsKey(k), d(k), Nothing), Sub(k, v) d(k) = v)
            End Get
        End Property
    End Class

    Partial Public Class Columns
        Public ReadOnly Property Count As Integer
        Friend Sub New(ByVal count As Integer)
            _Count = count
        End Sub
    End Class

    Partial Public Class Cells
        Private ReadOnly _doc As Document
        Friend ReadOnly Marks As List(Of CellMark)
        Friend Sub New(ByVal doc As Document, ByVal marks As List(Of CellMark))
            _doc = doc
            Me.Marks = marks
        End Sub
        Public ReadOnly Property Count As Integer
            Get
                Return Marks.Count
            End Get
        End Property
        Public Property VerticalAlignment As WdCellVerticalAlignment
            Get
                Dim vs = Marks.Select(Function(m) If(m.Table.CellOf(m.Row, m.Column).ContainsKey("VerticalAlignment"), m.Table.CellOf(m.Row, m.Column)("VerticalAlignment"), 0)).Distinct().ToList()
                Return CInt(If(vs.Count = 1, vs(0), wdUndefined))
            End Get
            Set(ByVal value As WdCellVerticalAlignment)
                For Each m In Marks
                    m.Table.CellOf(m.Row, m.Column)("VerticalAlignment") = CInt(value)
                Next
            End Set
        End Property
    End Class

    Partial Public Class Cell
        Private ReadOnly _doc As Document
        Private ReadOnly _mark As CellMark
        Friend Sub New(ByVal doc As Document, ByVal mark As CellMark)
            _doc = doc
            _mark = mark
        End Sub
        Public ReadOnly Property Range As Range
            Get
                Dim c = _doc.TableCells().SelectMany(Function(t) t).First(Function(x) x.Mark Is _mark)
                Return New Range(_doc, c.Start, c.MarkAt + 1)
            End Get
        End Property
        Public Sub [Select]()
            Range.Select()
        End Sub
    End Class

    ''' <summary>Borders of a range's paragraphs, a table or a row, held as values "Border.&lt;side&gt;.&lt;name&gt;".</summary>
    Partial Public Class Borders
        Private ReadOnly _get As Func(Of String, Object)
        Private ReadOnly _set As Action(Of String, Object)
        Friend Sub New(ByVal getter As Func(Of String, Object), ByVal setter As Action(Of String, Object))
            _get = getter
            _set = setter
        End Sub

        Default Public ReadOnly Property Item(ByVal Index As WdBorderType) As Border
            Get
                Return New Border(_get, _set, "Border." & [Enum].GetName(GetType(WdBorderType), Index).Substring("wdBorder".Length))
            End Get
        End Property

        ''' <summary>True when the outside borders show; setting it puts single lines on them or takes them all away.</summary>
        Public Property Enable As Integer
            Get
                Dim sides = {WdBorderType.wdBorderTop, WdBorderType.wdBorderLeft, WdBorderType.wdBorderBottom, WdBorderType.wdBorderRight}
                Return If(sides.All(Function(s) Item(s).LineStyle <> WdLineStyle.wdLineStyleNone), -1, 0)
            End Get
            Set(ByVal value As Integer)
                For Each s As WdBorderType In [Enum].GetValues(GetType(WdBorderType))
                    If value = 0 Then
                        Item(s).LineStyle = WdLineStyle.wdLineStyleNone
                    ElseIf s >= WdBorderType.wdBorderRight Then
                        Item(s).LineStyle = WdLineStyle.wdLineStyleSingle
                    End If
                Next
            End Set
        End Property
    End Class

    Partial Public Class Border
        Private ReadOnly _get As Func(Of String, Object)
        Private ReadOnly _set As Action(Of String, Object)
        Private ReadOnly _key As String
        Friend Sub New(ByVal getter As Func(Of String, Object), ByVal setter As Action(Of String, Object), ByVal key As String)
            _get = getter
            _set = setter
            _key = key
        End Sub
        Public Property LineStyle As WdLineStyle
            Get
                Return CInt(If(_get(_key & ".LineStyle"), 0))
            End Get
            Set(ByVal value As WdLineStyle)
                _set(_key & ".LineStyle", CInt(value))
            End Set
        End Property
        Public Property LineWidth As WdLineWidth
            Get
                Return CInt(If(_get(_key & ".LineWidth"), CInt(WdLineWidth.wdLineWidth050pt)))
            End Get
            Set(ByVal value As WdLineWidth)
                _set(_key & ".LineWidth", CInt(value))
            End Set
        End Property
    End Class

    Partial Public Class Shading
        Private ReadOnly _get As Func(Of String, Object)
        Private ReadOnly _set As Action(Of String, Object)
        Friend Sub New(ByVal getter As Func(Of String, Object), ByVal setter As Action(Of String, Object))
            _get = getter
            _set = setter
        End Sub
        Public Property Texture As WdTextureIndex
            Get
                Return CInt(If(_get("Shading.Texture"), 0))
            End Get
            Set(ByVal value As WdTextureIndex)
                _set("Shading.Texture", CInt(value))
            End Set
        End Property
        Public Property ForegroundPatternColor As WdColor
            Get
                Return CInt(If(_get("Shading.ForegroundPatternColor"), CInt(WdColor.wdColorAutomatic)))
            End Get
            Set(ByVal value As WdColor)
                _set("Shading.ForegroundPatternColor", CInt(value))
            End Set
        End Property
        Public Property BackgroundPatternColor As WdColor
            Get
                Return CInt(If(_get("Shading.BackgroundPatternColor"), CInt(WdColor.wdColorAutomatic)))
            End Get
            Set(ByVal value As WdColor)
                _set("Shading.BackgroundPatternColor", CInt(value))
            End Set
        End Property
    End Class
End Namespace
