' Stand-in for Word's and Office's enumerations (Microsoft.Office.Interop.Word, Microsoft.Office.Core):
' the ones issue 8's handlers and the files it brings in name, with Word's values.
Namespace Microsoft.Office.Interop.Word
    Public Enum WdStatistic
        wdStatisticWords = 0
        wdStatisticLines = 1
        wdStatisticPages = 2
        wdStatisticCharacters = 3
        wdStatisticParagraphs = 4
    End Enum

    Public Enum WdGoToItem
        wdGoToPage = 1
    End Enum

    Public Enum WdGoToDirection
        wdGoToAbsolute = 1
    End Enum

    Public Enum WdOutlineLevel
        wdOutlineLevel1 = 1
        wdOutlineLevel2 = 2
        wdOutlineLevel3 = 3
        wdOutlineLevel4 = 4
        wdOutlineLevel5 = 5
        wdOutlineLevel6 = 6
        wdOutlineLevel7 = 7
        wdOutlineLevel8 = 8
        wdOutlineLevel9 = 9
        wdOutlineLevelBodyText = 10
    End Enum

    Public Enum WdBuiltinStyle
        wdStyleNormal = -1
        wdStyleHeading1 = -2
        wdStyleHeading2 = -3
        wdStyleHeading3 = -4
    End Enum

    Public Enum WdCharacterWidth
        wdWidthHalfWidth = 6
        wdWidthFullWidth = 7
    End Enum

    Public Enum WdCompatibility
        wdDontULTrailSpace = 15
        wdApplyBreakingRules = 46
    End Enum

    Public Enum WdInlineShapeType
        wdInlineShapePicture = 3
        wdInlineShapeLinkedPicture = 4
    End Enum
End Namespace

Namespace Microsoft.Office.Core
    Public Enum MsoShapeType
        msoAutoShape = 1
        msoGroup = 6
        msoLine = 9
        msoLinkedPicture = 11
        msoPicture = 13
        msoTextBox = 17
    End Enum
End Namespace
