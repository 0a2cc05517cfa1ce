Namespace EXCEL必备工具箱
    ' The file-choice dialog that the merge and batch tools open modally (`New OptionSelectionState`,
    ' set its folder / sub-folder boxes and two option flags, ShowDialog, read SelectedCount).
    ' OK lets the user pick a folder (with
    ' or without sub-folders) or files; the chosen paths go to AddinGlobals.SelectionCache and
    ' WorkbookPaths from index 1, as the callers read them.
    Public Class OptionSelectionState
        Inherits Form

        Friend WithEvents cWJJ As New CheckBox With {.Name = "cWJJ", .Location = New Point(12, 12), .AutoSize = True}
        Friend WithEvents Czml As New CheckBox With {.Name = "Czml", .Location = New Point(12, 40), .AutoSize = True}
        Friend WithEvents OkButton As New Button With {.Name = "OkButton", .Location = New Point(12, 72), .Size = New Size(75, 23)}
        Public Option1_Checked As Boolean
        Public Option2_Checked As Boolean
        Public SelectedCount As Integer

        Friend ReadOnly Property WjjCheck As CheckBox
            Get
                Return cWJJ
            End Get
        End Property
        Friend ReadOnly Property CzmlCheck As CheckBox
            Get
                Return Czml
            End Get
        End Property
        Friend ReadOnly Property chkCzml As CheckBox
            Get
                Return Czml
            End Get
        End Property

        Public Sub New()
            Me.ClientSize = New Size(240, 108)
            Me.Controls.AddRange(New Control() {cWJJ, Czml, OkButton})
        End Sub

        Private Sub OkButton_Click(sender As Object, e As EventArgs) Handles OkButton.Click
            Validation.ExcelHelper.ShowPickDialog(cWJJ.Checked, Czml.Checked, True)
            SelectedCount = 0
            If TypeOf ExcelExport.AddinGlobals.SelectionCache Is String() Then
                ExcelExport.AddinGlobals.WorkbookPaths = ExcelExport.AddinGlobals.SelectionCache
                SelectedCount = UBound(ExcelExport.AddinGlobals.WorkbookPaths)
            End If
            Me.Close()
        End Sub
    End Class
End Namespace
