Imports Excel = Microsoft.Office.Interop.Excel

Namespace EXCEL必备工具箱
    ' Names the code reads under other spellings, the start button, and
    ' the two T4 controls that no layout piece creates.
    Partial Public Class CzDialog

        ' T4's fourth choice and its hint label; the layout piece does not create them.
        Friend WithEvents SC_R4 As New RadioButton With {.Name = "SC_R4", .Location = New Point(28, 100), .Size = New Size(353, 28)}
        Friend WithEvents SC_TS2 As New Label With {.Name = "SC_TS2", .Location = New Point(28, 150), .Size = New Size(778, 24)}

        ' ThirdTab's "clear formula" and "clear format" boxes (按文档重组).
        Private ReadOnly Property cToValues As CheckBox
            Get
                Return cClearFormula
            End Get
        End Property
        Private ReadOnly Property cNoFormat As CheckBox
            Get
                Return cClearFormat
            End Get
        End Property
        ' ThirdTab: files come from a folder.
        Private ReadOnly Property rbFromFolder As RadioButton
            Get
                Return WD_wjj
            End Get
        End Property
        ' T4: single files picked (no sub-folder search).
        Private ReadOnly Property wbThinkGeB As RadioButton
            Get
                Return Radiofiles
            End Get
        End Property
        ' T5 (隐藏工作表): names, sub-folder search, very-hidden.
        Private ReadOnly Property txtSheetNames As TextBox
            Get
                Return YC_text
            End Get
        End Property
        Private ReadOnly Property chkSubFolders As CheckBox
            Get
                Return YC_Czml
            End Get
        End Property
        Private ReadOnly Property chkVeryHidden As CheckBox
            Get
                Return StartupCheckBox
            End Get
        End Property

        Private Sub RefreshActiveSheetName()
            ExcelExport.AddinGlobals.RefreshLastSheetName()
        End Sub

        Private Function CountVisibleSheets(wb As Excel.Workbook) As Integer
            Dim n As Integer = 0
            For Each sheet As Object In wb.Sheets
                If sheet.Visible = Excel.XlSheetVisibility.xlSheetVisible Then n += 1
            Next
            Return n
        End Function

        Private Sub AddMissingControls(sender As Object, e As EventArgs) Handles MyBase.Load
            GroupBox5.Controls.Add(SC_R4)
            GroupBox5.Controls.Add(SC_TS2)
        End Sub

        Private Sub YC_RadioFold_CheckedChanged(sender As Object, e As EventArgs) Handles YC_RadioFold.CheckedChanged
            YC_Czml.Enabled = YC_RadioFold.Checked
        End Sub

        ' Button1 starts the job of the open tab.
        Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
            If TabControl1.SelectedTab Is T5 Then
                隐藏工作表()
            ElseIf TabControl1.SelectedTab Is ThirdTab Then
                按文档重组()
            End If
        End Sub
    End Class
End Namespace
