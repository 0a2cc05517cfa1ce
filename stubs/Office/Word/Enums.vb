' Stand-in for Word's interop library (Microsoft.Office.Interop.Word): the enums the add-in names, real values.
Namespace Microsoft.Office.Interop.Word
    Public Enum WdUnits
        wdCharacter = 1
        wdLine = 5
        wdStory = 6
    End Enum

    Public Enum WdMovementType
        wdExtend = 1
    End Enum

    Public Enum WdColor
        wdColorAutomatic = -16777216
        wdColorRed = 255
    End Enum

    Public Enum WdColorIndex
        wdRed = 6
    End Enum

    Public Enum WdLineStyle
        wdLineStyleNone = 0
        wdLineStyleSingle = 1
    End Enum

    Public Enum WdParagraphAlignment
        wdAlignParagraphCenter = 1
        wdAlignParagraphRight = 2
    End Enum

    Public Enum WdDefaultTableBehavior
        wdWord9TableBehavior = 1
    End Enum

    Public Enum WdAutoFitBehavior
        wdAutoFitFixed = 0
    End Enum

    Public Enum WdCellVerticalAlignment
        wdCellAlignVerticalCenter = 1
    End Enum

    Public Enum WdSaveFormat
        wdFormatHTML = 8
    End Enum

    Public Enum WdExportFormat
        wdExportFormatPDF = 17
    End Enum

    Public Enum WdPrintOutRange
        wdPrintRangeOfPages = 4
    End Enum

    Public Enum WdSaveOptions
        wdDoNotSaveChanges = 0
    End Enum

    Public Enum WdAlertLevel
        wdAlertsAll = -1
        wdAlertsNone = 0
    End Enum

    Public Enum WdInformation
        wdHorizontalPositionRelativeToPage = 5
        wdVerticalPositionRelativeToPage = 6
    End Enum

    Public Enum WdWrapType
        wdWrapNone = 3
    End Enum

    Public Enum WdFindWrap
        wdFindStop = 0
    End Enum

    Public Enum WdWordDialog
        wdDialogFilePrintSetup = 97
    End Enum
End Namespace
