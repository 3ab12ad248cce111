' Stand-in for Microsoft Word's object model (Microsoft.Office.Interop.Word): sections, their
' primary/first-page/even headers and footers (each a small story of its own, linked to the previous
' section's as Word links them), page numbers, section and page breaks, and the document window's
' view (SeekView). A section's values are kept on the section break character that ends it (its
' Anchor), the last section's on the document, as Word keeps them.
Imports System.Text

Namespace Microsoft.Office.Interop.Word
    ''' <summary>What one section holds beyond its text.</summary>
    Friend Class SectionData
        Public ReadOnly Headers(3) As HeaderFooterData
        Public ReadOnly Footers(3) As HeaderFooterData
        ''' <summary>Page number values of the section (NumberStyle, RestartNumberingAtSection ...).</summary>
        Public ReadOnly PageNumbering As New Dictionary(Of String, Object)

        Public Sub New(ByVal app As Application)
            For i As Integer = 1 To 3
                Headers(i) = New HeaderFooterData(app)
                Footers(i) = New HeaderFooterData(app)
            Next
        End Sub

        ''' <summary>A copy for the part before a new section break.</summary>
        Public Function Copy(ByVal app As Application) As SectionData
            Dim c As New SectionData(app)
            For i As Integer = 1 To 3
                c.Headers(i).CopyFrom(Headers(i), True)
                c.Footers(i).CopyFrom(Footers(i), True)
            Next
            For Each p In PageNumbering
                c.PageNumbering(p.Key) = p.Value
            Next
            Return c
        End Function
    End Class

    Friend Class HeaderFooterData
        Public ReadOnly Story As Document
        Public LinkToPrevious As Boolean = True
        Public PageNumberAlignment As Object

        Public Sub New(ByVal app As Application)
            Story = New Document(app, "")
        End Sub

        ''' <summary>Takes over the other's text and values (and link, when asked).</summary>
        Public Sub CopyFrom(ByVal other As HeaderFooterData, ByVal withLink As Boolean)
            Story.Buffer.Clear()
            Story.Buffer.Append(other.Story.Buffer.ToString())
            Story.Chars.Clear()
            Story.Chars.AddRange(other.Story.Chars.Select(Function(c) c.Copy()))
            PageNumberAlignment = other.PageNumberAlignment
            If withLink Then LinkToPrevious = other.LinkToPrevious
        End Sub

        Public ReadOnly Property IsEmpty As Boolean
            Get
                Return Story.Buffer.Length = 1 AndAlso Story.Chars(0).Para.Count = 0 AndAlso Story.Chars(0).Font.Count = 0
            End Get
        End Property
    End Class

    Partial Public Class Document
        Private _lastSection As SectionData
        ''' <summary>The last section's values (made on first use).</summary>
        Friend ReadOnly Property LastSection As SectionData
            Get
                If _lastSection Is Nothing Then _lastSection = New SectionData(_app)
                Return _lastSection
            End Get
        End Property
        Friend SeekView As Integer

        ''' <summary>The sections in order: their values and their extents [start, end) (a section
        ''' ends after its break character).</summary>
        Friend Function SectionSpans() As List(Of Tuple(Of SectionData, Integer, Integer))
            Dim spans As New List(Of Tuple(Of SectionData, Integer, Integer))
            Dim start As Integer = 0
            For i As Integer = 0 To Buffer.Length - 1
                If Buffer(i) = ChrW(12) AndAlso TypeOf Chars(i).Anchor Is SectionData Then
                    spans.Add(Tuple.Create(DirectCast(Chars(i).Anchor, SectionData), start, i + 1))
                    start = i + 1
                End If
            Next
            spans.Add(Tuple.Create(LastSection, start, Buffer.Length))
            Return spans
        End Function

        Public ReadOnly Property Sections As Sections
            Get
                Return New Sections(Me, 0, Buffer.Length)
            End Get
        End Property

        Public ReadOnly Property ActiveWindow As Window
            Get
                Return New Window(Me)
            End Get
        End Property

        ''' <summary>Inserts a break at [start, end): a page break, or a section break that ends the
        ''' section there (the part before it keeps a copy of the section's values, the part after
        ''' it links its headers and footers to it, as a new section in Word does).</summary>
        Friend Function InsertBreakAt(ByVal start As Integer, ByVal [end] As Integer, ByVal type As Integer) As Integer
            Select Case type
                Case WdBreakType.wdPageBreak, WdBreakType.wdColumnBreak
                    ' A column break is stored here as the same ChrW(12) as a page break. Word
                    ' marks a column break with ChrW(14), so text read back from this stub cannot
                    ' tell the two apart.
                    Edit(start, [end], ChrW(12))
                Case WdBreakType.wdLineBreak
                    Edit(start, [end], ChrW(11))
                Case WdBreakType.wdSectionBreakNextPage, WdBreakType.wdSectionBreakContinuous, WdBreakType.wdSectionBreakEvenPage, WdBreakType.wdSectionBreakOddPage
                    Dim current As SectionData = SectionSpans().First(Function(s) start < s.Item3 OrElse s.Item1 Is LastSection).Item1
                    Edit(start, [end], ChrW(12))
                    Dim before As SectionData = current.Copy(_app)
                    before.PageNumbering("SectionStart") = type
                    Chars(start).Anchor = before
                    For i As Integer = 1 To 3
                        current.Headers(i).LinkToPrevious = True
                        current.Footers(i).LinkToPrevious = True
                    Next
                Case Else
                    ' Word also accepts its other break types, the line breaks that clear left or
                    ' right and the text-wrapping break. This stub throws for them.
                    Throw New System.Runtime.InteropServices.COMException("Value out of range")
            End Select
            Return start + 1
        End Function

        ''' <summary>Each section's headers and footers that hold something or are not linked, the
        ''' page number values set, and the window's view when it is not the main document.</summary>
        Private Sub DescribeSections(ByVal sb As StringBuilder)
            Dim spans = SectionSpans()
            For n As Integer = 0 To spans.Count - 1
                Dim d As SectionData = spans(n).Item1
                Dim lines As New StringBuilder()
                For i As Integer = 1 To 3
                    DescribeHeaderFooter(lines, "header " & i, d.Headers(i), n = 0)
                    DescribeHeaderFooter(lines, "footer " & i, d.Footers(i), n = 0)
                Next
                Dim numbering = d.PageNumbering.Where(Function(p) p.Key <> "SectionStart").ToDictionary(Function(p) p.Key, Function(p) p.Value)
                If numbering.Count > 0 Then lines.AppendLine("    page numbering: " & Values(numbering))
                If spans.Count > 1 OrElse lines.Length > 0 Then
                    sb.AppendLine("section " & (n + 1) & If(d.PageNumbering.ContainsKey("SectionStart"), " (break " & d.PageNumbering("SectionStart") & ")", "") & ":")
                    sb.Append(lines.ToString())
                End If
            Next
            If SeekView <> 0 Then sb.AppendLine("window: SeekView=" & SeekView)
        End Sub

        Private Shared Sub DescribeHeaderFooter(ByVal sb As StringBuilder, ByVal name As String, ByVal hf As HeaderFooterData, ByVal first As Boolean)
            Dim linked As Boolean = hf.LinkToPrevious AndAlso Not first
            If linked AndAlso hf.IsEmpty Then Return
            If Not linked AndAlso hf.IsEmpty AndAlso first Then Return
            Dim s As Document = hf.Story
            sb.AppendLine("    " & name & If(linked, " (linked to previous)", "") & ": """ & Visible(s.Buffer.ToString(0, s.Buffer.Length - 1)) & """")
            Dim paraStart As Integer = 0
            For i As Integer = 0 To s.Buffer.Length - 1
                If s.Buffer(i) <> vbCr Then Continue For
                If s.Chars(i).Para.Count > 0 Then sb.AppendLine("    paragraph: " & Values(s.Chars(i).Para))
                s.DescribeRuns(sb, paraStart, i)
                paraStart = i + 1
            Next
            s.DescribeFields(sb)
            If hf.PageNumberAlignment IsNot Nothing Then sb.AppendLine("    PageNumberAlignment=" & Convert.ToString(hf.PageNumberAlignment))
        End Sub
    End Class

    Partial Public Class Range
        Public ReadOnly Property Sections As Sections
            Get
                Return New Sections(Document, Start, [End])
            End Get
        End Property

        Public Sub InsertBreak(Optional ByVal Type As Object = Nothing)
            Dim p As Integer = Document.InsertBreakAt(Start, [End], If(Type Is Nothing, WdBreakType.wdPageBreak, CInt(Type)))
            SetRange(p, p)
        End Sub
    End Class

    ''' <summary>The sections that [start, end) touches.</summary>
    Partial Public Class Sections
        Inherits WordCollection(Of Section)
        Private ReadOnly _doc As Document
        Private ReadOnly _start As Integer
        Private ReadOnly _end As Integer

        Friend Sub New(ByVal doc As Document, ByVal start As Integer, ByVal [end] As Integer)
            _doc = doc
            _start = start
            _end = [end]
        End Sub

        Friend Overrides Function All() As List(Of Section)
            Dim spans = _doc.SectionSpans()
            Return spans.Where(Function(s) s.Item3 > _start AndAlso s.Item2 <= Math.Max(_start, _end - 1) OrElse (s.Item1 Is _doc.LastSection AndAlso _start >= s.Item2)).
                Select(Function(s) New Section(_doc, s.Item1)).ToList()
        End Function
    End Class

    Partial Public Class Section
        Private ReadOnly _doc As Document
        Friend ReadOnly Data As SectionData

        Friend Sub New(ByVal doc As Document, ByVal data As SectionData)
            _doc = doc
            Me.Data = data
        End Sub

        ''' <summary>The section before this one, or Nothing for the first.</summary>
        Friend Function Previous() As SectionData
            Dim spans = _doc.SectionSpans()
            Dim i As Integer = spans.FindIndex(Function(s) s.Item1 Is Data)
            Return If(i > 0, spans(i - 1).Item1, Nothing)
        End Function

        Public ReadOnly Property Index As Integer
            Get
                Return _doc.SectionSpans().FindIndex(Function(s) s.Item1 Is Data) + 1
            End Get
        End Property

        Public ReadOnly Property Range As Range
            Get
                Dim s = _doc.SectionSpans().First(Function(x) x.Item1 Is Data)
                Return New Range(_doc, s.Item2, s.Item3)
            End Get
        End Property

        Public ReadOnly Property Headers(Optional ByVal Index As WdHeaderFooterIndex = WdHeaderFooterIndex.wdHeaderFooterPrimary) As HeaderFooter
            Get
                Return New HeaderFooter(Me, CInt(Index), True)
            End Get
        End Property

        Public ReadOnly Property Footers(Optional ByVal Index As WdHeaderFooterIndex = WdHeaderFooterIndex.wdHeaderFooterPrimary) As HeaderFooter
            Get
                Return New HeaderFooter(Me, CInt(Index), False)
            End Get
        End Property
    End Class

    ''' <summary>A header or footer of a section. While linked to the previous section it shows (and
    ''' edits) the previous one's; unlinking keeps a copy of what it showed.</summary>
    Partial Public Class HeaderFooter
        Private ReadOnly _section As Section
        Private ReadOnly _index As Integer
        Private ReadOnly _isHeader As Boolean

        Friend Sub New(ByVal section As Section, ByVal index As Integer, ByVal isHeader As Boolean)
            _section = section
            _index = index
            _isHeader = isHeader
        End Sub

        Private Function DataOf(ByVal s As SectionData) As HeaderFooterData
            Return If(_isHeader, s.Headers(_index), s.Footers(_index))
        End Function

        Friend ReadOnly Property Own As HeaderFooterData
            Get
                Return DataOf(_section.Data)
            End Get
        End Property

        ''' <summary>The one whose content shows: this, or the first unlinked one before it.</summary>
        Friend ReadOnly Property Shown As HeaderFooterData
            Get
                Dim s As New Section(_section.Range.Document, _section.Data)
                Do
                    Dim prev As SectionData = s.Previous()
                    If Not DataOf(s.Data).LinkToPrevious OrElse prev Is Nothing Then Return DataOf(s.Data)
                    s = New Section(_section.Range.Document, prev)
                Loop
            End Get
        End Property

        Public ReadOnly Property Range As Range
            Get
                Return Shown.Story.Content
            End Get
        End Property

        Public Property LinkToPrevious As Boolean
            Get
                Return Own.LinkToPrevious AndAlso _section.Previous() IsNot Nothing
            End Get
            Set(ByVal value As Boolean)
                If _section.Previous() Is Nothing Then Return
                Dim was As HeaderFooterData = Shown
                If Not value AndAlso Own.LinkToPrevious Then
                    Own.CopyFrom(was, False)
                ElseIf value AndAlso Not Own.LinkToPrevious Then
                    Own.CopyFrom(New HeaderFooterData(Nothing), False)
                End If
                Own.LinkToPrevious = value
            End Set
        End Property

        Public ReadOnly Property PageNumbers As PageNumbers
            Get
                Return New PageNumbers(Me, _section.Data)
            End Get
        End Property

        ''' <summary>The alignment a caller sets on PageNumbers.Parent; held as set.</summary>
        Public Property PageNumberAlignment As Object
            Get
                Return Shown.PageNumberAlignment
            End Get
            Set(ByVal value As Object)
                Shown.PageNumberAlignment = value
            End Set
        End Property
    End Class

    ''' <summary>The page numbers of a header/footer (its PAGE fields, as in Word) and the
    ''' section's numbering values.</summary>
    Partial Public Class PageNumbers
        Private ReadOnly _owner As HeaderFooter
        Private ReadOnly _section As SectionData

        Friend Sub New(ByVal owner As HeaderFooter, ByVal section As SectionData)
            _owner = owner
            _section = section
        End Sub

        Public ReadOnly Property Parent As Object
            Get
                Return _owner
            End Get
        End Property

        Public ReadOnly Property Count As Integer
            Get
                Return _owner.Range.Fields.Cast(Of Field)().Count(Function(f) f.Code.Text.Trim().Split(" "c)(0).ToUpper() = "PAGE")
            End Get
        End Property

        ''' <summary>
        ''' FirstPage is ignored here, and the alignment only reaches the returned PageNumber.
        ''' Word's PageNumbers.Add puts the PAGE field in a frame aligned as asked, and leaves the
        ''' number off the first page when FirstPage is False. This stub instead adds a bare PAGE
        ''' field before the final paragraph mark of the shown story.
        ''' </summary>
        Public Function Add(Optional ByVal PageNumberAlignment As Object = Nothing, Optional ByVal FirstPage As Object = Nothing) As PageNumber
            Dim a As Integer = If(PageNumberAlignment Is Nothing, 1, CInt(PageNumberAlignment))
            Dim story As Document = _owner.Shown.Story
            story.Fields.Add(story.Range(story.Buffer.Length - 1, story.Buffer.Length - 1), , "PAGE")
            Return New PageNumber(a)
        End Function

        Private Function GetValue(ByVal key As String, ByVal defaultValue As Object) As Object
            Return If(_section.PageNumbering.ContainsKey(key), _section.PageNumbering(key), defaultValue)
        End Function

        Public Property NumberStyle As WdPageNumberStyle
            Get
                Return CInt(GetValue("NumberStyle", 0))
            End Get
            Set(ByVal value As WdPageNumberStyle)
                _section.PageNumbering("NumberStyle") = CInt(value)
            End Set
        End Property

        Public Property HeadingLevelForChapter As Integer
            Get
                Return CInt(GetValue("HeadingLevelForChapter", 0))
            End Get
            Set(ByVal value As Integer)
                _section.PageNumbering("HeadingLevelForChapter") = value
            End Set
        End Property

        Public Property IncludeChapterNumber As Boolean
            Get
                Return CBool(GetValue("IncludeChapterNumber", False))
            End Get
            Set(ByVal value As Boolean)
                _section.PageNumbering("IncludeChapterNumber") = value
            End Set
        End Property

        Public Property ChapterPageSeparator As WdSeparatorType
            Get
                Return CInt(GetValue("ChapterPageSeparator", 0))
            End Get
            Set(ByVal value As WdSeparatorType)
                _section.PageNumbering("ChapterPageSeparator") = CInt(value)
            End Set
        End Property

        Public Property RestartNumberingAtSection As Boolean
            Get
                Return CBool(GetValue("RestartNumberingAtSection", False))
            End Get
            Set(ByVal value As Boolean)
                _section.PageNumbering("RestartNumberingAtSection") = value
            End Set
        End Property

        Public Property StartingNumber As Integer
            Get
                Return CInt(GetValue("StartingNumber", 0))
            End Get
            Set(ByVal value As Integer)
                _section.PageNumbering("StartingNumber") = value
            End Set
        End Property
    End Class

    Partial Public Class PageNumber
        Public ReadOnly Property Alignment As Integer
        Friend Sub New(ByVal alignment As Integer)
            _Alignment = alignment
        End Sub
    End Class

    ''' <summary>The document's window; its view's SeekView is held on the document.</summary>
    Partial Public Class Window
        Private ReadOnly _doc As Document
        Friend Sub New(ByVal doc As Document)
            _doc = doc
        End Sub
        Public ReadOnly Property ActivePane As Pane
            Get
                Return New Pane(_doc)
            End Get
        End Property
        Public ReadOnly Property View As View
            Get
                Return New View(_doc)
            End Get
        End Property
    End Class

    Partial Public Class Pane
        Private ReadOnly _doc As Document
        Friend Sub New(ByVal doc As Document)
            _doc = doc
        End Sub
        Public ReadOnly Property View As View
            Get
                Return New View(_doc)
            End Get
        End Property
    End Class

    Partial Public Class View
        Private ReadOnly _doc As Document
        Friend Sub New(ByVal doc As Document)
            _doc = doc
        End Sub
        Public Property SeekView As WdSeekView
            Get
                Return _doc.SeekView
            End Get
            Set(ByVal value As WdSeekView)
                _doc.SeekView = value
            End Set
        End Property
    End Class

    Partial Public Class Application
        Public ReadOnly Property ActiveWindow As Window
            Get
                Return ActiveDocument.ActiveWindow
            End Get
        End Property

        Public Property StatusBar As String

        Public Function CentimetersToPoints(ByVal Centimeters As Single) As Single
            Return Centimeters * 72.0! / 2.54!
        End Function
    End Class
End Namespace
