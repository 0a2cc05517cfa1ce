Imports Excel = Microsoft.Office.Interop.Excel

Namespace EXCEL必备工具箱
    ' The controls the layout creates and no piece declares, the names the code gives some
    ' of them, the run's sheets and rows, and the helpers it calls.
    Partial Public Class ExtractRowsForm

        Friend WithEvents Frame1 As GroupBox
        Friend WithEvents LinkLabel3 As LinkLabel
        Friend WithEvents Czml As CheckBox
        Friend WithEvents cWJJ As CheckBox
        Friend WithEvents Label5 As Label
        Friend WithEvents Option2 As RadioButton
        Friend WithEvents ComboBox1 As ComboBox
        Friend WithEvents Label1 As Label
        Friend WithEvents Check1 As CheckBox
        Friend WithEvents tGJZ As TextBox
        Friend WithEvents Label4 As Label
        Friend WithEvents Label2 As Label
        Friend WithEvents RadioButton2 As RadioButton
        Friend WithEvents RadioButton1 As RadioButton
        Friend WithEvents Label3 As Label
        Friend WithEvents Button1 As Button
        Friend WithEvents Button2 As Button
        Friend WithEvents Check4 As CheckBox
        Friend WithEvents Check3 As CheckBox
        Friend WithEvents GroupBox2 As GroupBox
        Friend WithEvents CheckColBZ As CheckBox
        Friend WithEvents Label7 As Label
        Friend WithEvents CheckBox1 As CheckBox
        Friend WithEvents Label6 As Label
        Friend WithEvents Button3 As Button
        Friend WithEvents TabControl1 As TabControl
        Friend WithEvents TabPage1 As TabPage
        Friend WithEvents TabPage2 As TabPage
        Friend WithEvents Label9 As Label
        Friend WithEvents Button4 As Button
        Friend WithEvents txtRow As TextBox
        Friend WithEvents Label8 As Label
        Friend WithEvents numKSH As NumericUpDown
        Friend WithEvents SettingCheckBox As CheckBox
        Friend WithEvents Check2 As CheckBox
        Friend WithEvents SettingPanel As GroupBox

        Private resultSheet As Excel.Worksheet
        Private sourceSheet As Excel.Worksheet
        Private ws As Excel.Worksheet
        Private openedWorkbook As Excel.Workbook
        Private newWB As Excel.Workbook
        Private currentRow As Integer

        Friend ReadOnly Property CurrentWorkbookRadio As RadioButton
            Get
                Return Option1
            End Get
        End Property
        Friend ReadOnly Property ColumnBox As ComboBox
            Get
                Return ComboBox1
            End Get
        End Property
        Friend ReadOnly Property AddSourceCheckBox As CheckBox
            Get
                Return CheckColBZ
            End Get
        End Property
        Friend ReadOnly Property RangeTextBox As TextBox
            Get
                Return txtRow
            End Get
        End Property
        Friend ReadOnly Property OptionPanel As GroupBox
            Get
                Return GroupBox6
            End Get
        End Property
        Friend ReadOnly Property OptionLink As LinkLabel
            Get
                Return LinkLabel3
            End Get
        End Property

        ' The first row searched: the start-row box.
        Private ReadOnly Property startRow As Integer
            Get
                Return CInt(numKSH.Value)
            End Get
        End Property

        ' The workbook the run started in, which holds the result sheet.
        Private ReadOnly Property thisWB As Excel.Workbook
            Get
                Return CType(resultSheet.Parent, Excel.Workbook)
            End Get
        End Property
        Private ReadOnly Property currentWorkbook As Excel.Workbook
            Get
                Return thisWB
            End Get
        End Property

        ' Rows of a range over all its areas.
        Private Shared Function ZHS(rng As Excel.Range) As Integer
            Dim n As Integer = 0
            For Each area As Excel.Range In rng.Areas
                n += area.Rows.Count
            Next
            Return n
        End Function

        ' Last filled row of the lettered column.
        Private Shared Function 指定列最下行(sheet As Excel.Worksheet, columnLetter As String) As Integer
            Return Validation.ExcelHelper.GetLastRow(sheet, sheet.Range(columnLetter & "1").Column)
        End Function

        ' A cell value as text; Nothing for an empty cell or an error value.
        Private Shared Function ToStr(v As Object) As String
            If v Is Nothing OrElse Validation.ExcelHelper.IsErrorValue(v) Then Return Nothing
            Return CStr(v)
        End Function
    End Class
End Namespace
