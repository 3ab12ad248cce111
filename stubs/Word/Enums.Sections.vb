' Stand-in for Microsoft Word's object model (Microsoft.Office.Interop.Word): the enumerations of
' sections, headers/footers, page numbers, fields, tables, borders, shading, breaks and the window
' that the project's files use, with Word's own values.
Namespace Microsoft.Office.Interop.Word
    Public Enum WdHeaderFooterIndex
        wdHeaderFooterPrimary = 1
        wdHeaderFooterFirstPage = 2
        wdHeaderFooterEvenPages = 3
    End Enum

    Public Enum WdBorderType
        wdBorderTop = -1
        wdBorderLeft = -2
        wdBorderBottom = -3
        wdBorderRight = -4
        wdBorderHorizontal = -5
        wdBorderVertical = -6
        wdBorderDiagonalDown = -7
        wdBorderDiagonalUp = -8
    End Enum

    ''' <summary>
    ''' Only four of Word's line styles are named; other Word values, such as its dashed styles,
    ''' still cast to this type but have no name.
    ''' </summary>
    Public Enum WdLineStyle
        wdLineStyleNone = 0
        wdLineStyleSingle = 1
        wdLineStyleDot = 2
        wdLineStyleDouble = 7
    End Enum

    Public Enum WdLineWidth
        wdLineWidth025pt = 2
        wdLineWidth050pt = 4
        wdLineWidth075pt = 6
        wdLineWidth100pt = 8
        wdLineWidth150pt = 12
        wdLineWidth225pt = 18
    End Enum

    Public Enum WdRowHeightRule
        wdRowHeightAuto = 0
        wdRowHeightAtLeast = 1
        wdRowHeightExactly = 2
    End Enum

    Public Enum WdCellVerticalAlignment
        wdCellAlignVerticalTop = 0
        wdCellAlignVerticalCenter = 1
        wdCellAlignVerticalBottom = 3
    End Enum

    Public Enum WdAutoFitBehavior
        wdAutoFitFixed = 0
        wdAutoFitContent = 1
        wdAutoFitWindow = 2
    End Enum

    Public Enum WdTextureIndex
        wdTextureNone = 0
        wdTextureSolid = 1000
    End Enum

    Public Enum WdSeekView
        wdSeekMainDocument = 0
        wdSeekPrimaryHeader = 1
        wdSeekFirstPageHeader = 2
        wdSeekEvenPagesHeader = 3
        wdSeekPrimaryFooter = 4
        wdSeekFirstPageFooter = 5
        wdSeekEvenPagesFooter = 6
        wdSeekFootnotes = 7
        wdSeekEndnotes = 8
        wdSeekCurrentPageHeader = 9
        wdSeekCurrentPageFooter = 10
    End Enum

    Public Enum WdBreakType
        wdSectionBreakNextPage = 2
        wdSectionBreakContinuous = 3
        wdSectionBreakEvenPage = 4
        wdSectionBreakOddPage = 5
        wdLineBreak = 6
        wdPageBreak = 7
        wdColumnBreak = 8
    End Enum

    Public Enum WdCharacterWidth
        wdWidthHalfWidth = 6
        wdWidthFullWidth = 7
    End Enum

    Public Enum WdSeparatorType
        wdSeparatorHyphen = 0
        wdSeparatorPeriod = 1
        wdSeparatorColon = 2
        wdSeparatorEmDash = 3
        wdSeparatorEnDash = 4
    End Enum

    Public Enum WdPageNumberStyle
        wdPageNumberStyleArabic = 0
        wdPageNumberStyleUppercaseRoman = 1
        wdPageNumberStyleLowercaseRoman = 2
        wdPageNumberStyleUppercaseLetter = 3
        wdPageNumberStyleLowercaseLetter = 4
    End Enum

    ''' <summary>
    ''' Only wdFieldEmpty of Word's many field types; Fields.Add here ignores its Type argument.
    ''' </summary>
    Public Enum WdFieldType
        wdFieldEmpty = -1
    End Enum
End Namespace
