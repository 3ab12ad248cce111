' Stand-in for Microsoft Word's object model (Microsoft.Office.Interop.Word): inline pictures and
' charts (one character of the text, code 1, as in Word, with the object anchored on it), floating
' shapes (held by the document, anchored at a position) with their wrap format, and the chart parts
' the project sets (axes, series, points, lines, fonts). Sizes are in points.
Imports System.Text

Namespace Microsoft.Office.Interop.Word
    ''' <summary>A picture (or chart) standing in the text as one character.</summary>
    Partial Public Class InlineShape
        Public ReadOnly Property Chart As Chart

        ''' <summary>A picture of the given size (a file not there, or a chart).</summary>
        Friend Sub New(ByVal doc As Document, ByVal path As String, ByVal chart As Chart, ByVal width As Single, ByVal height As Single)
            _doc = doc
            SourcePath = path
            _Chart = chart
            Me.Width = width
            Me.Height = height
        End Sub

        Public ReadOnly Property HasChart As Boolean
            Get
                Return _Chart IsNot Nothing
            End Get
        End Property

        Public Sub [Select]()
            Range.Select()
        End Sub

        ''' <summary>Takes the picture out of the text and makes it a floating shape anchored there.</summary>
        Public Function ConvertToShape() As Shape
            Dim r As Range = Range
            Dim s As New Shape(_doc, Me)
            _doc.Chars(r.Start).Anchor = Nothing
            _doc.Edit(r.Start, r.End, "")
            s.Anchor = _doc.Range(r.Start, r.Start)
            _doc.FloatingShapes.Add(s)
            Return s
        End Function
    End Class

    ''' <summary>A floating shape: a picture (or chart) anchored at a position of the text.</summary>
    Partial Public Class Shape
        Friend Anchor As Range
        Public ReadOnly Property Chart As Chart
        Public ReadOnly Property WrapFormat As New WrapFormat()

        Friend Sub New(ByVal doc As Document, ByVal from As InlineShape)
            _doc = doc
            Width = from.Width
            Height = from.Height
            SourcePath = from.SourcePath
            _Chart = from.Chart
        End Sub

        Public ReadOnly Property HasChart As Boolean
            Get
                Return _Chart IsNot Nothing
            End Get
        End Property

        ''' <summary>Selecting a shape puts the selection at its anchor.</summary>
        Public Sub [Select]()
            Anchor.Select()
        End Sub

        ''' <summary>Puts the picture back into the text at its anchor.</summary>
        Public Function ConvertToInlineShape() As InlineShape
            Dim p As Integer = Anchor.Start
            Dim ils As New InlineShape(_doc, SourcePath, _Chart, Width, Height)
            _doc.FloatingShapes.Remove(Me)
            _doc.InsertInlineShape(p, ils)
            Return ils
        End Function
    End Class

    Partial Public Class WrapFormat
        Public Property Type As Integer = 7
        Public Property AllowOverlap As Integer = -1
        Public Property Side As Integer = 0
        Public Property DistanceTop As Single
    End Class

    Partial Public Class Document
        Friend Sub InsertInlineShape(ByVal p As Integer, ByVal ils As InlineShape)
            Edit(p, p, ChrW(1))
            Chars(p).Anchor = ils
        End Sub

        ''' <summary>The file form: a paragraph `![](path)` is an inline picture of that file, sized
        ''' from the image at 96 dpi; `![chart](v1,v2,...)` an inline chart of one series of those values.</summary>
        Private Sub LoadShapes()
            Dim text As String = Buffer.ToString()
            Dim re As New System.Text.RegularExpressions.Regex("(?<=^|\r)!\[(chart)?\]\(([^\r]*)\)(?=\r)")
            Dim hits = re.Matches(text).Cast(Of System.Text.RegularExpressions.Match)().Reverse().ToList()
            For Each m In hits
                Dim ils As InlineShape
                If m.Groups(1).Success Then
                    ils = New InlineShape(Me, "", New Chart(m.Groups(2).Value.Split(","c).Select(Function(v) CDbl(Val(v))).ToArray()), 360, 216)
                ElseIf IO.File.Exists(m.Groups(2).Value) Then
                    ils = New InlineShape(Me, IO.Path.GetFullPath(m.Groups(2).Value))
                Else
                    ils = New InlineShape(Me, m.Groups(2).Value, Nothing, 0, 0)
                End If
                Edit(m.Index, m.Index + m.Length, "")
                InsertInlineShape(m.Index, ils)
            Next
        End Sub

        ''' <summary>Writes each inline picture back as its `![](path)` line.</summary>
        Private Sub SaveShapes(ByVal parts As String())
            For i As Integer = 0 To parts.Length - 1
                Dim ils = TryCast(Chars(i).Anchor, InlineShape)
                If ils IsNot Nothing Then parts(i) = If(ils.HasChart, "![chart](" & String.Join(",", ils.Chart.Values) & ")", "![](" & ils.SourcePath & ")")
            Next
        End Sub

        Private Sub DescribeShapes(ByVal sb As StringBuilder)
            Dim n As Integer = 0
            For i As Integer = 0 To Chars.Count - 1
                Dim ils = TryCast(Chars(i).Anchor, InlineShape)
                If ils Is Nothing Then Continue For
                n += 1
                sb.AppendLine("inline picture " & n & " at " & i & ": " & If(ils.HasChart, "chart", ils.SourcePath) & " " & Pt(ils.Width) & " x " & Pt(ils.Height))
                If ils.HasChart Then ils.Chart.Describe(sb)
            Next
            n = 0
            For Each s In FloatingShapes
                n += 1
                sb.AppendLine("shape " & n & If(s.Anchor Is Nothing, "", " at " & s.Anchor.Start) & ": " & If(s.HasChart, "chart", s.SourcePath) & " " & Pt(s.Width) & " x " & Pt(s.Height) &
                              ", wrap type=" & s.WrapFormat.Type & " overlap=" & s.WrapFormat.AllowOverlap & " side=" & s.WrapFormat.Side & " top=" & Pt(s.WrapFormat.DistanceTop))
                If s.HasChart Then s.Chart.Describe(sb)
            Next
        End Sub

        Friend Shared Function Pt(ByVal v As Double) As String
            Return v.ToString("0.###", Globalization.CultureInfo.InvariantCulture)
        End Function
    End Class

    Partial Public Class Range
        ''' <summary>The inline pictures whose character lies in the range.</summary>
        Public ReadOnly Property InlineShapes As InlineShapes
            Get
                Return New InlineShapes(Document, Start, [End])
            End Get
        End Property
    End Class

    Partial Public Class Selection
        ''' <summary>The floating shapes anchored in the selection's paragraphs (Selection.ShapeRange).</summary>
        Public ReadOnly Property ShapeRange As Shapes
            Get
                Dim first As Integer = Paragraphs.First.Range.Start, last As Integer = Paragraphs.Last.Range.End
                Return New Shapes(Document, Document.FloatingShapes.Where(Function(s) s.Anchor IsNot Nothing AndAlso s.Anchor.Start >= first AndAlso s.Anchor.Start < last).ToList())
            End Get
        End Property
    End Class

    ' ---- charts: the parts the project sets, each keeping what was set ----

    Partial Public Class Chart
        Friend ReadOnly Values As Double()
        Private ReadOnly _axes As New List(Of Axis) From {New Axis(1), New Axis(2)}
        Private ReadOnly _series As New List(Of Series)

        Friend Sub New(ByVal values As Double())
            Me.Values = values
            _series.Add(New Series(values.Length))
        End Sub

        ''' <summary>Axes() is the collection; Axes(type) one axis (1 category, 2 value).</summary>
        Public Function Axes(Optional ByVal Type As Object = Nothing, Optional ByVal AxisGroup As Object = Nothing) As Object
            If Type Is Nothing Then Return _axes.ToList()
            Return _axes.First(Function(a) a.Type = CInt(Type))
        End Function

        Public Function SeriesCollection(Optional ByVal Index As Object = Nothing) As Object
            If Index Is Nothing Then Return New ChartItems(Of Series)(_series)
            Return _series(CInt(Index) - 1)
        End Function

        Public Function FullSeriesCollection(Optional ByVal Index As Object = Nothing) As Object
            Return SeriesCollection(Index)
        End Function

        Friend Sub Describe(ByVal sb As StringBuilder)
            For Each a In _axes
                sb.AppendLine("    axis " & a.Type & ": gridlines major=" & a.HasMajorGridlines & " minor=" & a.HasMinorGridlines & ", minimum=" & If(a.MinimumScale Is Nothing, "auto", a.MinimumScale) &
                              ", tick=" & a.MajorTickMark & ", line " & a.Format.Line.ToString() & ", labels " & a.TickLabels.Font.ToString())
            Next
            Dim n As Integer = 0
            For Each s In _series
                n += 1
                sb.AppendLine("    series " & n & ": marker back=" & s.MarkerBackgroundColor & " fore=" & s.MarkerForegroundColor & ", points: " & String.Join("; ", s.PointList.Select(Function(p) p.Format.Line.ToString())) &
                              ", label " & s.PointList(0).DataLabel.Font.ToString())
            Next
        End Sub
    End Class

    Public Class ChartItems(Of T)
        Inherits WordCollection(Of T)
        Private ReadOnly _items As List(Of T)
        Friend Sub New(ByVal items As List(Of T))
            _items = items
        End Sub
        Friend Overrides Function All() As List(Of T)
            Return _items
        End Function
    End Class

    Partial Public Class Axis
        Public ReadOnly Property Type As Integer
        Public Property HasMajorGridlines As Boolean = True
        Public Property HasMinorGridlines As Boolean
        Private _minimum As Object
        ''' <summary>A value axis's lower bound; a category axis has no scale, and Word refuses it.</summary>
        Public Property MinimumScale As Object
            Get
                Return _minimum
            End Get
            Set(ByVal value As Object)
                If Type = 1 Then Throw New System.Runtime.InteropServices.COMException("Unable to set the MinimumScale property of the Axis class")
                _minimum = value
            End Set
        End Property
        Public Property MajorTickMark As Integer = 3
        Public ReadOnly Property Format As New ChartFormat()
        Public ReadOnly Property TickLabels As New TickLabels()
        Friend Sub New(ByVal type As Integer)
            _Type = type
        End Sub
    End Class

    Partial Public Class TickLabels
        Public ReadOnly Property Font As New ChartFont()
    End Class

    Partial Public Class ChartFont
        Public Property Name As String = "Calibri"
        Public Property Color As Integer
        Public Overrides Function ToString() As String
            Return "font " & Name & " color=" & Color
        End Function
    End Class

    Partial Public Class ChartFormat
        Public ReadOnly Property Line As New LineFormat()
    End Class

    Partial Public Class LineFormat
        Public Property Visible As Integer
        Public Property DashStyle As Integer
        Public ReadOnly Property ForeColor As New ColorFormat()
        Public Property Weight As Single = 0.75
        Public Property Transparency As Single
        Public Overrides Function ToString() As String
            Return "visible=" & Visible & " dash=" & DashStyle & " color=" & ForeColor.RGB & " weight=" & Document.Pt(Weight) & " transparency=" & Document.Pt(Transparency)
        End Function
    End Class

    Partial Public Class ColorFormat
        Public Property RGB As Integer
    End Class

    Partial Public Class Series
        Public Property MarkerBackgroundColor As Integer = -1
        Public Property MarkerForegroundColor As Integer = -1
        Friend ReadOnly PointList As New List(Of ChartPoint)
        Friend Sub New(ByVal count As Integer)
            For i As Integer = 1 To Math.Max(1, count)
                PointList.Add(New ChartPoint())
            Next
        End Sub
        ''' <summary>Points() is the collection; Points(i) one point.</summary>
        Public Function Points(Optional ByVal Index As Object = Nothing) As Object
            If Index Is Nothing Then Return New ChartItems(Of ChartPoint)(PointList)
            Return PointList(CInt(Index) - 1)
        End Function
    End Class

    ''' <summary>A chart's data point (Word's Point).</summary>
    Partial Public Class ChartPoint
        Public ReadOnly Property Format As New ChartFormat()
        Public ReadOnly Property DataLabel As New DataLabel()
    End Class

    Partial Public Class DataLabel
        Public ReadOnly Property Font As New ChartFont()
    End Class
End Namespace
