' Stand-in for Excel (Microsoft.Office.Interop.Excel): the enumerations the add-in uses, with Excel's own values.
Namespace Microsoft.Office.Interop.Excel

    Public Enum Constants
        xlAll = -4104
        xlAutomatic = -4105
        xlBoth = 1
        xlCenter = -4108
        xlChecker = 9
        xlCircle = 8
        xlCorner = 2
        xlCrissCross = 16
        xlDistributed = -4117
        xlGeneral = 1
        xlGray16 = 17
        xlGray25 = -4124
        xlGray50 = -4125
        xlGray75 = -4126
        xlJustify = -4130
        xlLeft = -4131
        xlNone = -4142
        xlRight = -4152
        xlSolid = 1
        xlTop = -4160
        xlBottom = -4107
    End Enum

    Public Enum XlConstants
        xlAutomatic = -4105
        xlCenter = -4108
        xlDistributed = -4117
        xlGeneral = 1
        xlJustify = -4130
        xlLeft = -4131
        xlNone = -4142
        xlRight = -4152
        xlSolid = 1
        xlTop = -4160
        xlBottom = -4107
    End Enum

    Public Enum XlReferenceStyle
        xlA1 = 1
        xlR1C1 = -4150
    End Enum

    Public Enum XlLineStyle
        xlContinuous = 1
        xlDash = -4115
        xlDashDot = 4
        xlDashDotDot = 5
        xlDot = -4118
        xlDouble = -4119
        xlSlantDashDot = 13
        xlLineStyleNone = -4142
    End Enum

    Public Enum XlBorderWeight
        xlHairline = 1
        xlMedium = -4138
        xlThick = 4
        xlThin = 2
    End Enum

    Public Enum XlBordersIndex
        xlDiagonalDown = 5
        xlDiagonalUp = 6
        xlEdgeLeft = 7
        xlEdgeTop = 8
        xlEdgeBottom = 9
        xlEdgeRight = 10
        xlInsideVertical = 11
        xlInsideHorizontal = 12
    End Enum

    Public Enum XlSheetVisibility
        xlSheetVisible = -1
        xlSheetHidden = 0
        xlSheetVeryHidden = 2
    End Enum

    Public Enum XlSheetType
        xlChart = -4109
        xlDialogSheet = -4116
        xlExcel4IntlMacroSheet = 4
        xlExcel4MacroSheet = 3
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
        xlCalculationSemiautomatic = 2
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
        xlThemeColorDark1 = 1
        xlThemeColorLight1 = 2
        xlThemeColorDark2 = 3
        xlThemeColorLight2 = 4
        xlThemeColorAccent1 = 5
        xlThemeColorAccent2 = 6
        xlThemeColorAccent3 = 7
        xlThemeColorAccent4 = 8
        xlThemeColorAccent5 = 9
        xlThemeColorAccent6 = 10
        xlThemeColorHyperlink = 11
        xlThemeColorFollowedHyperlink = 12
    End Enum

    Public Enum XlWindowState
        xlMaximized = -4137
        xlMinimized = -4140
        xlNormal = -4143
    End Enum

    Public Enum XlWindowView
        xlNormalView = 1
        xlPageBreakPreview = 2
        xlPageLayoutView = 3
    End Enum

    Public Enum XlFormatConditionOperator
        xlBetween = 1
        xlNotBetween = 2
        xlEqual = 3
        xlNotEqual = 4
        xlGreater = 5
        xlLess = 6
        xlGreaterEqual = 7
        xlLessEqual = 8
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
        xlHtml = 44
        xlOpenXMLWorkbook = 51
        xlOpenXMLWorkbookMacroEnabled = 52
        xlOpenXMLTemplate = 54
        xlTextWindows = 20
        xlUnicodeText = 42
        xlWorkbookDefault = 51
        xlWorkbookNormal = -4143
    End Enum

    Public Enum XlDVType
        xlValidateInputOnly = 0
        xlValidateWholeNumber = 1
        xlValidateDecimal = 2
        xlValidateList = 3
        xlValidateDate = 4
        xlValidateTime = 5
        xlValidateTextLength = 6
        xlValidateCustom = 7
    End Enum

    Public Enum XlDVAlertStyle
        xlValidAlertStop = 1
        xlValidAlertWarning = 2
        xlValidAlertInformation = 3
    End Enum

    Public Enum XlAutoFilterOperator
        xlAnd = 1
        xlOr = 2
        xlTop10Items = 3
        xlBottom10Items = 4
        xlTop10Percent = 5
        xlBottom10Percent = 6
        xlFilterValues = 7
        xlFilterCellColor = 8
        xlFilterFontColor = 9
        xlFilterIcon = 10
        xlFilterDynamic = 11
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
        xlCellTypeAllFormatConditions = -4172
        xlCellTypeAllValidation = -4174
        xlCellTypeBlanks = 4
        xlCellTypeComments = -4144
        xlCellTypeConstants = 2
        xlCellTypeFormulas = -4123
        xlCellTypeLastCell = 11
        xlCellTypeSameFormatConditions = -4173
        xlCellTypeSameValidation = -4175
        xlCellTypeVisible = 12
    End Enum

    Public Enum XlSpecialCellsValue
        xlNumbers = 1
        xlTextValues = 2
        xlLogical = 4
        xlErrors = 16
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
        xlUnderlineStyleDoubleAccounting = 5
        xlUnderlineStyleNone = -4142
        xlUnderlineStyleSingle = 2
        xlUnderlineStyleSingleAccounting = 4
    End Enum

    Public Enum XlSaveAsAccessMode
        xlExclusive = 3
        xlNoChange = 1
        xlShared = 2
    End Enum

    Public Enum XlMousePointer
        xlDefault = -4143
        xlIBeam = 3
        xlNorthwestArrow = 1
        xlWait = 2
    End Enum

    Public Enum XlDirection
        xlDown = -4121
        xlToLeft = -4159
        xlToRight = -4161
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
        xlPrinter = 2
    End Enum

    Public Enum XlCopyPictureFormat
        xlBitmap = 2
        xlPicture = -4147
    End Enum

    Public Enum XlAutoFillType
        xlFillDefault = 0
        xlFillCopy = 1
        xlFillSeries = 2
        xlFillFormats = 3
        xlFillValues = 4
    End Enum

    Public Enum XlFileAccess
        xlReadOnly = 3
        xlReadWrite = 2
    End Enum

    Public Enum XlFixedFormatType
        xlTypePDF = 0
        xlTypeXPS = 1
    End Enum

    Public Enum XlFixedFormatQuality
        xlQualityStandard = 0
        xlQualityMinimum = 1
    End Enum

    Public Enum XlPageBreak
        xlPageBreakAutomatic = -4105
        xlPageBreakManual = -4135
        xlPageBreakNone = -4142
    End Enum

    Public Enum XlSortOrder
        xlAscending = 1
        xlDescending = 2
    End Enum

    Public Enum XlSortOn
        xlSortOnValues = 0
        xlSortOnCellColor = 1
        xlSortOnFontColor = 2
        xlSortOnIcon = 3
    End Enum

    Public Enum XlSortDataOption
        xlSortNormal = 0
        xlSortTextAsNumbers = 1
    End Enum

    Public Enum XlSortOrientation
        xlSortColumns = 1
        xlSortRows = 2
    End Enum

    Public Enum XlBuiltInDialog
        xlDialogPrinterSetup = 9
        xlDialogPatterns = 84
        xlDialogFontProperties = 381
    End Enum

    Public Enum XlPaperSize
        xlPaperLetter = 1
        xlPaperA3 = 8
        xlPaperA4 = 9
        xlPaperA5 = 11
        xlPaperB4 = 12
        xlPaperB5 = 13
    End Enum

    Public Enum XlCutCopyMode
        xlCopy = 1
        xlCut = 2
    End Enum

    Public Enum XlWBATemplate
        xlWBATChart = -4109
        xlWBATWorksheet = -4167
    End Enum

    Public Enum XlHyperlinkType
        xlHyperlinkTypeRange = 0
        xlHyperlinkTypeShape = 1
        xlHyperlinkTypeInlineRange = 2
    End Enum

    Public Enum XlRangeValueDataType
        xlRangeValueDefault = 10
        xlRangeValueXMLSpreadsheet = 11
        xlRangeValueMSPersistXML = 12
    End Enum

    Public Enum XlCVError
        xlErrDiv0 = 2007
        xlErrNA = 2042
        xlErrName = 2029
        xlErrNull = 2000
        xlErrNum = 2036
        xlErrRef = 2023
        xlErrValue = 2015
    End Enum

    Public Enum XlPattern
        xlPatternAutomatic = -4105
        xlPatternNone = -4142
        xlPatternSolid = 1
    End Enum

    Public Enum XlEnableSelection
        xlNoRestrictions = 0
        xlUnlockedCells = 1
        xlNoSelection = -4142
    End Enum
End Namespace
