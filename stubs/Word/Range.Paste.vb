' Stand-in for Word's object model (Microsoft.Office.Interop.Word): pasting and paragraph outline levels,
' as far as the paste and outline commands use them.
Namespace Microsoft.Office.Interop.Word
    Partial Public Class Selection
        ''' <summary>Pastes the clipboard's text in place of the selection (line ends become paragraphs);
        ''' the selection ends after it.</summary>
        Public Sub Paste()
            TypeText(System.Windows.Forms.Clipboard.GetText().Replace(vbCrLf, vbCr).Replace(vbLf, vbCr))
        End Sub
    End Class

    Partial Public Class Paragraph
        ''' <summary>The paragraph's outline level (stored on its mark); body text when never set.</summary>
        Public Property OutlineLevel As WdOutlineLevel
            Get
                Return CType(Range.Document.GetParaValue(Range.Start, Range.End, "OutlineLevel", WdOutlineLevel.wdOutlineLevelBodyText), WdOutlineLevel)
            End Get
            Set(ByVal value As WdOutlineLevel)
                Range.Document.SetParaValue(Range.Start, Range.End, "OutlineLevel", value)
            End Set
        End Property
    End Class
End Namespace
