' Holds shared export state as public module fields, a check that a host-supplied path exists, and
' the record types describing shapes for an export. Any caller can read or overwrite the export
' path, run time, row count, active workbook and sheet, and the ShapeSpecs array. Each ShapeSpec
' nests arrays of NamePair, TextBoxSpec and LinkInfo, so one entry can carry several names, text
' boxes and links.
Namespace ExcelExport
Partial Module ExcelExportHelper

    Public ExportPath As String
    Public LastRunTime As Date
    Public RowCount As Integer
    Public ActiveWorkbook As Microsoft.Office.Interop.Excel.Workbook
    Public ActiveSheet As Microsoft.Office.Interop.Excel.Worksheet
    Public ShapeSpecs As ShapeSpec()

    ''' <summary>
    ''' Asks the host for a path and returns True only when My.Computer.FileSystem finds a file
    ''' there; otherwise returns False.
    ''' </summary>
    Public Function ValidateEnvironment() As Boolean
        Dim e As String
        e = ExcelHost.ExcelHost.txGT7MPZ0n2("")
        If Right(e, 1) <> "" Then
            e = e & ""
        End If
        If My.Computer.FileSystem.FileExists(e & "") Then
            Return True
        End If
        Return False
    End Function

    Public Structure TextBoxSpec
        Public Text As String
        Public Style As Integer
        Public Left As Single
        Public Top As Single
    End Structure

    Public Structure NamePair
        Public Name As String
        Public Address As String
    End Structure

    Public Structure LinkInfo
        Public Target As String
        Public SubAddress As String
        Public ScreenTip As String
        Public TextToDisplay As String
    End Structure

    Public Structure ShapeSpec
        Public ShapeType As a9ChYxzHMw1QY2RB50
        Public Name As String
        Public AlternativeText As String
        Public Visible As Boolean
        Public Label As String
        Public Formula As String
        Public Tag As Object
        Public NamePairs As NamePair()
        Public TextBoxes As TextBoxSpec()
        Public Links As LinkInfo()
        Public Title As String
        Public Comment As String
        Public Headers As String()
        Public Footers As String()
        Public Keywords As String()
        Public Categories As String()
    End Structure
End Module
End Namespace
