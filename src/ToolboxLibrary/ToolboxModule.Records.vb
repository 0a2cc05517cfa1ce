Imports ToolboxLibrary.ToolboxModule
Imports Newtonsoft.Json.Linq
Namespace ToolboxLibrary
Module ToolboxModule
    Public OsVersion As String = ""
    Public StartTime As Date
    Public RowCount As Integer

    Public ActiveWorkbook As Microsoft.Office.Interop.Excel.Workbook 'excel对象
    Public ActiveWorksheet As Microsoft.Office.Interop.Excel.Worksheet 'excel Worksheet

    Public Records() As SheetExportRecord

    Public Enum ContentKind
        ''' <summary>
        ''' 窗体
        ''' </summary>
        Form = 0
        ''' <summary>
        ''' 函数定义
        ''' </summary>
        FunctionDef = 1
        ''' <summary>
        ''' 模块
        ''' </summary>
        CodeModule = 2
        ''' <summary>
        ''' 工具代码
        ''' </summary>
        ToolCode = 3
        ''' <summary>
        ''' 示例工作簿
        ''' </summary>
        SampleWorkbook = 4
        ''' <summary>
        ''' 插件
        ''' </summary>
        Plugin = 5
    End Enum

    Public Structure SheetExportRecord
        ''' <summary>
        ''' 类型：窗体，函数定义，模块，工具代码，示例工作簿，插件
        ''' </summary>
        Dim Kind As ContentKind

        Dim SheetName As String

        Dim Description As String

        Dim IsVisible As Boolean

        Dim Title As String

        Dim Comment As String

        ''' <summary>
        ''' 剪切板
        ''' </summary>
        Dim ClipboardData As System.Windows.Forms.DataObject

        Dim Names() As NameValue

        Dim Shapes() As TextShapeBounds

        Dim Hyperlinks() As LinkInfo

        Dim Footer As String

        Dim Header As String

        Dim Labels() As String

        Dim Notes() As String

        Dim Columns() As String

        Dim Rows() As String
    End Structure

    Public Structure NameValue
        Dim Key As String
        Dim Value As String
    End Structure

    Public Structure TextShapeBounds
        Dim Text As String
        Dim Index As Integer
        Dim Left As Single
        Dim Top As Single
    End Structure

    Public Structure LinkInfo
        Dim Address As String
        Dim DisplayText As String
        Dim Url As String
        Dim SubAddress As String
    End Structure

End Module
End Namespace
