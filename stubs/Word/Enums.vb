' Stand-in for Microsoft Word's object model (Microsoft.Office.Interop.Word): the enumerations the
' project's files use, with Word's own values.
Namespace Microsoft.Office.Interop.Word
    ''' <summary>
    ''' A module here, not an enumeration as in Word's interop, so wdUndefined is a plain Integer
    ''' that this namespace names without the WdConstants prefix.
    ''' </summary>
    Public Module WdConstants
        ''' <summary>What Word gives for a value that differs over a range.</summary>
        Public Const wdUndefined As Integer = 9999999
    End Module

    Public Enum WdSelectionType
        wdNoSelection = 0
        wdSelectionIP = 1
        wdSelectionNormal = 2
        wdSelectionFrame = 3
        wdSelectionColumn = 4
        wdSelectionRow = 5
        wdSelectionBlock = 6
        wdSelectionInlineShape = 7
        wdSelectionShape = 8
    End Enum

    Public Enum WdCollapseDirection
        wdCollapseEnd = 0
        wdCollapseStart = 1
    End Enum

    Public Enum WdFindWrap
        wdFindStop = 0
        wdFindContinue = 1
        wdFindAsk = 2
    End Enum

    Public Enum WdReplace
        wdReplaceNone = 0
        wdReplaceOne = 1
        wdReplaceAll = 2
    End Enum

    Public Enum WdUnits
        wdCharacter = 1
        wdWord = 2
        wdSentence = 3
        wdParagraph = 4
        wdLine = 5
        wdStory = 6
        wdScreen = 7
        wdSection = 8
        wdColumn = 9
        wdRow = 10
        wdWindow = 11
        wdCell = 12
        wdCharacterFormatting = 13
        wdParagraphFormatting = 14
        wdTable = 15
    End Enum

    Public Enum WdMovementType
        wdMove = 0
        wdExtend = 1
    End Enum

    Public Enum WdParagraphAlignment
        wdAlignParagraphLeft = 0
        wdAlignParagraphCenter = 1
        wdAlignParagraphRight = 2
        wdAlignParagraphJustify = 3
        wdAlignParagraphDistribute = 4
    End Enum

    Public Enum WdLineSpacing
        wdLineSpaceSingle = 0
        wdLineSpace1pt5 = 1
        wdLineSpaceDouble = 2
        wdLineSpaceAtLeast = 3
        wdLineSpaceExactly = 4
        wdLineSpaceMultiple = 5
    End Enum

    Public Enum WdUnderline
        wdUnderlineNone = 0
        wdUnderlineSingle = 1
        wdUnderlineWords = 2
        wdUnderlineDouble = 3
    End Enum

    Public Enum WdColorIndex
        wdAuto = 0
        wdBlack = 1
        wdBlue = 2
        wdTurquoise = 3
        wdBrightGreen = 4
        wdPink = 5
        wdRed = 6
        wdYellow = 7
        wdWhite = 8
        wdNoHighlight = 0
    End Enum

    Public Enum WdColor
        wdColorAutomatic = -16777216
        wdColorBlack = 0
        wdColorWhite = 16777215
        wdColorRed = 255
        wdColorBlue = 16711680
    End Enum

    ''' <summary>
    ''' Only four of Word's formats; SaveAs2 here writes PDF for wdFormatPDF and the plain-text form
    ''' for any other.
    ''' </summary>
    Public Enum WdSaveFormat
        wdFormatDocument = 0
        wdFormatText = 2
        wdFormatDocumentDefault = 16
        wdFormatPDF = 17
    End Enum

    Public Enum WdExportFormat
        wdExportFormatPDF = 17
        wdExportFormatXPS = 18
    End Enum

    Public Enum WdSaveOptions
        wdDoNotSaveChanges = 0
        wdPromptToSaveChanges = -2
        wdSaveChanges = -1
    End Enum
End Namespace
