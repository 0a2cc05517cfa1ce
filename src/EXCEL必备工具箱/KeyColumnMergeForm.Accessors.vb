Imports Excel = Microsoft.Office.Interop.Excel

Namespace EXCEL必备工具箱
Partial Public Class KeyColumnMergeForm

    Private Shared Sub RunStartup()
        ExcelExport.AddinGlobals.ReportError()
    End Sub

    Private Shared Sub ProtectWorkbookStructure(ByVal form As Form)
        ExcelExport.AddinGlobals.InitializeForm(form)
    End Sub

    Private Function GetTimer() As System.Windows.Forms.Timer
        Return timer
    End Function

    Private Shared Function GetFormControls(ByVal control As Object) As Control.ControlCollection
        Return DirectCast(control, Control).Controls
    End Function

    Private Shared Function GetComboBoxItems(ByVal box As ComboBox) As ComboBox.ObjectCollection
        Return box.Items
    End Function

    Private Shared Function GetListCount(ByVal list As Object) As Integer
        Return DirectCast(list, ICollection).Count
    End Function

    Private Shared Function GetProtectStructure(ByVal book As Excel.Workbook) As Boolean
        Return book.ProtectStructure
    End Function

    Private Shared Function GetSheetIndex(ByVal sheet As Excel.Worksheet) As Integer
        Return Validation.ExcelHelper.GetLastColumn(sheet)
    End Function

    Private Shared Function GetSheetNameIndex(ByVal letters As String) As Integer
        Return Validation.ExcelHelper.ColumnLettersToIndex(letters)
    End Function

    Private Shared Sub SetSplitRow(ByVal window As Object, ByVal row As Integer)
        DirectCast(window, Excel.Window).SplitRow = row
    End Sub

    Private Shared Sub ActivateWorksheet(ByVal sheet As Excel.Worksheet)
        sheet.Activate()
    End Sub

    Friend Shared Function GetCaptionLabel1(ByVal form As Object) As Object
        Return DirectCast(form, KeyColumnMergeForm).Label1
    End Function

    Friend Shared Function GetCaptionLabel2(ByVal form As Object) As Object
        Return DirectCast(form, KeyColumnMergeForm).Label2
    End Function

    Friend Shared Function GetCaptionLabel3(ByVal form As Object) As Object
        Return DirectCast(form, KeyColumnMergeForm).Label3
    End Function

    Friend Shared Function GetCaptionLabel4(ByVal form As Object) As Object
        Return DirectCast(form, KeyColumnMergeForm).Label4
    End Function

    Friend Shared Function GetCaptionLabel5(ByVal form As Object) As Object
        Return DirectCast(form, KeyColumnMergeForm).Label5
    End Function

    Friend Shared Function GetCaptionLabel6(ByVal form As Object) As Object
        Return DirectCast(form, KeyColumnMergeForm).Label6
    End Function

    Friend Shared Function GetCaptionLabel7(ByVal form As Object) As Object
        Return DirectCast(form, KeyColumnMergeForm).Label7
    End Function

    Friend Shared Function GetCaptionLabel8(ByVal form As Object) As Object
        Return DirectCast(form, KeyColumnMergeForm).Label8
    End Function

    Friend Shared Function GetCaptionLabel9(ByVal form As Object) As Object
        Return DirectCast(form, KeyColumnMergeForm).Label9
    End Function

    Friend Shared Function GetCaptionLabel10(ByVal form As Object) As Object
        Return DirectCast(form, KeyColumnMergeForm).Label10
    End Function

    Friend Shared Function GetCaptionLabel11(ByVal form As Object) As Object
        Return DirectCast(form, KeyColumnMergeForm).Label11
    End Function

    Friend Shared Function GetCaptionLabel12(ByVal form As Object) As Object
        Return DirectCast(form, KeyColumnMergeForm).Label12
    End Function

    Friend Shared Function GetCaptionLabel13(ByVal form As Object) As Object
        Return DirectCast(form, KeyColumnMergeForm).Label13
    End Function

    Friend Shared Function GetCaptionLabel14(ByVal form As Object) As Object
        Return DirectCast(form, KeyColumnMergeForm).Label14
    End Function

    Friend Shared Function GetCaptionLabel15(ByVal form As Object) As Object
        Return DirectCast(form, KeyColumnMergeForm).Label15
    End Function

    Friend Shared Function GetCaptionLabel16(ByVal form As Object) As Object
        Return DirectCast(form, KeyColumnMergeForm).Label16
    End Function

    Friend Shared Function GetConfirmButton(ByVal form As Object) As Object
        Return DirectCast(form, KeyColumnMergeForm).ConfirmButton
    End Function

    Friend Shared Function GetCountUpDown(ByVal form As Object) As Object
        Return DirectCast(form, KeyColumnMergeForm).NumericUpDown1
    End Function

    Friend Shared Function GetDataButtonOne(ByVal form As Object) As Object
        Return DirectCast(form, KeyColumnMergeForm).DB_button1
    End Function

    Friend Shared Function GetDataExitButton(ByVal form As Object) As Object
        Return DirectCast(form, KeyColumnMergeForm).DBbtnExit
    End Function

    Friend Shared Function GetDataHelpButton(ByVal form As Object) As Object
        Return DirectCast(form, KeyColumnMergeForm).DataHelpButton
    End Function

    Friend Shared Function GetDataGroupBox1(ByVal form As Object) As Object
        Return DirectCast(form, KeyColumnMergeForm).DB_GroupBox1
    End Function

    Friend Shared Function GetDataGroupBox2(ByVal form As Object) As Object
        Return DirectCast(form, KeyColumnMergeForm).DB_GroupBox2
    End Function

    Friend Shared Function GetDataKeyComboBox(ByVal form As Object) As Object
        Return DirectCast(form, KeyColumnMergeForm).DB_comKEY
    End Function

    Friend Shared Function GetDataOptionOne(ByVal form As Object) As Object
        Return DirectCast(form, KeyColumnMergeForm).DB_Option1
    End Function

    Friend Shared Function GetDataOptionTwo(ByVal form As Object) As Object
        Return DirectCast(form, KeyColumnMergeForm).DB_Option2
    End Function

    Friend Shared Function GetDataOptionMatched(ByVal form As Object) As Object
        Return DirectCast(form, KeyColumnMergeForm).DB_optionBL
    End Function

    Friend Shared Function GetDataOptionUnmatched(ByVal form As Object) As Object
        Return DirectCast(form, KeyColumnMergeForm).DB_optionNotBL
    End Function

    Friend Shared Function GetDataProgressBar(ByVal form As Object) As Object
        Return DirectCast(form, KeyColumnMergeForm).DB_ProgressBar1
    End Function

    Friend Shared Function GetDataTimestampLabel(ByVal form As Object) As Object
        Return DirectCast(form, KeyColumnMergeForm).TimeStampLabel
    End Function

    Friend Shared Function GetDataActionLabel(ByVal form As Object) As Object
        Return DirectCast(form, KeyColumnMergeForm).AutoCheckBox
    End Function

    Friend Shared Function GetDataFileLabel(ByVal form As Object) As Object
        Return DirectCast(form, KeyColumnMergeForm).ChooseCheckBox
    End Function

    Friend Shared Function GetDataCountLabel(ByVal form As Object) As Object
        Return DirectCast(form, KeyColumnMergeForm).RowNumericUpDown
    End Function

    Friend Shared Function GetExitButton(ByVal form As Object) As Object
        Return DirectCast(form, KeyColumnMergeForm).bExit
    End Function

    Friend Shared Function GetHelpButton(ByVal form As Object) As Object
        Return DirectCast(form, KeyColumnMergeForm).bHelp
    End Function

    Friend Shared Function GetFileLinkLabel(ByVal form As Object) As Object
        Return DirectCast(form, KeyColumnMergeForm).HelpLink
    End Function

    Friend Shared Function GetFirstColumnBox(ByVal form As Object) As Object
        Return DirectCast(form, KeyColumnMergeForm).FirstColumnBox
    End Function

    Friend Shared Function GetSecondColumnBox(ByVal form As Object) As Object
        Return DirectCast(form, KeyColumnMergeForm).SecondColumnBox
    End Function

    Friend Shared Function GetSourceComboBox(ByVal form As Object) As Object
        Return DirectCast(form, KeyColumnMergeForm).ComboBox1
    End Function

    Friend Shared Function GetTargetComboBox(ByVal form As Object) As Object
        Return DirectCast(form, KeyColumnMergeForm).ComboBox2
    End Function

    Friend Shared Function GetMainTabControl(ByVal form As Object) As Object
        Return DirectCast(form, KeyColumnMergeForm).TabControl1
    End Function

    Friend Shared Function GetMainTabPage(ByVal form As Object) As Object
        Return DirectCast(form, KeyColumnMergeForm).TabPage1
    End Function

    Friend Shared Function GetSecondTabPage(ByVal form As Object) As Object
        Return DirectCast(form, KeyColumnMergeForm).TabPage2
    End Function

    Friend Shared Function GetOptionFrame1(ByVal form As Object) As Object
        Return DirectCast(form, KeyColumnMergeForm).Frame1
    End Function

    Friend Shared Function GetOptionFrame2(ByVal form As Object) As Object
        Return DirectCast(form, KeyColumnMergeForm).Frame2
    End Function

    Friend Shared Function GetOptionFrame3(ByVal form As Object) As Object
        Return DirectCast(form, KeyColumnMergeForm).Frame3
    End Function

    Friend Shared Function GetOptionGroupBox6(ByVal form As Object) As Object
        Return DirectCast(form, KeyColumnMergeForm).GroupBox6
    End Function

    Friend Shared Function GetProgressBar(ByVal form As Object) As Object
        Return DirectCast(form, KeyColumnMergeForm).ProgressBar1
    End Function

    Friend Shared Function GetToolTip(ByVal form As Object) As Object
        Return DirectCast(form, KeyColumnMergeForm).ToolTip1
    End Function

    Friend Shared Function GetCurrentWorkbookName(ByVal form As Object) As Object
        Return DirectCast(form, KeyColumnMergeForm).TimeStampLabel
    End Function

    Friend Shared Function GetSecondFormControls(ByVal form As Object) As Object
        Return DirectCast(form, KeyColumnMergeForm).Controls
    End Function

    Friend Shared Function GetOptionOne(ByVal form As Object) As Object
        Return DirectCast(form, KeyColumnMergeForm).Option1
    End Function

    Friend Shared Function GetOptionTwo(ByVal form As Object) As Object
        Return DirectCast(form, KeyColumnMergeForm).Option2
    End Function

    Friend Shared Function GetOptionThree(ByVal form As Object) As Object
        Return DirectCast(form, KeyColumnMergeForm).Option3
    End Function

    Friend Shared Function GetOptionFour(ByVal form As Object) As Object
        Return DirectCast(form, KeyColumnMergeForm).Option4
    End Function

    Friend Shared Function GetOptionFive(ByVal form As Object) As Object
        Return DirectCast(form, KeyColumnMergeForm).Option5
    End Function

    Friend Shared Function GetOptionSix(ByVal form As Object) As Object
        Return DirectCast(form, KeyColumnMergeForm).Option6
    End Function

    Friend Shared Function GetOptionSeven(ByVal form As Object) As Object
        Return DirectCast(form, KeyColumnMergeForm).Option7
    End Function

    Friend Shared Function GetOptionEight(ByVal form As Object) As Object
        Return DirectCast(form, KeyColumnMergeForm).Option8
    End Function

    Friend Shared Sub SetExitButton(ByVal form As Object, ByVal value As Object)
        DirectCast(form, KeyColumnMergeForm).bExit = value
    End Sub

    Friend Shared Sub SetToolTip(ByVal form As Object, ByVal value As Object)
        DirectCast(form, KeyColumnMergeForm).ToolTip1 = value
    End Sub

    Friend Shared Sub SetSourceComboBox(ByVal form As Object, ByVal value As Object)
        DirectCast(form, KeyColumnMergeForm).ComboBox1 = value
    End Sub

    Friend Shared Sub SetOptionOne(ByVal form As Object, ByVal value As Object)
        DirectCast(form, KeyColumnMergeForm).Option1 = value
    End Sub

    Friend Shared Sub SetOptionTwo(ByVal form As Object, ByVal value As Object)
        DirectCast(form, KeyColumnMergeForm).Option2 = value
    End Sub

    Friend Shared Sub SetCaptionLabel4(ByVal form As Object, ByVal value As Object)
        DirectCast(form, KeyColumnMergeForm).Label4 = value
    End Sub

    Friend Shared Sub SetOptionThree(ByVal form As Object, ByVal value As Object)
        DirectCast(form, KeyColumnMergeForm).Option3 = value
    End Sub

    Friend Shared Sub SetCountUpDown(ByVal form As Object, ByVal value As Object)
        DirectCast(form, KeyColumnMergeForm).NumericUpDown1 = value
    End Sub

    Friend Shared Sub SetConfirmButton(ByVal form As Object, ByVal value As Object)
        DirectCast(form, KeyColumnMergeForm).ConfirmButton = value
    End Sub

    Friend Shared Sub SetMainTabControl(ByVal form As Object, ByVal value As Object)
        DirectCast(form, KeyColumnMergeForm).TabControl1 = value
    End Sub

    Friend Shared Sub SetMainTabPage(ByVal form As Object, ByVal value As Object)
        DirectCast(form, KeyColumnMergeForm).TabPage1 = value
    End Sub

    Friend Shared Sub SetSecondTabPage(ByVal form As Object, ByVal value As Object)
        DirectCast(form, KeyColumnMergeForm).TabPage2 = value
    End Sub

    Friend Shared Sub SetDataTimestampLabel(ByVal form As Object, ByVal value As Object)
        DirectCast(form, KeyColumnMergeForm).TimeStampLabel = value
    End Sub

    Friend Shared Sub SetCaptionLabel10(ByVal form As Object, ByVal value As Object)
        DirectCast(form, KeyColumnMergeForm).Label10 = value
    End Sub

    Friend Shared Sub SetCaptionLabel11(ByVal form As Object, ByVal value As Object)
        DirectCast(form, KeyColumnMergeForm).Label11 = value
    End Sub

    Friend Shared Sub SetDataKeyComboBox(ByVal form As Object, ByVal value As Object)
        DirectCast(form, KeyColumnMergeForm).DB_comKEY = value
    End Sub

    Friend Shared Sub SetCaptionLabel12(ByVal form As Object, ByVal value As Object)
        DirectCast(form, KeyColumnMergeForm).Label12 = value
    End Sub

    Friend Shared Sub SetFileLinkLabel(ByVal form As Object, ByVal value As Object)
        DirectCast(form, KeyColumnMergeForm).HelpLink = value
    End Sub

    Friend Shared Sub SetDataOptionOne(ByVal form As Object, ByVal value As Object)
        DirectCast(form, KeyColumnMergeForm).DB_Option1 = value
    End Sub

    Friend Shared Sub SetDataProgressBar(ByVal form As Object, ByVal value As Object)
        DirectCast(form, KeyColumnMergeForm).DB_ProgressBar1 = value
    End Sub

    Friend Shared Sub SetCaptionLabel14(ByVal form As Object, ByVal value As Object)
        DirectCast(form, KeyColumnMergeForm).Label14 = value
    End Sub

    Friend Shared Sub SetDataHelpButton(ByVal form As Object, ByVal value As Object)
        DirectCast(form, KeyColumnMergeForm).DataHelpButton = value
    End Sub

    Friend Shared Sub SetDataExitButton(ByVal form As Object, ByVal value As Object)
        DirectCast(form, KeyColumnMergeForm).DBbtnExit = value
    End Sub

    Friend Shared Sub SetCaptionLabel16(ByVal form As Object, ByVal value As Object)
        DirectCast(form, KeyColumnMergeForm).Label16 = value
    End Sub

End Class
End Namespace
