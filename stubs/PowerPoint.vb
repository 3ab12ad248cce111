' Stand-in for Microsoft PowerPoint's object model (Microsoft.Office.Interop.PowerPoint), which the
' add-in reaches as a running application: a plain presentation of slides holding text shapes (the
' title and subtitle placeholders of their layout), with Describe() for the host's print-out.
Imports System.Runtime.InteropServices
Imports System.Text

Namespace Microsoft.Office.Interop.PowerPoint
    <ProgId("PowerPoint.Application")>
    Public Class Application
        Public Property ActivePresentation As Presentation = New Presentation()

        Public Function Describe() As String
            Return ActivePresentation.Describe()
        End Function
    End Class

    Public Class Presentation
        Public ReadOnly Property Slides As New Slides()
        ''' <summary>The design template applied last (the name given).</summary>
        Public Property TemplateName As String = ""

        ''' <summary>
        ''' This only records the name it is given. PowerPoint also applies the design, and it fails
        ''' on a missing file.
        ''' </summary>
        Public Sub ApplyTemplate(ByVal FileName As String)
            TemplateName = FileName
        End Sub

        Public Function Describe() As String
            Dim sb As New StringBuilder()
            sb.AppendLine("presentation: " & Slides.Count & " slides" & If(TemplateName = "", "", ", template " & TemplateName))
            For Each s As Slide In Slides
                sb.AppendLine("slide " & s.SlideIndex & " (layout " & s.Layout & ")")
                For Each sh As Shape In s.Shapes
                    sb.AppendLine("    " & sh.Name & ": " & sh.TextFrame.TextRange.Text.Replace(vbCr, "^p").Replace(ChrW(11), "^l"))
                Next
            Next
            Return sb.ToString()
        End Function
    End Class

    Public Class Slides
        Implements IEnumerable
        Private ReadOnly _items As New List(Of Slide)

        Public ReadOnly Property Count As Integer
            Get
                Return _items.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal Index As Object) As Slide
            Get
                Return _items(CInt(Index) - 1)
            End Get
        End Property

        ''' <summary>A new slide at Index whose layout gives its placeholders: title (1) has a title and
        ''' a subtitle, blank (12) none, the others a title and a body.</summary>
        Public Function Add(ByVal Index As Integer, ByVal Layout As Integer) As Slide
            Dim s As New Slide(Me, Layout)
            ' An Index past Count + 1 or below 1 is clamped here, where PowerPoint raises an
            ' error.
            _items.Insert(Math.Max(0, Math.Min(_items.Count, Index - 1)), s)
            Return s
        End Function

        Friend Function IndexOf(ByVal s As Slide) As Integer
            Return _items.IndexOf(s) + 1
        End Function

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return _items.ToList().GetEnumerator()
        End Function
    End Class

    Public Class Slide
        Private ReadOnly _slides As Slides
        Public ReadOnly Property Layout As Integer
        Public ReadOnly Property Shapes As New Shapes()

        Friend Sub New(ByVal slides As Slides, ByVal layout As Integer)
            _slides = slides
            _Layout = layout
            If layout = 12 Then Return
            Shapes.AddPlaceholder("Title")
            ' Every layout but 1 and 12 gets a body here, though PowerPoint's title-only layout
            ' (11) has none. PowerPoint also numbers its shape names, as in "Title 1".
            Shapes.AddPlaceholder(If(layout = 1, "Subtitle", "Body"))
        End Sub

        Public ReadOnly Property SlideIndex As Integer
            Get
                Return _slides.IndexOf(Me)
            End Get
        End Property
    End Class

    Public Class Shapes
        Implements IEnumerable
        Private ReadOnly _items As New List(Of Shape)

        Public ReadOnly Property Count As Integer
            Get
                Return _items.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal Index As Object) As Shape
            Get
                Return _items(CInt(Index) - 1)
            End Get
        End Property

        Friend Sub AddPlaceholder(ByVal name As String)
            _items.Add(New Shape With {.Name = name})
        End Sub

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return _items.ToList().GetEnumerator()
        End Function
    End Class

    Public Class Shape
        Public Property Name As String
        Public ReadOnly Property TextFrame As New TextFrame()
    End Class

    Public Class TextFrame
        Public ReadOnly Property TextRange As New TextRange()
    End Class

    Public Class TextRange
        Public Property Text As String = ""
    End Class
End Namespace
