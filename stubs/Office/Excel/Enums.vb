' Stand-in for Excel (Microsoft.Office.Interop.Excel): the enumerations the add-in uses, with Excel's own values.
Namespace Microsoft.Office.Interop.Excel

    Public Enum Constants
        xlAutomatic = -4105
        xlCenter = -4108
        xlLeft = -4131
        xlNone = -4142
        xlRight = -4152
    End Enum

    Public Enum XlConstants
        xlAutomatic = -4105
        xlCenter = -4108
        xlLeft = -4131
        xlNone = -4142
        xlRight = -4152
    End Enum

    Public Enum XlReferenceStyle
        xlA1 = 1
        xlR1C1 = -4150
    End Enum

    Public Enum XlReferenceType
        xlAbsolute = 1
        xlAbsRowRelColumn = 2
        xlRelRowAbsColumn = 3
        xlRelative = 4
    End Enum

    Public Enum XlLineStyle
        xlContinuous = 1
        xlDash = -4115
        xlDashDot = 4
        xlDashDotDot = 5
        xlDot = -4118
        xlDouble = -4119
    End Enum

    Public Enum XlBorderWeight
        xlHairline = 1
        xlMedium = -4138
        xlThick = 4
        xlThin = 2
    End Enum

    Public Enum XlBordersIndex
        xlEdgeLeft = 7
        xlEdgeTop = 8
        xlEdgeBottom = 9
        xlEdgeRight = 10
        xlInsideHorizontal = 12
    End Enum

    Public Enum XlSheetVisibility
        xlSheetVisible = -1
        xlSheetHidden = 0
        xlSheetVeryHidden = 2
    End Enum

    Public Enum XlSheetType
        xlWorksheet = -4167
    End Enum

    Public Enum XlPasteType
        xlPasteAll = -4104
        xlPasteAllUsingSourceTheme = 13
        xlPasteAllMergingConditionalFormats = 14
        xlPasteAllExceptBorders = 7
        xlPasteFormats = -4122
        xlPasteFormulas = -4123
        xlPasteComments = -4144
        xlPasteValues = -4163
        xlPasteColumnWidths = 8
        xlPasteValidation = 6
        xlPasteFormulasAndNumberFormats = 11
        xlPasteValuesAndNumberFormats = 12
    End Enum

    Public Enum XlPasteSpecialOperation
        xlPasteSpecialOperationAdd = 2
        xlPasteSpecialOperationDivide = 5
        xlPasteSpecialOperationMultiply = 4
        xlPasteSpecialOperationNone = -4142
        xlPasteSpecialOperationSubtract = 3
    End Enum

    Public Enum XlCalculation
        xlCalculationAutomatic = -4105
        xlCalculationManual = -4135
    End Enum

    Public Enum XlLookAt
        xlPart = 2
        xlWhole = 1
    End Enum

    Public Enum XlFindLookIn
        xlFormulas = -4123
        xlComments = -4144
        xlValues = -4163
    End Enum

    Public Enum XlSearchDirection
        xlNext = 1
        xlPrevious = 2
    End Enum

    Public Enum XlSearchOrder
        xlByColumns = 2
        xlByRows = 1
    End Enum

    Public Enum XlThemeColor
        xlThemeColorLight2 = 4
        xlThemeColorAccent1 = 5
        xlThemeColorAccent4 = 8
        xlThemeColorAccent5 = 9
        xlThemeColorAccent6 = 10
    End Enum

    Public Enum XlWindowState
        xlMaximized = -4137
        xlMinimized = -4140
    End Enum

    Public Enum XlWindowView
        xlNormalView = 1
        xlPageBreakPreview = 2
    End Enum

    Public Enum XlFormatConditionOperator
        xlBetween = 1
        xlEqual = 3
    End Enum

    Public Enum XlFormatConditionType
        xlCellValue = 1
        xlExpression = 2
    End Enum

    Public Enum XlFileFormat
        xlCSV = 6
        xlCSVUTF8 = 62
        xlCurrentPlatformText = -4158
        xlExcel8 = 56
        xlOpenXMLWorkbook = 51
        xlOpenXMLWorkbookMacroEnabled = 52
        xlOpenXMLTemplate = 54
        xlTextWindows = 20
        xlUnicodeText = 42
        xlWorkbookNormal = -4143
    End Enum

    Public Enum XlDVType
        xlValidateList = 3
    End Enum

    Public Enum XlAutoFilterOperator
        xlAnd = 1
        xlOr = 2
        xlFilterValues = 7
    End Enum

    Public Enum XlColorIndex
        xlColorIndexAutomatic = -4105
        xlColorIndexNone = -4142
    End Enum

    Public Enum XlPlacement
        xlMoveAndSize = 1
        xlMove = 2
        xlFreeFloating = 3
    End Enum

    Public Enum XlCellType
        xlCellTypeAllValidation = -4174
        xlCellTypeBlanks = 4
        xlCellTypeComments = -4144
        xlCellTypeConstants = 2
        xlCellTypeFormulas = -4123
        xlCellTypeLastCell = 11
        xlCellTypeSameValidation = -4175
        xlCellTypeVisible = 12
    End Enum

    Public Enum XlSpecialCellsValue
        xlNumbers = 1
        xlTextValues = 2
    End Enum

    Public Enum XlYesNoGuess
        xlGuess = 0
        xlYes = 1
        xlNo = 2
    End Enum

    Public Enum XlHAlign
        xlHAlignCenter = -4108
        xlHAlignCenterAcrossSelection = 7
        xlHAlignDistributed = -4117
        xlHAlignFill = 5
        xlHAlignGeneral = 1
        xlHAlignJustify = -4130
        xlHAlignLeft = -4131
        xlHAlignRight = -4152
    End Enum

    Public Enum XlVAlign
        xlVAlignBottom = -4107
        xlVAlignCenter = -4108
        xlVAlignDistributed = -4117
        xlVAlignJustify = -4130
        xlVAlignTop = -4160
    End Enum

    Public Enum XlUnderlineStyle
        xlUnderlineStyleDouble = -4119
        xlUnderlineStyleSingle = 2
    End Enum

    Public Enum XlSaveAsAccessMode
        xlNoChange = 1
    End Enum

    Public Enum XlMousePointer
        xlDefault = -4143
        xlWait = 2
    End Enum

    Public Enum XlDirection
        xlDown = -4121
        xlToLeft = -4159
        xlUp = -4162
    End Enum

    Public Enum XlInsertShiftDirection
        xlShiftDown = -4121
        xlShiftToRight = -4161
    End Enum

    Public Enum XlDeleteShiftDirection
        xlShiftToLeft = -4159
        xlShiftUp = -4162
    End Enum

    Public Enum XlPageOrientation
        xlPortrait = 1
        xlLandscape = 2
    End Enum

    Public Enum XlOrder
        xlDownThenOver = 1
        xlOverThenDown = 2
    End Enum

    Public Enum XlPictureAppearance
        xlScreen = 1
    End Enum

    Public Enum XlCopyPictureFormat
        xlBitmap = 2
    End Enum

    Public Enum XlAutoFillType
        xlFillDefault = 0
    End Enum

    Public Enum XlFileAccess
        xlReadOnly = 3
    End Enum

    Public Enum XlFixedFormatType
        xlTypePDF = 0
    End Enum

    Public Enum XlPageBreak
        xlPageBreakAutomatic = -4105
        xlPageBreakManual = -4135
    End Enum

    Public Enum XlSortOrder
        xlAscending = 1
        xlDescending = 2
    End Enum

    Public Enum XlBuiltInDialog
        xlDialogPrinterSetup = 9
        xlDialogPatterns = 84
    End Enum

    Public Enum XlPaperSize
        xlPaperLetter = 1
        xlPaperA3 = 8
        xlPaperA4 = 9
    End Enum

    Public Enum XlCutCopyMode
        xlCopy = 1
        xlCut = 2
    End Enum

    Public Enum XlHyperlinkType
        xlHyperlinkTypeRange = 0
    End Enum

    Public Enum XlRangeValueDataType
        xlRangeValueXMLSpreadsheet = 11
    End Enum

    Public Enum XlCVError
        xlErrDiv0 = 2007
        xlErrNA = 2042
        xlErrName = 2029
        xlErrNum = 2036
        xlErrRef = 2023
        xlErrValue = 2015
    End Enum
End Namespace
