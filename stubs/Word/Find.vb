' Stand-in for Microsoft Word's object model (Microsoft.Office.Interop.Word): Find searches the
' document's text literally (with Word's ^ codes) or, with MatchWildcards, by translating Word's
' wildcard syntax to a .NET regular expression; it replaces one or all, forward, with Wrap.
Imports System.Text
Imports System.Text.RegularExpressions

Namespace Microsoft.Office.Interop.Word
    Partial Public Class Find
        Private ReadOnly _parent As Range
        Private Shared ReadOnly Remembered As New System.Runtime.CompilerServices.ConditionalWeakTable(Of Range, Range)

        Public Property Text As String = ""
        Public Property Forward As Boolean = True
        Public Property Wrap As WdFindWrap = WdFindWrap.wdFindStop
        ''' <summary>
        ''' No search here reads Format. A match must always have the values in Font, and the values
        ''' in Replacement.Font are always put in. In Word, formatting counts in a find or replace
        ''' only when Format is True.
        ''' </summary>
        Public Property Format As Boolean
        Public Property MatchCase As Boolean
        Public Property MatchWholeWord As Boolean
        Public Property MatchWildcards As Boolean
        ''' <summary>
        ''' Unlike Word, no search here reads MatchSoundsLike or MatchAllWordForms. The pattern is
        ''' built only from Text, MatchWildcards, MatchCase and MatchWholeWord.
        ''' </summary>
        Public Property MatchSoundsLike As Boolean
        Public Property MatchAllWordForms As Boolean
        Public Property Found As Boolean
        Public ReadOnly Property Replacement As New Replacement()
        ''' <summary>The font values a match must have (Find by format).</summary>
        Public ReadOnly Property Font As New Font(Nothing)

        Friend Sub New(ByVal parent As Range)
            _parent = parent
        End Sub

        ''' <summary>The range searched (and moved to each match); typed Object, as in Word.</summary>
        Public ReadOnly Property Parent As Object
            Get
                Return _parent
            End Get
        End Property

        Public Sub ClearFormatting()
            Font.Values.Clear()
            Format = False
        End Sub

        ''' <summary>
        ''' MatchSoundsLike, MatchAllWordForms, MatchKashida, MatchDiacritics, MatchAlefHamza and
        ''' MatchControl are taken here and ignored, whereas Word applies them to the search.
        ''' </summary>
        Public Function Execute(Optional ByVal FindText As Object = Nothing, Optional ByVal MatchCase As Object = Nothing, Optional ByVal MatchWholeWord As Object = Nothing, Optional ByVal MatchWildcards As Object = Nothing, Optional ByVal MatchSoundsLike As Object = Nothing, Optional ByVal MatchAllWordForms As Object = Nothing, Optional ByVal Forward As Object = Nothing, Optional ByVal Wrap As Object = Nothing, Optional ByVal Format As Object = Nothing, Optional ByVal ReplaceWith As Object = Nothing, Optional ByVal Replace As Object = Nothing, Optional ByVal MatchKashida As Object = Nothing, Optional ByVal MatchDiacritics As Object = Nothing, Optional ByVal MatchAlefHamza As Object = Nothing, Optional ByVal MatchControl As Object = Nothing) As Boolean
            If FindText IsNot Nothing Then Text = CStr(FindText)
            If MatchCase IsNot Nothing Then Me.MatchCase = CBool(MatchCase)
            If MatchWholeWord IsNot Nothing Then Me.MatchWholeWord = CBool(MatchWholeWord)
            If MatchWildcards IsNot Nothing Then Me.MatchWildcards = CBool(MatchWildcards)
            If Forward IsNot Nothing Then Me.Forward = CBool(Forward)
            If Wrap IsNot Nothing Then Me.Wrap = CType(Wrap, WdFindWrap)
            If Format IsNot Nothing Then Me.Format = CBool(Format)
            If ReplaceWith IsNot Nothing Then Replacement.Text = CStr(ReplaceWith)
            Dim mode As Integer = If(Replace Is Nothing, WdReplace.wdReplaceNone, CInt(Replace))

            Dim doc As Document = _parent.Document
            Dim re As Regex = WordPattern.ToRegex(Text, Me.MatchWildcards, Me.MatchCase, Me.MatchWholeWord)
            ' A range that the last Execute set to its match searches on from the match's end (Word's
            ' Do While .Execute idiom); otherwise a collapsed range searches to the end of the document.
            Dim scope As Range = Nothing
            Dim from As Integer = _parent.Start
            If Remembered.TryGetValue(_parent, scope) AndAlso scope IsNot Nothing AndAlso LastMatchIs(_parent) Then
                from = _parent.End
            Else
                scope = If(_parent.Start = _parent.End, doc.Range(_parent.Start, doc.Buffer.Length), _parent.Duplicate())
                Remembered.Remove(_parent)
                Remembered.Add(_parent, scope)
            End If
            ' Replacing one on a range that is the last match replaces that match itself.
            If mode = WdReplace.wdReplaceOne AndAlso LastMatchIs(_parent) Then from = _parent.Start
            Dim wraps As Boolean = Me.Wrap = WdFindWrap.wdFindContinue

            If mode = WdReplace.wdReplaceAll Then
                Dim hits As List(Of Match) = Matches(re, doc, If(wraps, 0, from), If(wraps, doc.Buffer.Length, scope.End))
                For i As Integer = hits.Count - 1 To 0 Step -1
                    ReplaceMatch(doc, hits(i))
                Next
                Found = hits.Count > 0
                Return Found
            End If

            Dim hit As Match = Nothing
            If Me.Forward Then
                hit = Matches(re, doc, from, scope.End).FirstOrDefault()
                If hit Is Nothing AndAlso wraps Then hit = Matches(re, doc, 0, doc.Buffer.Length).FirstOrDefault()
            Else
                Dim until As Integer = If(LastMatchIs(_parent), _parent.Start, scope.End)
                hit = Matches(re, doc, scope.Start, until).LastOrDefault()
                If hit Is Nothing AndAlso wraps Then hit = Matches(re, doc, 0, doc.Buffer.Length).LastOrDefault()
            End If
            Found = hit IsNot Nothing
            If Not Found Then Return False
            Dim newLength As Integer = hit.Length
            If mode = WdReplace.wdReplaceOne Then newLength = ReplaceMatch(doc, hit).Length
            _parent.SetRange(hit.Index, hit.Index + newLength)
            MarkLastMatch(_parent)
            Return True
        End Function

        Private Shared ReadOnly LastMatches As New System.Runtime.CompilerServices.ConditionalWeakTable(Of Range, Tuple(Of Integer, Integer))

        Private Shared Sub MarkLastMatch(ByVal r As Range)
            LastMatches.Remove(r)
            LastMatches.Add(r, Tuple.Create(r.Start, r.End))
        End Sub

        Private Shared Function LastMatchIs(ByVal r As Range) As Boolean
            Dim t As Tuple(Of Integer, Integer) = Nothing
            Return LastMatches.TryGetValue(r, t) AndAlso t.Item1 = r.Start AndAlso t.Item2 = r.End
        End Function

        ''' <summary>The non-empty matches lying wholly in [start, end) whose characters have the font
        ''' values asked for.</summary>
        Private Function Matches(ByVal re As Regex, ByVal doc As Document, ByVal start As Integer, ByVal [end] As Integer) As List(Of Match)
            Dim text As String = doc.Buffer.ToString()
            Dim result As New List(Of Match)
            If start > text.Length Then Return result
            Dim m As Match = re.Match(text, start)
            Do While m.Success AndAlso m.Index + m.Length <= [end]
                If m.Length > 0 AndAlso FormatFits(doc, m.Index, m.Index + m.Length) Then result.Add(m)
                m = m.NextMatch()
            Loop
            Return result
        End Function

        Private Function FormatFits(ByVal doc As Document, ByVal start As Integer, ByVal [end] As Integer) As Boolean
            For Each p In Font.Values
                If Not Object.Equals(doc.GetCharValue(start, [end], p.Key, Nothing), p.Value) Then Return False
            Next
            Return True
        End Function

        ''' <summary>Replaces one match with the replacement text (codes expanded) and applies the
        ''' replacement font values; returns the text put in.</summary>
        Private Function ReplaceMatch(ByVal doc As Document, ByVal m As Match) As String
            Dim newText As String = WordPattern.Expand(Replacement.Text, m, MatchWildcards)
            doc.Edit(m.Index, m.Index + m.Length, newText)
            For Each p In Replacement.Font.Values
                doc.SetCharValue(m.Index, m.Index + newText.Length, p.Key, p.Value)
            Next
            Return newText
        End Function
    End Class

    Partial Public Class Replacement
        Public Property Text As String = ""
        Public ReadOnly Property Font As New Font(Nothing)
        Public Sub ClearFormatting()
            Font.Values.Clear()
        End Sub
    End Class

    ''' <summary>Word's find syntax (^ codes; wildcards) as .NET regular expressions.</summary>
    Friend Module WordPattern
        ''' <summary>The character a ^ code stands for, or Nothing; i is moved past the code.</summary>
        Private Function Caret(ByVal s As String, ByRef i As Integer) As String
            If i + 1 >= s.Length Then Return Nothing
            Dim c As Char = s(i + 1)
            If Char.IsDigit(c) Then
                Dim j As Integer = i + 1
                Do While j < s.Length AndAlso Char.IsDigit(s(j)) AndAlso j - i <= 4
                    j += 1
                Loop
                Dim code As Integer = CInt(s.Substring(i + 1, j - i - 1))
                i = j - 1
                Return ChrW(code)
            End If
            Dim mapped As String = Nothing
            Select Case c
                Case "p"c : mapped = vbCr
                Case "t"c : mapped = vbTab
                Case "l"c : mapped = ChrW(11)
                Case "m"c, "b"c : mapped = ChrW(12)
                Case "n"c : mapped = ChrW(14)
                Case "s"c : mapped = ChrW(160)
                Case "~"c : mapped = ChrW(30)
                Case "-"c : mapped = ChrW(31)
                Case "^"c : mapped = "^"
                Case Else : Return Nothing
            End Select
            i += 1
            Return mapped
        End Function

        Public Function ToRegex(ByVal pattern As String, ByVal wildcards As Boolean, ByVal matchCase As Boolean, ByVal wholeWord As Boolean) As Regex
            Dim sb As New StringBuilder()
            Dim s As String = If(pattern, "")
            ' With wildcards Word takes a paragraph mark as ^13 only.
            If wildcards AndAlso s.Contains("^p") Then Throw New System.Runtime.InteropServices.COMException("^p is not a valid special character for the Find What box or is not supported when the Use Wildcards check box is selected.")
            Dim i As Integer = 0
            Do While i < s.Length
                Dim c As Char = s(i)
                If c = "^"c Then
                    Dim lit As String = Caret(s, i)
                    If lit IsNot Nothing Then
                        sb.Append(Regex.Escape(lit))
                    ElseIf i + 1 < s.Length Then
                        Select Case s(i + 1)
                            Case "#"c : sb.Append("[0-9]")
                            Case "$"c : sb.Append("\p{L}")
                            Case "?"c : sb.Append("[\s\S]")
                            Case "w"c : sb.Append("[ \t\u3000\u00A0]+")
                            Case "g"c : sb.Append("\u0001")
                            Case Else : sb.Append(Regex.Escape(s(i + 1)))
                        End Select
                        i += 1
                    End If
                ElseIf Not wildcards Then
                    sb.Append(Regex.Escape(c))
                Else
                    Select Case c
                        Case "?"c : sb.Append("[\s\S]")
                        Case "*"c : sb.Append("[\s\S]*?")
                        Case "@"c : sb.Append("+")
                        Case "<"c : sb.Append("\b(?=\w)")
                        Case ">"c : sb.Append("\b(?<=\w)")
                        Case "("c, ")"c : sb.Append(c)
                        Case "{"c
                            Dim close As Integer = s.IndexOf("}"c, i)
                            Dim body As String = s.Substring(i + 1, close - i - 1)
                            sb.Append("{" & If(body.StartsWith(","), "0" & body, body) & "}")
                            i = close
                        Case "["c
                            i = CharSet(s, i, sb)
                        Case "\"c
                            If i + 1 < s.Length Then
                                i += 1
                                sb.Append(Regex.Escape(s(i)))
                            End If
                        Case Else
                            sb.Append(Regex.Escape(c))
                    End Select
                End If
                i += 1
            Loop
            Dim expression As String = sb.ToString()
            If wholeWord Then expression = "(?<!\w)" & expression & "(?!\w)"
            ' Word's wildcard search always matches case.
            Dim options As RegexOptions = RegexOptions.None
            If Not matchCase AndAlso Not wildcards Then options = RegexOptions.IgnoreCase
            Return New Regex(expression, options)
        End Function

        ''' <summary>A [...] set: ! negates; ^ codes and regex-special characters are escaped.
        ''' Returns the index of the closing bracket.</summary>
        Private Function CharSet(ByVal s As String, ByVal i As Integer, ByVal sb As StringBuilder) As Integer
            sb.Append("[")
            Dim j As Integer = i + 1
            If j < s.Length AndAlso s(j) = "!"c Then
                sb.Append("^")
                j += 1
            End If
            Do While j < s.Length AndAlso s(j) <> "]"c
                Dim c As Char = s(j)
                If c = "^"c Then
                    Dim lit As String = Caret(s, j)
                    sb.Append(If(lit IsNot Nothing, Regex.Escape(lit).Replace("]", "\]"), "\^"))
                ElseIf c = "\"c AndAlso j + 1 < s.Length Then
                    j += 1
                    sb.Append("\" & s(j))
                ElseIf c = "["c OrElse c = "\"c Then
                    sb.Append("\" & c)
                Else
                    sb.Append(c)
                End If
                j += 1
            Loop
            sb.Append("]")
            Return j
        End Function

        ''' <summary>The replacement text for a match: ^& the found text, ^p ^t ^l ^nnn the characters,
        ''' and with wildcards \1..\9 the groups.</summary>
        Public Function Expand(ByVal template As String, ByVal m As Match, ByVal wildcards As Boolean) As String
            Dim sb As New StringBuilder()
            Dim s As String = If(template, "")
            Dim i As Integer = 0
            Do While i < s.Length
                Dim c As Char = s(i)
                If c = "^"c AndAlso i + 1 < s.Length AndAlso s(i + 1) = "&"c Then
                    sb.Append(m.Value)
                    i += 1
                ElseIf c = "^"c Then
                    Dim lit As String = Caret(s, i)
                    sb.Append(If(lit, "^"))
                ElseIf c = "\"c AndAlso wildcards AndAlso i + 1 < s.Length Then
                    i += 1
                    If Char.IsDigit(s(i)) Then sb.Append(m.Groups(CInt(CStr(s(i)))).Value) Else sb.Append(s(i))
                Else
                    sb.Append(c)
                End If
                i += 1
            Loop
            Return sb.ToString()
        End Function
    End Module
End Namespace
