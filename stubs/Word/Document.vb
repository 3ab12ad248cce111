' Stand-in for Microsoft Word's object model (Microsoft.Office.Interop.Word): a Document really holds
' its text (paragraphs end in vbCr), a font value set per character and a format value set per
' paragraph (kept on the paragraph's mark, as Word does). Files are plain UTF-8 text, one paragraph
' a line, whatever the extension.
Imports System.IO
Imports System.Text

Namespace Microsoft.Office.Interop.Word
    ''' <summary>What one character carries beside its text: the font values and, on a paragraph
    ''' mark, the paragraph's format values set on it; Anchor holds an object that stands at it.</summary>
    Friend Class CharInfo
        Public Font As New Dictionary(Of String, Object)
        Public Para As New Dictionary(Of String, Object)
        Public Anchor As Object

        Public Function Copy() As CharInfo
            Return New CharInfo With {.Font = New Dictionary(Of String, Object)(Font), .Para = New Dictionary(Of String, Object)(Para)}
        End Function
    End Class

    Partial Public Class Document
        Private ReadOnly _app As Application
        Friend ReadOnly Buffer As New StringBuilder(vbCr)
        Friend ReadOnly Chars As New List(Of CharInfo) From {New CharInfo()}
        Private ReadOnly _liveRanges As New List(Of WeakReference(Of Range))
        Public ReadOnly Property Selection As Selection
        Public Property FullName As String
        Public Property Saved As Boolean = True

        Friend Sub New(ByVal app As Application, ByVal fullName As String)
            _app = app
            Me.FullName = fullName
            _Selection = New Selection(Me)
        End Sub

        Public ReadOnly Property Application As Application
            Get
                Return _app
            End Get
        End Property

        Public ReadOnly Property Name As String
            Get
                Return If(FullName = "", "Document" & _app.Documents.Count, System.IO.Path.GetFileName(FullName))
            End Get
        End Property

        Public ReadOnly Property Path As String
            Get
                Return If(FullName = "", "", System.IO.Path.GetDirectoryName(FullName))
            End Get
        End Property

        Public ReadOnly Property Content As Range
            Get
                Return New Range(Me, 0, Buffer.Length)
            End Get
        End Property

        Public Function Range(Optional ByVal Start As Object = Nothing, Optional ByVal [End] As Object = Nothing) As Range
            Dim s As Integer = If(Start Is Nothing, 0, CInt(Start))
            Dim e As Integer = If([End] Is Nothing, Buffer.Length, CInt([End]))
            Return New Range(Me, s, e)
        End Function

        Public ReadOnly Property Paragraphs As Paragraphs
            Get
                Return Content.Paragraphs
            End Get
        End Property

        Public Sub Activate()
            _app.Documents.Activate(Me)
        End Sub

        Public Sub Save()
            If FullName = "" Then Throw New System.Runtime.InteropServices.COMException("The document has no file name yet.")
            WriteFile(FullName)
            Saved = True
        End Sub

        Public Sub SaveAs2(Optional ByVal FileName As Object = Nothing, Optional ByVal FileFormat As Object = Nothing, Optional ByVal LockComments As Object = Nothing, Optional ByVal Password As Object = Nothing, Optional ByVal AddToRecentFiles As Object = Nothing, Optional ByVal WritePassword As Object = Nothing, Optional ByVal ReadOnlyRecommended As Object = Nothing, Optional ByVal EmbedTrueTypeFonts As Object = Nothing, Optional ByVal SaveNativePictureFormat As Object = Nothing, Optional ByVal SaveFormsData As Object = Nothing, Optional ByVal SaveAsAOCELetter As Object = Nothing, Optional ByVal Encoding As Object = Nothing, Optional ByVal InsertLineBreaks As Object = Nothing, Optional ByVal AllowSubstitutions As Object = Nothing, Optional ByVal LineEnding As Object = Nothing, Optional ByVal AddBiDiMarks As Object = Nothing, Optional ByVal CompatibilityMode As Object = Nothing)
            Dim target As String = System.IO.Path.GetFullPath(CStr(If(FileName, FullName)))
            If FileFormat IsNot Nothing AndAlso CInt(FileFormat) = WdSaveFormat.wdFormatPDF Then WritePdf(target) : Return
            WriteFile(target)
            FullName = target
            Saved = True
        End Sub

        Public Sub SaveAs(Optional ByVal FileName As Object = Nothing, Optional ByVal FileFormat As Object = Nothing, Optional ByVal LockComments As Object = Nothing, Optional ByVal Password As Object = Nothing, Optional ByVal AddToRecentFiles As Object = Nothing, Optional ByVal WritePassword As Object = Nothing, Optional ByVal ReadOnlyRecommended As Object = Nothing, Optional ByVal EmbedTrueTypeFonts As Object = Nothing, Optional ByVal SaveNativePictureFormat As Object = Nothing, Optional ByVal SaveFormsData As Object = Nothing, Optional ByVal SaveAsAOCELetter As Object = Nothing)
            SaveAs2(FileName, FileFormat)
        End Sub

        Public Sub Close(Optional ByVal SaveChanges As Object = Nothing, Optional ByVal OriginalFormat As Object = Nothing, Optional ByVal RouteDocument As Object = Nothing)
            If SaveChanges IsNot Nothing AndAlso CInt(SaveChanges) = WdSaveOptions.wdSaveChanges AndAlso FullName <> "" Then Save()
            _app.Documents.Remove(Me)
        End Sub

        ' ---- the file form: one paragraph a line ----

        Friend Sub Load(ByVal path As String)
            Dim lines As String() = File.ReadAllText(path, Encoding.UTF8).Replace(vbCrLf, vbLf).Replace(vbCr, vbLf).TrimEnd(ChrW(10)).Split(ChrW(10))
            Edit(0, Buffer.Length - 1, String.Join(vbCr, lines))
            LoadShapes()
            LoadTables()
            Saved = True
        End Sub

        Friend Overridable Sub WriteFile(ByVal path As String)
            ' What each character is written as, so pictures and tables are written by the same positions.
            Dim parts As String() = Buffer.ToString().Select(Function(c) CStr(c)).ToArray()
            SaveShapes(parts)
            SaveTables(parts)
            File.WriteAllText(path, String.Concat(parts).Replace(vbCr, vbLf), New UTF8Encoding(False))
        End Sub

        ' ---- editing: every change of text goes through Edit, which keeps the character values and
        ' moves the live ranges (as Word's ranges follow the text) ----

        Friend Sub Track(ByVal r As Range)
            _liveRanges.Add(New WeakReference(Of Range)(r))
            If _liveRanges.Count Mod 256 = 0 Then _liveRanges.RemoveAll(Function(w) Not w.TryGetTarget(Nothing))
        End Sub

        ''' <summary>Replaces [start, end) with text. New characters take the font values of the character
        ''' before them (or the first replaced one); a new paragraph mark takes the format of the
        ''' paragraph it splits. The document always ends with a paragraph mark.</summary>
        Friend Sub Edit(ByVal start As Integer, ByVal [end] As Integer, ByVal text As String, Optional ByVal edited As Range = Nothing)
            start = Math.Max(0, Math.Min(start, Buffer.Length))
            [end] = Math.Max(start, Math.Min([end], Buffer.Length))
            text = If(text, "")
            Dim fontFrom As CharInfo = If(start > 0, Chars(start - 1), Chars(Math.Min(start, Chars.Count - 1)))
            Dim markAt As Integer = Buffer.ToString().IndexOf(vbCr, Math.Min([end], Buffer.Length - 1))
            Dim paraFrom As CharInfo = Chars(If(markAt < 0, Chars.Count - 1, markAt))
            Dim added As New List(Of CharInfo)
            For Each c As Char In text
                Dim info As New CharInfo With {.Font = New Dictionary(Of String, Object)(fontFrom.Font)}
                If c = vbCr Then info.Para = New Dictionary(Of String, Object)(paraFrom.Para)
                added.Add(info)
            Next
            Buffer.Remove(start, [end] - start)
            Chars.RemoveRange(start, [end] - start)
            Buffer.Insert(start, text)
            Chars.InsertRange(start, added)
            If Buffer.Length = 0 OrElse Buffer(Buffer.Length - 1) <> vbCr Then
                Buffer.Append(vbCr)
                Chars.Add(paraFrom.Copy())
            End If
            Saved = False
            Dim delta As Integer = text.Length - ([end] - start)
            For Each w In _liveRanges
                Dim r As Range = Nothing
                If w.TryGetTarget(r) AndAlso r IsNot edited Then
                    r.Shift(start, [end], text.Length, delta)
                End If
            Next
        End Sub

        ' ---- values per character / per paragraph ----

        ''' <summary>The value over [start, end): one value when all characters agree, else wdUndefined
        ''' ("" for names), as Word gives for a mixed range. A collapsed range reads its character.</summary>
        Friend Function GetCharValue(ByVal start As Integer, ByVal [end] As Integer, ByVal key As String, ByVal defaultValue As Object) As Object
            Dim last As Integer = Math.Min(Math.Max(start, [end] - 1), Chars.Count - 1)
            Dim fonts = Enumerable.Range(start, Math.Max(0, last - start + 1)).Select(Function(i) Chars(i).Font)
            Return OneValue(fonts, key, defaultValue, If(TypeOf defaultValue Is String, "", CObj(wdUndefined)))
        End Function

        ''' <summary>The value that all the dictionaries hold for key (defaultValue where one holds none),
        ''' or mixed when they differ.</summary>
        Private Shared Function OneValue(ByVal values As IEnumerable(Of Dictionary(Of String, Object)), ByVal key As String, ByVal defaultValue As Object, ByVal mixed As Object) As Object
            Dim result As Object = Nothing
            Dim firstOne As Boolean = True
            For Each d In values
                Dim v As Object = Nothing
                If Not d.TryGetValue(key, v) Then v = defaultValue
                If firstOne Then
                    result = v
                    firstOne = False
                ElseIf Not Object.Equals(v, result) Then
                    Return mixed
                End If
            Next
            Return If(result, defaultValue)
        End Function

        Friend Sub SetCharValue(ByVal start As Integer, ByVal [end] As Integer, ByVal key As String, ByVal value As Object)
            For i As Integer = start To Math.Min([end], Chars.Count) - 1
                Chars(i).Font(key) = value
            Next
            Saved = False
        End Sub

        ''' <summary>The paragraph marks of the paragraphs that [start, end) touches.</summary>
        Friend Function ParagraphMarks(ByVal start As Integer, ByVal [end] As Integer) As List(Of Integer)
            Dim marks As New List(Of Integer)
            Dim text As String = Buffer.ToString()
            Dim i As Integer = text.IndexOf(vbCr, Math.Min(start, text.Length - 1))
            Do While i >= 0
                marks.Add(i)
                If i + 1 >= Math.Max([end], start + 1) OrElse i + 1 >= text.Length Then Exit Do
                i = text.IndexOf(vbCr, i + 1)
            Loop
            Return marks
        End Function

        Friend Function GetParaValue(ByVal start As Integer, ByVal [end] As Integer, ByVal key As String, ByVal defaultValue As Object) As Object
            Return OneValue(ParagraphMarks(start, [end]).Select(Function(m) Chars(m).Para), key, defaultValue, CObj(wdUndefined))
        End Function

        Friend Sub SetParaValue(ByVal start As Integer, ByVal [end] As Integer, ByVal key As String, ByVal value As Object)
            For Each m In ParagraphMarks(start, [end])
                Chars(m).Para(key) = value
            Next
            Saved = False
        End Sub

        ' ---- the print-out: the text, then what the document holds beyond it ----

        Public Function Describe() As String
            Dim sb As New StringBuilder()
            Dim text As String = Buffer.ToString()
            Dim paraStart As Integer = 0
            Dim n As Integer = 0
            For i As Integer = 0 To text.Length - 1
                If text(i) <> vbCr Then Continue For
                n += 1
                sb.AppendLine("[" & n & "] " & Visible(text.Substring(paraStart, i - paraStart)))
                If Chars(i).Para.Count > 0 Then sb.AppendLine("    paragraph: " & Values(Chars(i).Para))
                DescribeRuns(sb, paraStart, i)
                paraStart = i + 1
            Next
            DescribeParts(sb)
            If _app.BuiltInCommands.Count > 0 Then sb.AppendLine("built-in commands: " & String.Join(", ", _app.BuiltInCommands))
            Return sb.ToString()
        End Function

        ''' <summary>Runs of characters whose font values were set, with those values.</summary>
        Private Sub DescribeRuns(ByVal sb As StringBuilder, ByVal start As Integer, ByVal [end] As Integer)
            Dim runStart As Integer = start
            For i As Integer = start To [end]
                If i = [end] OrElse Values(Chars(i).Font) <> Values(Chars(runStart).Font) Then
                    If Chars(runStart).Font.Count > 0 AndAlso i > runStart Then
                        sb.AppendLine("    run """ & Visible(Buffer.ToString(runStart, i - runStart)) & """: " & Values(Chars(runStart).Font))
                    End If
                    runStart = i
                End If
            Next
        End Sub

        ''' <summary>Each part of the document beyond its text adds its lines here, in this order.</summary>
        Private Sub DescribeParts(ByVal sb As StringBuilder)
            DescribeSections(sb)
            DescribeFields(sb)
            DescribeTables(sb)
            DescribeShapes(sb)
        End Sub
        Partial Private Sub DescribeSections(ByVal sb As StringBuilder)
        End Sub
        Partial Private Sub DescribeFields(ByVal sb As StringBuilder)
        End Sub
        Partial Private Sub DescribeTables(ByVal sb As StringBuilder)
        End Sub
        Partial Private Sub DescribeShapes(ByVal sb As StringBuilder)
        End Sub
        ' The picture lines of the file form (Shapes.vb).
        Partial Private Sub LoadShapes()
        End Sub
        Partial Private Sub SaveShapes(ByVal parts As String())
        End Sub
        ''' <summary>The file form's table lines (Tables.vb).</summary>
        Partial Private Sub LoadTables()
        End Sub
        Partial Private Sub SaveTables(ByVal parts As String())
        End Sub

        Friend Shared Function Values(ByVal d As Dictionary(Of String, Object)) As String
            Return String.Join(", ", d.OrderBy(Function(p) p.Key, StringComparer.Ordinal).Select(Function(p) p.Key & "=" & Convert.ToString(p.Value, Globalization.CultureInfo.InvariantCulture)))
        End Function

        ''' <summary>Control characters shown as Word's find codes, so the print-out stays on one line.</summary>
        Friend Shared Function Visible(ByVal s As String) As String
            Return s.Replace(vbTab, "^t").Replace(ChrW(11), "^l").Replace(ChrW(12), "^m").Replace(vbCr, "^p")
        End Function
    End Class
End Namespace
