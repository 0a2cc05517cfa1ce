Imports Excel = Microsoft.Office.Interop.Excel

Namespace EXCEL必备工具箱
    ' The constructor, the names the layout and the code use for controls other pieces
    ' declare, the accessors, the flag CustomSortForm sets, and the small helpers the code calls.
    Partial Public Class DuplicateValuesForm

        Private components As System.ComponentModel.IContainer

        ' Set by CustomSortForm before Show: the option boxes then keep the state it gave them.
        Friend IsHLJY As Boolean

        Public Sub New()
            InitializeComponent()
        End Sub

        ' The layout creates the unique-values output box under this name; the code reads DcWyzCheck.
        Private Property DataCheckWyz As CheckBox
            Get
                Return DcWyzCheck
            End Get
            Set(value As CheckBox)
                DcWyzCheck = value
            End Set
        End Property
        ' Tab 1's second option frame and the tab control.
        Private ReadOnly Property Frame2 As GroupBox
            Get
                Return GroupBox1
            End Get
        End Property
        Private ReadOnly Property ResultTabs As TabControl
            Get
                Return TabControl1
            End Get
        End Property

        Private Shared Function GetMainTabControl(f As DuplicateValuesForm) As TabControl
            Return f.TabControl1
        End Function
        Private Shared Function GetStatusLabel(f As DuplicateValuesForm) As Label
            Return f.StatusLabel
        End Function
        Private Shared Function GetHintLabel(f As DuplicateValuesForm) As Label
            Return f.Label1
        End Function
        Private Shared Function GetModeOption2(f As DuplicateValuesForm) As RadioButton
            Return f.Option2
        End Function
        Private Shared Function GetSettingCheck2(f As DuplicateValuesForm) As CheckBox
            Return f.Check2
        End Function
        Private Shared Function GetSettingCheck3(f As DuplicateValuesForm) As CheckBox
            Return f.Check3
        End Function
        Private Shared Function GetSettingCheckBox1(f As DuplicateValuesForm) As CheckBox
            Return f.CheckBox1
        End Function
        Private Shared Function GetCfzLabel(f As DuplicateValuesForm) As Label
            Return f.CfzHintLabel
        End Function
        Private Shared Function GetWyzLabel(f As DuplicateValuesForm) As Label
            Return f.WyzHintLabel
        End Function
        Private Shared Function GetNrdCheck(f As DuplicateValuesForm) As CheckBox
            Return f.NrdCheck
        End Function
        Private Shared Function GetNrdComboBox(f As DuplicateValuesForm) As ComboBox
            Return f.ZY_NRDcom
        End Function
        Private Shared Function GetCfzCheck(f As DuplicateValuesForm) As CheckBox
            Return f.CfzBsCheckBox
        End Function
        Private Shared Function GetHighlightCheck(f As DuplicateValuesForm) As CheckBox
            Return f.HighlightCheck
        End Function
        Private Shared Function GetFirstCfzCheck(f As DuplicateValuesForm) As CheckBox
            Return f.ZY_firstCFZ
        End Function
        Private Shared Function GetDataCheckWyz(f As DuplicateValuesForm) As CheckBox
            Return f.DcWyzCheck
        End Function
        Private Shared Function GetDataCheckCfz(f As DuplicateValuesForm) As CheckBox
            Return f.DcCfzCheck
        End Function
        Private Shared Function GetZyProgressBar(f As DuplicateValuesForm) As ProgressBar
            Return f.ZY_ProgressBar1
        End Function
        Private Function GetColorDialog() As ColorDialog
            Return ColorDialog1
        End Function
        Private Shared Function GetActiveBook(f As DuplicateValuesForm) As ColorDialog
            Return f.ColorDialog1
        End Function

        ' Enter on the second tab runs that tab's start button.
        Private Sub 按钮点击事件返回去重值_Click(sender As Object, e As EventArgs)
            StartProcessing(sender, e)
        End Sub
        ' The clear-repeats pass of StartProcessing.
        Private Function ProcessClearCell(ByRef selection As Excel.Range, ByVal cell As Object, ByRef listpp As List(Of Object), ByVal isSavelistpp As Boolean, ByVal isHighlightWrongText As Boolean, ByVal separator As String, ByVal firstToo As Boolean, ByRef tempList As List(Of Object)) As Boolean
            Return RemoveListedWords(selection, cell, listpp, isSavelistpp, isHighlightWrongText, separator, firstToo, tempList)
        End Function

        Private Shared Function LookupValue(key As Object) As Object
            Return ExcelExport.AddinGlobals.ReadSetting(CStr(key))
        End Function
        Private Shared Sub StoreSetting(key As Object, value As String)
            ExcelExport.AddinGlobals.SaveSetting(CStr(key), value)
        End Sub
        Private Shared Sub RefreshResources()
            ExcelExport.AddinGlobals.ReportError()
        End Sub
        Private Shared Function GetCurrentWorkbook() As String
            Return Validation.ExcelHelper.FindInstalledFont()
        End Function
        Private Shared Sub SetGridlinesVisible(wnd As Object, show As Boolean)
            ExcelExport.AddinGlobals.SetDisplayGridlines(wnd, show)
        End Sub
        Private Shared Function IsSheetProtected(ws As Excel.Worksheet) As Boolean
            Return ws.ProtectContents
        End Function
        ' Error values are left out like empty cells.
        Private Shared Function IsUsableSheet(v As Object) As Boolean
            Return Validation.ExcelHelper.IsErrorValue(v)
        End Function
        Private Shared Function CombineText(text As String, separator As String) As String()
            Return Split(text, separator)
        End Function
        Private Shared Function GetArrayItem(values As Object(,), i As Integer, j As Integer) As Object
            Return values(i, j)
        End Function
        Private Shared Function GetArrayListCount(list As List(Of Object(,))) As Integer
            Return list.Count
        End Function
        Private Shared Function GetListCount(list As List(Of Object)) As Integer
            Return list.Count
        End Function
        Private Shared Function GetKeyCount(keys As ICollection(Of Integer)) As Integer
            Return keys.Count
        End Function
        Private Shared Function ToObjectArray(list As List(Of Object)) As Object()
            Return list.ToArray()
        End Function
    End Class
End Namespace
