Imports Microsoft.Office.Interop.Excel

Namespace ExcelAutomation
Partial Module ExcelHelper
    ''' <summary>
    ''' Public fields of a Module are shared across the whole program, so any code that sets one
    ''' changes it for every later reader.
    ''' </summary>
    Public _reportTitle As String = ""
    Public _reportDate As Date
    Public _rowCount As Integer
    Public _activeWorkbook As Workbook
    Public _activeSheet As Worksheet
    ''' <summary>
    ''' Stays Nothing until dimensioned, like every array field inside SheetExportRecord; copying a
    ''' record copies the array references, so the copies share the same arrays.
    ''' </summary>
    Public _sheetRecords() As SheetExportRecord
    '-------------------自定义类型定义-----------------
    Public Structure ShapeBounds
        Public ShapeName As String
        Public ShapeIndex As Integer
        Public ShapeLeft As Single
        Public ShapeTop As Single
    End Structure

    Public Structure FilterCriteria
        Public FilterField As String
        Public FilterValue As String
    End Structure

    Public Structure ColumnDefinition
        Public ColumnName As String
        Public ColumnFormat As String
        Public ColumnAlias As String
        Public ColumnHeader As String
    End Structure

    Public Structure SheetExportRecord
        Public RangeFormat As RangeFormatOption
        Public SheetName As String
        Public FilePath As String
        Public IsVisible As Boolean
        Public TitleText As String
        Public FooterText As String
        Public Payload As Object
        Public FilterCriteriaList() As FilterCriteria

        Public ShapeBoundsList() As ShapeBounds

        Public ColumnDefinitionList() As ColumnDefinition
        Public SheetPassword As String
        Public OutputFolder As String
        Public HeaderLabels() As String
        Public FooterLabels() As String
        Public ColumnNames() As String
        Public ColumnAliases() As String
    End Structure
    '//-------------------自定义类型定义-----------------
    Public Function ValidateWorkbook() As Boolean
        ' Returns True only when the current session location equals the configured folder plus a
        ' fixed suffix, compared as whole strings with =.
        Dim folder As String

        folder = CStr(SettingsTools.AppSettings.ReadSetting("<unreadable-1>"))

        ' Adds the separator only when it is missing, so a setting that already ends with it is
        ' not doubled before the suffix is appended.
        If Right(folder, 1) <> "<unreadable-2>" Then
            folder = folder & "<unreadable-2>"
        End If

        If ExcelApplicationHost.Current.Session.Location = folder & "<unreadable-3>" Then
            ValidateWorkbook = True
        Else
            ValidateWorkbook = False
        End If
    End Function
End Module
End Namespace
