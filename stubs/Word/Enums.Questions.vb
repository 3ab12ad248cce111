' Stand-in for Microsoft Word's object model (Microsoft.Office.Interop.Word): the enumerations of
' the question, picture and chart commands, with Word's own values.
Namespace Microsoft.Office.Interop.Word
    Partial Public Module WdConstants
        ''' <summary>Count for "as far as the document goes" (wdForward / wdBackward = -wdForward).</summary>
        Public Const wdForward As Integer = 1073741823
        Public Const wdBackward As Integer = -1073741823
    End Module

    Public Enum WdCompatibility
        wdDontULTrailSpace = 15
        wdApplyBreakingRules = 46
    End Enum
End Namespace
