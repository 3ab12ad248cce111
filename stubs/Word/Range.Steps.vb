' Stand-in for Microsoft Word's object model (Microsoft.Office.Interop.Word): the Range, Selection,
' Font and ParagraphFormat members that the ribbon commands call beyond the core ones
' (expanding and stepping the selection, neighbouring ranges, character width, the range as Word
' XML and back, paragraph style, grid and wrap values).
Imports System.Text
Imports System.Xml.Linq

Namespace Microsoft.Office.Interop.Word
    Partial Public Class Range
        ''' <summary>Widens the range to whole units (paragraphs, or the story); returns the characters added.</summary>
        Public Function Expand(Optional ByVal Unit As Object = Nothing) As Integer
            Dim before As Integer = [End] - Start
            ' In this stub only wdStory and wdParagraph widen the range. Any other unit, including
            ' the default wdWord, leaves the range as it is and returns 0, whereas Word widens to
            ' whole words, sentences, lines and similar units.
            Dim u As Integer = If(Unit Is Nothing, WdUnits.wdWord, CInt(Unit))
            Dim text As String = Document.Buffer.ToString()
            If u = WdUnits.wdStory Then
                SetRange(0, text.Length)
            ElseIf u = WdUnits.wdParagraph Then
                Dim s As Integer = If(Start = 0, 0, text.LastIndexOf(vbCr, Start - 1) + 1)
                Dim e As Integer = text.IndexOf(vbCr, Math.Max(Start, [End] - 1)) + 1
                SetRange(s, If(e = 0, text.Length, e))
            End If
            Return ([End] - Start) - before
        End Function

        ''' <summary>Whether this range lies within r.</summary>
        Public Function InRange(ByVal r As Range) As Boolean
            Return r.Document Is Document AndAlso Start >= r.Start AndAlso [End] <= r.End
        End Function

        Public ReadOnly Property ListFormat As ListFormat
            Get
                Return New ListFormat(Me)
            End Get
        End Property

        ''' <summary>The next Count-th unit after the range (character or paragraph), or Nothing at the end.</summary>
        Public Function [Next](Optional ByVal Unit As Object = Nothing, Optional ByVal Count As Object = Nothing) As Range
            Dim n As Integer = If(Count Is Nothing, 1, CInt(Count))
            Dim s As Integer = Stepped([End], Unit, n - 1)
            Dim e As Integer = Stepped(s, Unit, 1)
            If s >= Document.Buffer.Length OrElse e = s Then Return Nothing
            Return New Range(Document, s, e)
        End Function

        Public Function Previous(Optional ByVal Unit As Object = Nothing, Optional ByVal Count As Object = Nothing) As Range
            Dim n As Integer = If(Count Is Nothing, 1, CInt(Count))
            Dim e As Integer = Stepped(Start, Unit, -(n - 1))
            Dim s As Integer = Stepped(e, Unit, -1)
            If e <= 0 OrElse e = s Then Return Nothing
            Return New Range(Document, s, e)
        End Function

        Public ReadOnly Property Characters As Characters
            Get
                Return New Characters(Me)
            End Get
        End Property

        ''' <summary>Full-width / half-width: setting it turns the characters into that width (Ａ↔A, １↔1, ideographic space↔space).</summary>
        Public Property CharacterWidth As WdCharacterWidth
            Get
                Dim t As String = Text
                If t.All(Function(c) AscW(c) < &HFF01 OrElse AscW(c) > &HFF5E) AndAlso Not t.Contains(ChrW(&H3000)) Then Return WdCharacterWidth.wdWidthHalfWidth
                If t.All(Function(c) (AscW(c) >= &HFF01 AndAlso AscW(c) <= &HFF5E) OrElse AscW(c) = &H3000 OrElse AscW(c) > 127) Then Return WdCharacterWidth.wdWidthFullWidth
                Return CType(wdUndefined, WdCharacterWidth)
            End Get
            Set(ByVal value As WdCharacterWidth)
                For i As Integer = Start To [End] - 1
                    Dim c As Integer = AscW(Document.Buffer(i))
                    If value = WdCharacterWidth.wdWidthHalfWidth Then
                        If c >= &HFF01 AndAlso c <= &HFF5E Then Document.Buffer(i) = ChrW(c - &HFEE0)
                        If c = &H3000 Then Document.Buffer(i) = " "c
                    ElseIf value = WdCharacterWidth.wdWidthFullWidth Then
                        If c >= &H21 AndAlso c <= &H7E Then Document.Buffer(i) = ChrW(c + &HFEE0)
                        If c = &H20 Then Document.Buffer(i) = ChrW(&H3000)
                    End If
                Next
                Document.Saved = False
            End Set
        End Property

        Private Shared ReadOnly W As XNamespace = "http://schemas.openxmlformats.org/wordprocessingml/2006/main"
        Private Shared ReadOnly Pkg As XNamespace = "http://schemas.microsoft.com/office/2006/xmlPackage"

        ''' <summary>The range as a Word XML package: paragraphs (w:p, values in w:pPr), runs (w:r, values in
        ''' w:rPr) and their text; control characters as w:sym.</summary>
        Public ReadOnly Property WordOpenXML As String
            Get
                ' The package this stub builds holds only the document part. Each formatting value
                ' is a w:val element with name, type and value attributes, which only this stub's
                ' InsertXML reads back. Word writes standard WordprocessingML properties such as
                ' w:b or w:sz, and adds further parts such as styles.
                Dim body As New XElement(W + "body")
                Dim doc As Document = Document
                Dim p As XElement = Nothing
                Dim runKey As String = Nothing
                Dim run As XElement = Nothing
                For i As Integer = Start To [End] - 1
                    If p Is Nothing Then
                        p = New XElement(W + "p")
                        body.Add(p)
                        runKey = Nothing
                    End If
                    Dim c As Char = doc.Buffer(i)
                    If c = vbCr Then
                        p.AddFirst(New XElement(W + "pPr", ValueElements(doc.Chars(i).Para)))
                        p = Nothing
                        Continue For
                    End If
                    Dim k As String = Document.Values(doc.Chars(i).Font)
                    If run Is Nothing OrElse k <> runKey OrElse run.Parent IsNot p Then
                        run = New XElement(W + "r", New XElement(W + "rPr", ValueElements(doc.Chars(i).Font)))
                        p.Add(run)
                        runKey = k
                    End If
                    If AscW(c) < 32 AndAlso c <> vbTab Then
                        run.Add(New XElement(W + "sym", New XAttribute(W + "char", AscW(c))))
                    Else
                        run.Add(New XElement(W + "t", New XAttribute(XNamespace.Xml + "space", "preserve"), CStr(c)))
                    End If
                Next
                Dim xml As New XElement(Pkg + "package", New XElement(Pkg + "part", New XAttribute(Pkg + "name", "/word/document.xml"),
                    New XElement(Pkg + "xmlData", New XElement(W + "document", body))))
                Return xml.ToString(SaveOptions.DisableFormatting)
            End Get
        End Property

        Private Shared Function ValueElements(ByVal values As Dictionary(Of String, Object)) As IEnumerable(Of XElement)
            Return values.Select(Function(p) New XElement(W + "val", New XAttribute(W + "name", p.Key), New XAttribute(W + "type", p.Value.GetType().FullName),
                                                          New XAttribute(W + "val", Convert.ToString(p.Value, Globalization.CultureInfo.InvariantCulture))))
        End Function

        Private Shared Sub ReadValues(ByVal parent As XElement, ByVal into As Dictionary(Of String, Object))
            If parent Is Nothing Then Return
            For Each v In parent.Elements(W + "val")
                into(v.Attribute(W + "name").Value) = Convert.ChangeType(v.Attribute(W + "val").Value, System.Type.GetType(v.Attribute(W + "type").Value), Globalization.CultureInfo.InvariantCulture)
            Next
        End Sub

        ''' <summary>Puts the content of a Word XML package (as WordOpenXML gives) in place of the range.</summary>
        Public Sub InsertXML(ByVal XML As String, Optional ByVal Transform As Object = Nothing)
            ' Transform is ignored here, whereas Word applies it as an XSLT to the XML before
            ' inserting. Only the w:val form written by this stub's WordOpenXML is read back as
            ' formatting.
            Dim root As XElement = XElement.Parse(XML)
            Dim text As New StringBuilder()
            Dim infos As New List(Of CharInfo)
            For Each p In root.Descendants(W + "p")
                For Each r In p.Elements(W + "r")
                    Dim font As New Dictionary(Of String, Object)
                    ReadValues(r.Element(W + "rPr"), font)
                    For Each x In r.Elements()
                        Dim s As String = If(x.Name = W + "t", x.Value, If(x.Name = W + "sym", CStr(ChrW(CInt(x.Attribute(W + "char").Value))), ""))
                        For Each c As Char In s
                            text.Append(c)
                            infos.Add(New CharInfo With {.Font = New Dictionary(Of String, Object)(font)})
                        Next
                    Next
                Next
                Dim mark As New CharInfo()
                ReadValues(p.Element(W + "pPr"), mark.Para)
                text.Append(vbCr)
                infos.Add(mark)
            Next
            Dim s0 As Integer = Start
            Document.Edit(Start, [End], text.ToString(), Me)
            For i As Integer = 0 To infos.Count - 1
                Document.Chars(s0 + i).Font = infos(i).Font
                Document.Chars(s0 + i).Para = infos(i).Para
            Next
            SetRange(s0, s0 + text.Length)
        End Sub
    End Class

    Partial Public Class Selection
        ''' <summary>Moves left by Count units; a selection that is not collapsed first collapses to its
        ''' start (that counts as one). Extend moves only the end. Returns the units moved.</summary>
        Public Function MoveLeft(Optional ByVal Unit As Object = Nothing, Optional ByVal Count As Object = Nothing, Optional ByVal Extend As Object = Nothing) As Integer
            Return MoveBy(Unit, -If(Count Is Nothing, 1, CInt(Count)), Extend)
        End Function

        Public Function MoveRight(Optional ByVal Unit As Object = Nothing, Optional ByVal Count As Object = Nothing, Optional ByVal Extend As Object = Nothing) As Integer
            Return MoveBy(Unit, If(Count Is Nothing, 1, CInt(Count)), Extend)
        End Function

        Private Function MoveBy(ByVal unit As Object, ByVal count As Integer, ByVal extend As Object) As Integer
            Dim moved As Integer = 0
            If extend IsNot Nothing AndAlso CInt(extend) = WdMovementType.wdExtend Then
                Dim e As Integer = Stepped([End], unit, count)
                SetRange(Math.Min(Start, e), e)
                ' With wdExtend this returns the requested count even when Stepped stops the end
                ' at the edge of the document. Word returns the number of units actually moved.
                Return Math.Abs(count)
            End If
            Dim p As Integer = If(count < 0, Start, [End])
            If Start <> [End] AndAlso count <> 0 Then
                moved = 1
                count -= Math.Sign(count)
            End If
            For i As Integer = 1 To Math.Abs(count)
                Dim q As Integer = Stepped(p, unit, Math.Sign(count))
                If q = p Then Exit For
                p = q
                moved += 1
            Next
            SetRange(p, p)
            Return moved
        End Function
    End Class

    ''' <summary>The automatic numbering of a range's paragraphs. The stand-in's documents hold no
    ''' automatic numbers (the file form has none), so there is nothing to turn into text.</summary>
    Partial Public Class ListFormat
        Private ReadOnly _range As Range
        Friend Sub New(ByVal range As Range)
            _range = range
        End Sub
        Public Sub ConvertNumbersToText(Optional ByVal NumberType As Object = Nothing)
        End Sub
    End Class

    Partial Public Class Characters
        Private ReadOnly _range As Range
        Friend Sub New(ByVal range As Range)
            _range = range
        End Sub
        Public ReadOnly Property Count As Integer
            Get
                Return _range.End - _range.Start
            End Get
        End Property
        Default Public ReadOnly Property Item(ByVal Index As Integer) As Range
            Get
                ' An Index outside 1 to Count gives a range clamped to the document by the Range
                ' constructor, whereas Word raises an error for a member that does not exist.
                Return New Range(_range.Document, _range.Start + Index - 1, _range.Start + Index)
            End Get
        End Property
        Public ReadOnly Property First As Range
            Get
                Return Item(1)
            End Get
        End Property
        Public ReadOnly Property Last As Range
            Get
                Return Item(Math.Max(1, Count))
            End Get
        End Property
    End Class

    Partial Public Class Font
        Public Property NameOther As String
            Get
                ' A font that was never set reads as Times New Roman here, whereas Word reports
                ' the font actually applied through the style.
                Return GetValue("NameOther", "Times New Roman")
            End Get
            Set(ByVal value As String)
                SetValue("NameOther", value)
            End Set
        End Property
    End Class

    Partial Public Class ParagraphFormat
        Public Property DisableLineHeightGrid As Integer
            Get
                Return CInt(GetValue("DisableLineHeightGrid", 0))
            End Get
            Set(ByVal value As Integer)
                SetValue("DisableLineHeightGrid", value)
            End Set
        End Property

        Public Property WordWrap As Integer
            Get
                Return CInt(GetValue("WordWrap", -1))
            End Get
            Set(ByVal value As Integer)
                SetValue("WordWrap", value)
            End Set
        End Property

        ''' <summary>The paragraph style: read, a Style (its name is its text); set, a name.</summary>
        Public Property Style As Object
            Get
                Return New Style(CStr(GetValue("Style", "正文")))
            End Get
            Set(ByVal value As Object)
                SetValue("Style", If(TypeOf value Is Style, DirectCast(value, Style).NameLocal, CStr(value)))
            End Set
        End Property
    End Class

    ''' <summary>A style, known by its name; converting it to text gives the name, as Word's does.</summary>
    Partial Public Class Style
        Implements IConvertible
        Public ReadOnly Property NameLocal As String
        Friend Sub New(ByVal name As String)
            _NameLocal = name
        End Sub
        Public Overrides Function ToString() As String
            Return NameLocal
        End Function
        Public Function GetTypeCode() As TypeCode Implements IConvertible.GetTypeCode
            Return TypeCode.String
        End Function
        Public Function ToString1(ByVal provider As IFormatProvider) As String Implements IConvertible.ToString
            Return NameLocal
        End Function
        Private Function Fail(Of T)() As T
            Throw New InvalidCastException()
        End Function
        Public Function ToBoolean(provider As IFormatProvider) As Boolean Implements IConvertible.ToBoolean
            Return Fail(Of Boolean)()
        End Function
        Public Function ToChar(provider As IFormatProvider) As Char Implements IConvertible.ToChar
            Return Fail(Of Char)()
        End Function
        Public Function ToSByte(provider As IFormatProvider) As SByte Implements IConvertible.ToSByte
            Return Fail(Of SByte)()
        End Function
        Public Function ToByte(provider As IFormatProvider) As Byte Implements IConvertible.ToByte
            Return Fail(Of Byte)()
        End Function
        Public Function ToInt16(provider As IFormatProvider) As Short Implements IConvertible.ToInt16
            Return Fail(Of Short)()
        End Function
        Public Function ToUInt16(provider As IFormatProvider) As UShort Implements IConvertible.ToUInt16
            Return Fail(Of UShort)()
        End Function
        Public Function ToInt32(provider As IFormatProvider) As Integer Implements IConvertible.ToInt32
            Return Fail(Of Integer)()
        End Function
        Public Function ToUInt32(provider As IFormatProvider) As UInteger Implements IConvertible.ToUInt32
            Return Fail(Of UInteger)()
        End Function
        Public Function ToInt64(provider As IFormatProvider) As Long Implements IConvertible.ToInt64
            Return Fail(Of Long)()
        End Function
        Public Function ToUInt64(provider As IFormatProvider) As ULong Implements IConvertible.ToUInt64
            Return Fail(Of ULong)()
        End Function
        Public Function ToSingle(provider As IFormatProvider) As Single Implements IConvertible.ToSingle
            Return Fail(Of Single)()
        End Function
        Public Function ToDouble(provider As IFormatProvider) As Double Implements IConvertible.ToDouble
            Return Fail(Of Double)()
        End Function
        Public Function ToDecimal(provider As IFormatProvider) As Decimal Implements IConvertible.ToDecimal
            Return Fail(Of Decimal)()
        End Function
        Public Function ToDateTime(provider As IFormatProvider) As Date Implements IConvertible.ToDateTime
            Return Fail(Of Date)()
        End Function
        Public Function ToType(conversionType As Type, provider As IFormatProvider) As Object Implements IConvertible.ToType
            If conversionType Is GetType(String) OrElse conversionType Is GetType(Object) Then Return NameLocal
            Return Fail(Of Object)()
        End Function
    End Class
End Namespace
