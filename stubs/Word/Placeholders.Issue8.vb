' Stand-in for Word's object model (Microsoft.Office.Interop.Word): PLACEHOLDERS only, so that Ribbon1.11
' and Ribbon1.22 (brought into issue 8's build for its handlers) compile. Their real members belong to
' issues 3 and 4, which write them; the integrator deletes this file at merge.
Namespace Microsoft.Office.Interop.Word
    Partial Public Class Range
        Public ReadOnly Property Fields As Fields ' PLACEHOLDER for issue 3
            Get
                Throw New NotImplementedException("placeholder for issue 3")
            End Get
        End Property
        Public ReadOnly Property ListFormat As ListFormat ' PLACEHOLDER for issue 3
            Get
                Throw New NotImplementedException("placeholder for issue 3")
            End Get
        End Property
        Public Property CharacterWidth As WdCharacterWidth ' PLACEHOLDER for issue 3
            Get
                Throw New NotImplementedException("placeholder for issue 3")
            End Get
            Set(ByVal value As WdCharacterWidth)
                Throw New NotImplementedException("placeholder for issue 3")
            End Set
        End Property
    End Class

    Partial Public Class Selection
        Public Function MoveLeft(Optional ByVal Unit As Object = Nothing, Optional ByVal Count As Object = Nothing, Optional ByVal Extend As Object = Nothing) As Integer ' PLACEHOLDER for issue 4
            Throw New NotImplementedException("placeholder for issue 4")
        End Function
        Public Function MoveRight(Optional ByVal Unit As Object = Nothing, Optional ByVal Count As Object = Nothing, Optional ByVal Extend As Object = Nothing) As Integer ' PLACEHOLDER for issue 4
            Throw New NotImplementedException("placeholder for issue 4")
        End Function
        Public Function NextField() As Field ' PLACEHOLDER for issue 3
            Throw New NotImplementedException("placeholder for issue 3")
        End Function
    End Class

    Partial Public Class Fields ' PLACEHOLDER for issue 3
        Public Function Add(ByVal Range As Range, Optional ByVal Type As Object = Nothing, Optional ByVal Text As Object = Nothing, Optional ByVal PreserveFormatting As Object = Nothing) As Field
            Throw New NotImplementedException("placeholder for issue 3")
        End Function
        Public Function Update() As Integer
            Throw New NotImplementedException("placeholder for issue 3")
        End Function
        Public Sub Unlink()
            Throw New NotImplementedException("placeholder for issue 3")
        End Sub
    End Class

    Partial Public Class Field ' PLACEHOLDER for issue 3
        Public ReadOnly Property Code As Range
            Get
                Throw New NotImplementedException("placeholder for issue 3")
            End Get
        End Property
        Public Function Update() As Boolean
            Throw New NotImplementedException("placeholder for issue 3")
        End Function
        Public Sub [Select]()
            Throw New NotImplementedException("placeholder for issue 3")
        End Sub
    End Class

    Partial Public Class ListFormat ' PLACEHOLDER for issue 3
        Public Sub ConvertNumbersToText(Optional ByVal NumberType As Object = Nothing)
            Throw New NotImplementedException("placeholder for issue 3")
        End Sub
    End Class

    Partial Public Class Document
        Public Property Compatibility(ByVal Type As WdCompatibility) As Boolean ' PLACEHOLDER for issue 4
            Get
                Throw New NotImplementedException("placeholder for issue 4")
            End Get
            Set(ByVal value As Boolean)
                Throw New NotImplementedException("placeholder for issue 4")
            End Set
        End Property
    End Class
    Partial Public Class Rows
        Public Property WrapAroundText As Integer ' PLACEHOLDER for issue 3
            Get
                Throw New NotImplementedException("placeholder for issue 3")
            End Get
            Set(ByVal value As Integer)
                Throw New NotImplementedException("placeholder for issue 3")
            End Set
        End Property
    End Class
End Namespace
