' Stand-in for Microsoft Word's object model (Microsoft.Office.Interop.Word): Font reads and sets the
' font values of a range's characters (or, detached, holds the values a Find asks for or puts in);
' ParagraphFormat, Paragraphs and Paragraph do the same for the paragraphs a range touches.
Namespace Microsoft.Office.Interop.Word
    Partial Public Class Font
        Private ReadOnly _range As Range
        ''' <summary>The values of a detached Font (Find.Font, Replacement.Font).</summary>
        Friend ReadOnly Values As New Dictionary(Of String, Object)

        Friend Sub New(ByVal range As Range)
            _range = range
        End Sub

        Protected Function GetValue(ByVal key As String, ByVal defaultValue As Object) As Object
            If _range Is Nothing Then Return If(Values.ContainsKey(key), Values(key), defaultValue)
            Return _range.Document.GetCharValue(_range.Start, _range.End, key, defaultValue)
        End Function

        Protected Sub SetValue(ByVal key As String, ByVal value As Object)
            If _range Is Nothing Then
                Values(key) = value
            Else
                _range.Document.SetCharValue(_range.Start, _range.End, key, value)
            End If
        End Sub

        Public Property Name As String
            Get
                ' When no value is stored, the fallback is a fixed Times New Roman, and NameAscii
                ' and NameFarEast below do the same. Word instead takes an unset font from the
                ' paragraph's style.
                Return GetValue("Name", "Times New Roman")
            End Get
            Set(ByVal value As String)
                SetValue("Name", value)
            End Set
        End Property

        Public Property NameAscii As String
            Get
                Return GetValue("NameAscii", "Times New Roman")
            End Get
            Set(ByVal value As String)
                SetValue("NameAscii", value)
            End Set
        End Property

        Public Property NameFarEast As String
            Get
                Return GetValue("NameFarEast", "SimSun")
            End Get
            Set(ByVal value As String)
                SetValue("NameFarEast", value)
            End Set
        End Property

        Public Property Size As Single
            Get
                ' The fallback of 10.5 points is fixed, whereas Word gives the size that comes
                ' from the style.
                Return CSng(GetValue("Size", 10.5!))
            End Get
            Set(ByVal value As Single)
                SetValue("Size", value)
            End Set
        End Property

        Public Property Bold As Integer
            Get
                Return CInt(GetValue("Bold", 0))
            End Get
            Set(ByVal value As Integer)
                SetValue("Bold", value)
            End Set
        End Property

        Public Property Italic As Integer
            Get
                Return CInt(GetValue("Italic", 0))
            End Get
            Set(ByVal value As Integer)
                SetValue("Italic", value)
            End Set
        End Property

        Public Property Underline As WdUnderline
            Get
                Return CInt(GetValue("Underline", 0))
            End Get
            Set(ByVal value As WdUnderline)
                SetValue("Underline", CInt(value))
            End Set
        End Property

        Public Property Color As WdColor
            Get
                Return CInt(GetValue("Color", CInt(WdColor.wdColorAutomatic)))
            End Get
            Set(ByVal value As WdColor)
                SetValue("Color", CInt(value))
            End Set
        End Property

        Public Property ColorIndex As WdColorIndex
            Get
                Return CInt(GetValue("ColorIndex", 0))
            End Get
            Set(ByVal value As WdColorIndex)
                SetValue("ColorIndex", CInt(value))
            End Set
        End Property

        Public Property Superscript As Integer
            Get
                Return CInt(GetValue("Superscript", 0))
            End Get
            Set(ByVal value As Integer)
                SetValue("Superscript", value)
            End Set
        End Property

        Public Property Subscript As Integer
            Get
                Return CInt(GetValue("Subscript", 0))
            End Get
            Set(ByVal value As Integer)
                SetValue("Subscript", value)
            End Set
        End Property

        ''' <summary>Character spacing in points.</summary>
        Public Property Spacing As Single
            Get
                Return CSng(GetValue("Spacing", 0!))
            End Get
            Set(ByVal value As Single)
                SetValue("Spacing", value)
            End Set
        End Property

        ''' <summary>Raised (+) or lowered (-) position in points.</summary>
        Public Property Position As Integer
            Get
                Return CInt(GetValue("Position", 0))
            End Get
            Set(ByVal value As Integer)
                SetValue("Position", value)
            End Set
        End Property
    End Class

    Partial Public Class ParagraphFormat
        Private ReadOnly _range As Range

        Friend Sub New(ByVal range As Range)
            _range = range
        End Sub

        Protected Function GetValue(ByVal key As String, ByVal defaultValue As Object) As Object
            Return _range.Document.GetParaValue(_range.Start, _range.End, key, defaultValue)
        End Function

        Protected Sub SetValue(ByVal key As String, ByVal value As Object)
            _range.Document.SetParaValue(_range.Start, _range.End, key, value)
        End Sub

        Public Property Alignment As WdParagraphAlignment
            Get
                ' The fallback of justified is a fixed value, as are the other fallbacks of
                ' ParagraphFormat. Word takes the unset values of a paragraph from its style.
                Return CInt(GetValue("Alignment", CInt(WdParagraphAlignment.wdAlignParagraphJustify)))
            End Get
            Set(ByVal value As WdParagraphAlignment)
                SetValue("Alignment", CInt(value))
            End Set
        End Property

        Public Property FirstLineIndent As Single
            Get
                Return CSng(GetValue("FirstLineIndent", 0!))
            End Get
            Set(ByVal value As Single)
                SetValue("FirstLineIndent", value)
            End Set
        End Property

        Public Property LeftIndent As Single
            Get
                Return CSng(GetValue("LeftIndent", 0!))
            End Get
            Set(ByVal value As Single)
                SetValue("LeftIndent", value)
            End Set
        End Property

        Public Property RightIndent As Single
            Get
                Return CSng(GetValue("RightIndent", 0!))
            End Get
            Set(ByVal value As Single)
                SetValue("RightIndent", value)
            End Set
        End Property

        Public Property CharacterUnitFirstLineIndent As Single
            Get
                Return CSng(GetValue("CharacterUnitFirstLineIndent", 0!))
            End Get
            Set(ByVal value As Single)
                SetValue("CharacterUnitFirstLineIndent", value)
            End Set
        End Property

        Public Property SpaceBefore As Single
            Get
                Return CSng(GetValue("SpaceBefore", 0!))
            End Get
            Set(ByVal value As Single)
                SetValue("SpaceBefore", value)
            End Set
        End Property

        Public Property SpaceAfter As Single
            Get
                Return CSng(GetValue("SpaceAfter", 0!))
            End Get
            Set(ByVal value As Single)
                SetValue("SpaceAfter", value)
            End Set
        End Property

        Public Property LineUnitBefore As Single
            Get
                Return CSng(GetValue("LineUnitBefore", 0!))
            End Get
            Set(ByVal value As Single)
                SetValue("LineUnitBefore", value)
            End Set
        End Property

        Public Property LineUnitAfter As Single
            Get
                Return CSng(GetValue("LineUnitAfter", 0!))
            End Get
            Set(ByVal value As Single)
                SetValue("LineUnitAfter", value)
            End Set
        End Property

        Public Property LineSpacing As Single
            Get
                Return CSng(GetValue("LineSpacing", 12!))
            End Get
            Set(ByVal value As Single)
                SetValue("LineSpacing", value)
            End Set
        End Property

        Public Property LineSpacingRule As WdLineSpacing
            Get
                Return CInt(GetValue("LineSpacingRule", 0))
            End Get
            Set(ByVal value As WdLineSpacing)
                SetValue("LineSpacingRule", CInt(value))
            End Set
        End Property
    End Class

    Partial Public Class Paragraphs
        Inherits WordCollection(Of Paragraph)
        Private ReadOnly _doc As Document
        Private ReadOnly _start As Integer
        Private ReadOnly _end As Integer

        Friend Sub New(ByVal doc As Document, ByVal start As Integer, ByVal [end] As Integer)
            _doc = doc
            _start = start
            _end = [end]
        End Sub

        Friend Overrides Function All() As List(Of Paragraph)
            Dim text As String = _doc.Buffer.ToString()
            Return _doc.ParagraphMarks(_start, _end).Select(Function(m) New Paragraph(_doc.Range(If(m = 0, 0, text.LastIndexOf(vbCr, Math.Max(0, m - 1)) + 1), m + 1))).ToList()
        End Function

        ''' <summary>Counted from the marks alone: no ranges are made.</summary>
        Public Overrides ReadOnly Property Count As Integer
            Get
                Return _doc.ParagraphMarks(_start, _end).Count
            End Get
        End Property
    End Class

    Partial Public Class Paragraph
        Public ReadOnly Property Range As Range

        Friend Sub New(ByVal range As Range)
            _Range = range
        End Sub

        Public ReadOnly Property Format As ParagraphFormat
            Get
                Return Range.ParagraphFormat
            End Get
        End Property
    End Class
End Namespace
