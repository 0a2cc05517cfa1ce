Namespace EXCEL必备工具箱
Partial Class ImageFileToolsForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Every accessor below uses DirectCast. If the argument is not a ImageFileToolsForm it throws
    ''' InvalidCastException, and Nothing throws NullReferenceException at the member access. The
    ''' control comes back as Object, so the caller must cast it to the real control type. This one
    ''' returns FirstModeRadio, not a field named after Xq1, so keep that pairing if either name
    ''' changes.
    ''' </summary>
    Friend Shared Function GetTzXq1(ByVal form As Object) As Object
        Return DirectCast(form, ImageFileToolsForm).FirstModeRadio
    End Function

    ''' <summary>
    ''' Returns SecondModeRadio. The getter name and the field name differ, so a rename on one side
    ''' does not carry over to the other.
    ''' </summary>
    Friend Shared Function GetTzXq2(ByVal form As Object) As Object
        Return DirectCast(form, ImageFileToolsForm).SecondModeRadio
    End Function

    Friend Shared Function GetTzChkZml(ByVal form As Object) As Object
        Return DirectCast(form, ImageFileToolsForm).TZ_chkZML
    End Function

    Friend Shared Function GetXzChkZml(ByVal form As Object) As Object
        Return DirectCast(form, ImageFileToolsForm).XZ_chkZML
    End Function

    Friend Shared Function GetXzXq2(ByVal form As Object) As Object
        Return DirectCast(form, ImageFileToolsForm).XZ_XQ2
    End Function

    Friend Shared Function GetXzXq1(ByVal form As Object) As Object
        Return DirectCast(form, ImageFileToolsForm).XZ_XQ1
    End Function

    Friend Shared Function GetXzButton1(ByVal form As Object) As Object
        Return DirectCast(form, ImageFileToolsForm).XZ_Button1
    End Function

    Friend Shared Function GetXzButton2(ByVal form As Object) As Object
        Return DirectCast(form, ImageFileToolsForm).XZ_Button2
    End Function

    Friend Shared Function GetXzButton3(ByVal form As Object) As Object
        Return DirectCast(form, ImageFileToolsForm).XZ_Button3
    End Function

    ''' <summary>
    ''' Returns ZmlCheckBox. The other ChkZml getters return fields named after their prefix, but
    ''' this one does not.
    ''' </summary>
    Friend Shared Function GetTmChkZml(ByVal form As Object) As Object
        Return DirectCast(form, ImageFileToolsForm).ZmlCheckBox
    End Function

    ''' <summary>
    ''' Returns XqRadioTwo, and GetTmXq1 below returns XqRadioOne. Neither has the TM_ prefix that
    ''' the other TM getters use.
    ''' </summary>
    Friend Shared Function GetTmXq2(ByVal form As Object) As Object
        Return DirectCast(form, ImageFileToolsForm).XqRadioTwo
    End Function

    Friend Shared Function GetTmXq1(ByVal form As Object) As Object
        Return DirectCast(form, ImageFileToolsForm).XqRadioOne
    End Function

    Friend Shared Function GetTmButton1(ByVal form As Object) As Object
        Return DirectCast(form, ImageFileToolsForm).TM_Button1
    End Function

    Friend Shared Function GetTmButton2(ByVal form As Object) As Object
        Return DirectCast(form, ImageFileToolsForm).TM_Button2
    End Function

    Friend Shared Function GetTmButton3(ByVal form As Object) As Object
        Return DirectCast(form, ImageFileToolsForm).TM_Button3
    End Function

    Friend Shared Function GetZhChkZml(ByVal form As Object) As Object
        Return DirectCast(form, ImageFileToolsForm).ZH_chkZML
    End Function

    Friend Shared Function GetZhXq2(ByVal form As Object) As Object
        Return DirectCast(form, ImageFileToolsForm).ZH_XQ2
    End Function

    Friend Shared Function GetZhXq1(ByVal form As Object) As Object
        Return DirectCast(form, ImageFileToolsForm).ZH_XQ1
    End Function

    Friend Shared Function GetZhChange(ByVal form As Object) As Object
        Return DirectCast(form, ImageFileToolsForm).ZH_change
    End Function

    Friend Shared Function GetZhExit(ByVal form As Object) As Object
        Return DirectCast(form, ImageFileToolsForm).ZH_exit
    End Function

    Friend Shared Function GetZhHelp(ByVal form As Object) As Object
        Return DirectCast(form, ImageFileToolsForm).ZH_help
    End Function

    Friend Shared Function GetFblChange(ByVal form As Object) As Object
        Return DirectCast(form, ImageFileToolsForm).FBL_change
    End Function

    Friend Shared Function GetFblExit(ByVal form As Object) As Object
        Return DirectCast(form, ImageFileToolsForm).FBL_Exit
    End Function

    Friend Shared Function GetFblHelp(ByVal form As Object) As Object
        Return DirectCast(form, ImageFileToolsForm).FBL_help
    End Function

    Friend Shared Function GetFblChkZml(ByVal form As Object) As Object
        Return DirectCast(form, ImageFileToolsForm).FBL_chkZML
    End Function

    Friend Shared Function GetFblXq2(ByVal form As Object) As Object
        Return DirectCast(form, ImageFileToolsForm).FBL_XQ2
    End Function

    Friend Shared Function GetFblXq1(ByVal form As Object) As Object
        Return DirectCast(form, ImageFileToolsForm).FBL_XQ1
    End Function

    Friend Shared Function GetLabel22(ByVal form As Object) As Object
        Return DirectCast(form, ImageFileToolsForm).Label22
    End Function

    Friend Shared Function GetLabel4(ByVal form As Object) As Object
        Return DirectCast(form, ImageFileToolsForm).Label4
    End Function

    Friend Shared Function GetTzProgressBar1(ByVal form As Object) As Object
        Return DirectCast(form, ImageFileToolsForm).TZ_ProgressBar1
    End Function

    Friend Shared Function GetLabel5(ByVal form As Object) As Object
        Return DirectCast(form, ImageFileToolsForm).Label5
    End Function

    Friend Shared Function GetLabel6(ByVal form As Object) As Object
        Return DirectCast(form, ImageFileToolsForm).Label6
    End Function

    Friend Shared Function GetTzGroupBox3(ByVal form As Object) As Object
        Return DirectCast(form, ImageFileToolsForm).TZ_GroupBox3
    End Function

    Friend Shared Function GetLabel7(ByVal form As Object) As Object
        Return DirectCast(form, ImageFileToolsForm).Label7
    End Function

    Friend Shared Function GetTabControl1(ByVal form As Object) As Object
        Return DirectCast(form, ImageFileToolsForm).TabControl1
    End Function

    Friend Shared Function GetTabPage4(ByVal form As Object) As Object
        Return DirectCast(form, ImageFileToolsForm).TabPage4
    End Function

    Friend Shared Function GetGroupBox4(ByVal form As Object) As Object
        Return DirectCast(form, ImageFileToolsForm).GroupBox4
    End Function

    Friend Shared Function GetTzNhldx(ByVal form As Object) As Object
        Return DirectCast(form, ImageFileToolsForm).TZ_nHLdX
    End Function

    Friend Shared Function GetLabel8(ByVal form As Object) As Object
        Return DirectCast(form, ImageFileToolsForm).Label8
    End Function

    Friend Shared Function GetXzGroupBox1(ByVal form As Object) As Object
        Return DirectCast(form, ImageFileToolsForm).XZ_GroupBox1
    End Function

    Friend Shared Function GetXzProgressBar1(ByVal form As Object) As Object
        Return DirectCast(form, ImageFileToolsForm).XZ_ProgressBar1
    End Function

    Friend Shared Function GetXzChk1(ByVal form As Object) As Object
        Return DirectCast(form, ImageFileToolsForm).XZ_chk1
    End Function

    Friend Shared Function GetXzChk2(ByVal form As Object) As Object
        Return DirectCast(form, ImageFileToolsForm).XZ_chk2
    End Function

    Friend Shared Function GetXzR3(ByVal form As Object) As Object
        Return DirectCast(form, ImageFileToolsForm).XZ_R3
    End Function

    Friend Shared Function GetXzR6(ByVal form As Object) As Object
        Return DirectCast(form, ImageFileToolsForm).XZ_R6
    End Function

    Friend Shared Function GetXzR5(ByVal form As Object) As Object
        Return DirectCast(form, ImageFileToolsForm).XZ_R5
    End Function

    Friend Shared Function GetXzR4(ByVal form As Object) As Object
        Return DirectCast(form, ImageFileToolsForm).XZ_R4
    End Function

    ''' <summary>
    ''' Returns RadioOptionTwo, and GetXzR1 returns RadioOptionOne. The other XZ_R getters map to
    ''' XZ_-prefixed fields, so searching by prefix will not find these two.
    ''' </summary>
    Friend Shared Function GetXzR2(ByVal form As Object) As Object
        Return DirectCast(form, ImageFileToolsForm).RadioOptionTwo
    End Function

    Friend Shared Function GetXzR1(ByVal form As Object) As Object
        Return DirectCast(form, ImageFileToolsForm).RadioOptionOne
    End Function

    Friend Shared Function GetXzGroupBox3(ByVal form As Object) As Object
        Return DirectCast(form, ImageFileToolsForm).XZ_GroupBox3
    End Function

    Friend Shared Function GetLabel11(ByVal form As Object) As Object
        Return DirectCast(form, ImageFileToolsForm).Label11
    End Function

    Friend Shared Function GetZhProgressBar1(ByVal form As Object) As Object
        Return DirectCast(form, ImageFileToolsForm).ZH_ProgressBar1
    End Function

    Friend Shared Function GetLabel20(ByVal form As Object) As Object
        Return DirectCast(form, ImageFileToolsForm).Label20
    End Function

    Friend Shared Function GetTabPage3(ByVal form As Object) As Object
        Return DirectCast(form, ImageFileToolsForm).TabPage3
    End Function

    Friend Shared Function GetLabel14(ByVal form As Object) As Object
        Return DirectCast(form, ImageFileToolsForm).Label14
    End Function

    Friend Shared Function GetTmAlpha(ByVal form As Object) As Object
        Return DirectCast(form, ImageFileToolsForm).TM_alpha
    End Function

    Friend Shared Function GetTmProgressBar1(ByVal form As Object) As Object
        Return DirectCast(form, ImageFileToolsForm).TM_ProgressBar1
    End Function

    Friend Shared Function GetTmCheckAll(ByVal form As Object) As Object
        Return DirectCast(form, ImageFileToolsForm).TM_checkALL
    End Function

    Friend Shared Function GetLabel15(ByVal form As Object) As Object
        Return DirectCast(form, ImageFileToolsForm).Label15
    End Function

    Friend Shared Function GetLabel13(ByVal form As Object) As Object
        Return DirectCast(form, ImageFileToolsForm).Label13
    End Function

    Friend Shared Function GetLabel12(ByVal form As Object) As Object
        Return DirectCast(form, ImageFileToolsForm).Label12
    End Function

    Friend Shared Function GetLabel10(ByVal form As Object) As Object
        Return DirectCast(form, ImageFileToolsForm).Label10
    End Function

    Friend Shared Function GetLabel9(ByVal form As Object) As Object
        Return DirectCast(form, ImageFileToolsForm).Label9
    End Function

    Friend Shared Function GetLabel26(ByVal form As Object) As Object
        Return DirectCast(form, ImageFileToolsForm).Label26
    End Function

    Friend Shared Function GetTabPage5(ByVal form As Object) As Object
        Return DirectCast(form, ImageFileToolsForm).TabPage5
    End Function

    Friend Shared Function GetFblProgressBar1(ByVal form As Object) As Object
        Return DirectCast(form, ImageFileToolsForm).FBL_ProgressBar1
    End Function

    Friend Shared Function GetLabel21(ByVal form As Object) As Object
        Return DirectCast(form, ImageFileToolsForm).Label21
    End Function

    Friend Shared Function GetGroupBox5(ByVal form As Object) As Object
        Return DirectCast(form, ImageFileToolsForm).GroupBox5
    End Function

    Friend Shared Function GetLabel23(ByVal form As Object) As Object
        Return DirectCast(form, ImageFileToolsForm).Label23
    End Function

    Friend Shared Function GetFblDpi(ByVal form As Object) As Object
        Return DirectCast(form, ImageFileToolsForm).FBL_DPI
    End Function

    Friend Shared Function GetLabel24(ByVal form As Object) As Object
        Return DirectCast(form, ImageFileToolsForm).Label24
    End Function

    Friend Shared Function GetLabel25(ByVal form As Object) As Object
        Return DirectCast(form, ImageFileToolsForm).Label25
    End Function

    ''' <summary>
    ''' The key must be a String or Nothing. DirectCast does no conversion, so a boxed Integer or
    ''' another value throws InvalidCastException rather than being turned into text.
    ''' </summary>
    Friend Shared Function LookupText(ByVal key As Object) As Object
        Return ExcelExport.AddinGlobals.ReadSetting(DirectCast(key, String))
    End Function

    ''' <summary>
    ''' This follows the same cast rule as LookupText. The Boolean from SettingExists is returned
    ''' unchanged.
    ''' </summary>
    Friend Shared Function IsValidText(ByVal key As Object) As Boolean
        Return ExcelExport.AddinGlobals.SettingExists(DirectCast(key, String))
    End Function

    Friend Shared Sub ResetState()
        ExcelExport.AddinGlobals.RestoreExcelState()
    End Sub

    ''' <summary>
    ''' Only an actual List(Of String) is accepted. An array, a List(Of Object) or another
    ''' IEnumerable throws InvalidCastException. Nothing throws NullReferenceException rather than
    ''' giving 0. For example, a list holding three file paths returns 3.
    ''' </summary>
    Friend Shared Function CountItems(ByVal items As Object) As Integer
        Return DirectCast(items, List(Of String)).Count
    End Function

    ''' <summary>
    ''' The picture must be a System.Drawing.Image or a derived type such as Bitmap. A file path
    ''' string is rejected with InvalidCastException.
    ''' </summary>
    Friend Shared Function ConvertImage(ByVal picture As Object) As Object
        Return Validation.ExcelHelper.ConvertImage(DirectCast(picture, System.Drawing.Image))
    End Function

    ''' <summary>
    ''' Both key and value must be String or Nothing. Nothing is converted, so passing a number as
    ''' the value throws InvalidCastException before SaveSetting is reached.
    ''' </summary>
    Friend Shared Sub ProcessPair(ByVal key As Object, ByVal value As Object)
        ExcelExport.AddinGlobals.SaveSetting(DirectCast(key, String), DirectCast(value, String))
    End Sub

    ''' <summary>
    ''' The path must be a String or Nothing. The result of RepairImage comes back as Object, so the
    ''' caller has to cast it.
    ''' </summary>
    Friend Shared Function RepairImageFile(ByVal path As Object) As Object
        Return RIclass.RepairImage(DirectCast(path, String))
    End Function

    Friend Shared Sub RunStartupTasks()
        ApplicationCore.EmbeddedAssemblyLoader.EnsureInitialized()
    End Sub
End Class
End Namespace
