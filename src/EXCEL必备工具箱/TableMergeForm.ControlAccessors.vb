Namespace EXCEL必备工具箱
    ' The accessors the code uses for its own controls, the merge tab's first row count
    ' under the name CG_N1, the second merge-mode combo no piece declares, and the licence loader
    ' under this form's name.
    Partial Public Class TableMergeForm

        ' Merge tab (CG_): the start-row count beside SecondNumericUpDown, and the mode combo that
        ' UpdateCounts reads (declared nowhere, created here; not placed, the layout holds none).
        Friend ReadOnly Property CG_N1 As NumericUpDown
            Get
                Return FirstNumericUpDown
            End Get
        End Property
        Friend WithEvents CG_Combo2 As New ComboBox With {.Name = "CG_Combo2"}

        ' Merge tab: the two option groups' captions and checks that Option3 / Option4 switch.
        Private Shared Function GetModeOption(f As TableMergeForm) As RadioButton
            Return f.Option4
        End Function
        Private Shared Function GetCaptionLabel(f As TableMergeForm) As Label
            Return f.Label10
        End Function
        Private Shared Function GetNoteLabel(f As TableMergeForm) As Label
            Return f.Label5
        End Function
        Private Shared Function GetResetCheck(f As TableMergeForm) As CheckBox
            Return f.Check4
        End Function
        Private Shared Function GetHintLabel(f As TableMergeForm) As CheckBox
            Return f.Check5
        End Function

        ' Merge tab: the source choice (active workbook option; folder check) and what it enables.
        Private Shared Function GetGroupSourceCheck(f As TableMergeForm) As RadioButton
            Return f.CG_Option1
        End Function
        Private Shared Function GetSecondGroupOption(f As TableMergeForm) As GroupBox
            Return f.GroupBox6
        End Function
        Private Shared Function GetFirstGroupOption(f As TableMergeForm) As LinkLabel
            Return f.CgWjjsmLink
        End Function
        Private Shared Function GetRefreshSourceCheck(f As TableMergeForm) As CheckBox
            Return f.CgWjjCheck
        End Function
        Private Shared Function GetRefreshTargetCheck(f As TableMergeForm) As CheckBox
            Return f.CgCzmlCheck
        End Function

        ' Summary tab (KZ_): the folder check that enables the sub-folder check.
        Private Shared Function GetRangeSourceCheck(f As TableMergeForm) As CheckBox
            Return f.KzWjjCheck
        End Function

        ' The registered-name loader, as the merge tab's licence gate calls it.
        Private Sub RefreshSettings()
            ExcelExport.AddinGlobals.RefreshLastSheetName()
        End Sub
    End Class
End Namespace
