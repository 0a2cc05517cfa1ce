' Stand-in for Word's interop library (Microsoft.Office.Interop.Word): the enums the add-in names, real values.
Namespace Microsoft.Office.Interop.Word
    Public Enum WdUnits
        wdCharacter = 1
        wdWord = 2
        wdSentence = 3
        wdParagraph = 4
        wdLine = 5
        wdStory = 6
    End Enum

    Public Enum WdMovementType
        wdMove = 0
        wdExtend = 1
    End Enum

    Public Enum WdColor
        wdColorAutomatic = -16777216
        wdColorBlack = 0
        wdColorRed = 255
    End Enum

    Public Enum WdColorIndex
        wdAuto = 0
        wdNoHighlight = 0
        wdYellow = 7
        wdRed = 6
    End Enum

    Public Enum WdLineStyle
        wdLineStyleNone = 0
        wdLineStyleSingle = 1
    End Enum

    Public Enum WdParagraphAlignment
        wdAlignParagraphLeft = 0
        wdAlignParagraphCenter = 1
        wdAlignParagraphRight = 2
        wdAlignParagraphJustify = 3
    End Enum

    Public Enum WdDefaultTableBehavior
        wdWord8TableBehavior = 0
        wdWord9TableBehavior = 1
    End Enum

    Public Enum WdAutoFitBehavior
        wdAutoFitFixed = 0
        wdAutoFitContent = 1
        wdAutoFitWindow = 2
    End Enum

    Public Enum WdCellVerticalAlignment
        wdCellAlignVerticalTop = 0
        wdCellAlignVerticalCenter = 1
        wdCellAlignVerticalBottom = 3
    End Enum

    Public Enum WdSaveFormat
        wdFormatDocument = 0
        wdFormatText = 2
        wdFormatHTML = 8
        wdFormatXMLDocument = 12
        wdFormatDocumentDefault = 16
        wdFormatPDF = 17
    End Enum

    Public Enum WdExportFormat
        wdExportFormatPDF = 17
        wdExportFormatXPS = 18
    End Enum

    Public Enum WdPrintOutRange
        wdPrintAllDocument = 0
        wdPrintSelection = 1
        wdPrintCurrentPage = 2
        wdPrintFromTo = 3
        wdPrintRangeOfPages = 4
    End Enum

    Public Enum WdAlertLevel
        wdAlertsAll = -1
        wdAlertsMessageBox = -2
        wdAlertsNone = 0
    End Enum

    Public Enum WdInformation
        wdHorizontalPositionRelativeToPage = 5
        wdVerticalPositionRelativeToPage = 6
    End Enum

    Public Enum WdWrapType
        wdWrapSquare = 0
        wdWrapTight = 1
        wdWrapThrough = 2
        wdWrapNone = 3
        wdWrapTopBottom = 4
        wdWrapBehind = 5
        wdWrapInline = 7
    End Enum

    Public Enum WdWordDialog
        wdDialogFilePrintSetup = 97
    End Enum
End Namespace
