' Stand-in for Word's and Office's enumerations (Microsoft.Office.Interop.Word, Microsoft.Office.Core):
' the ones the picture, outline and shape commands name, with Word's values.
Namespace Microsoft.Office.Interop.Word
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
