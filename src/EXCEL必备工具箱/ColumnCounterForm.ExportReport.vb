' Copies the form's settings into saved properties and keeps the condition groups' enabled state
' in step with their checkboxes. An export click calls ExportReport only when Excel has at least
' one workbook open. ExportReport saves each control's value with SaveSheetProperty, under a key
' read from the string table. While _isInitializing is True, both checkbox handlers leave the
' groups as they are.
Namespace EXCEL必备工具箱
    Partial Public Class ColumnCounterForm
        Inherits System.Windows.Forms.Form

        ''' <summary>
        ''' When True, ToggleSecondGroup and UpdateThirdGroup return without touching grpTJ2 or
        ''' grpTJ3.
        ''' </summary>
        Private _isInitializing As Boolean

        ''' <summary>
        ''' Settings are saved in a fixed order: the general options, then condition rows 1, 2 and
        ''' 3.
        ''' </summary>
        Private Sub ExportReport()
            Dim index1 As Integer
            Dim index2 As Integer
            Dim index3 As Integer
            Try
                SaveSheetProperty(ResourceStrings.StringTable.GetString(123238), tPZ.Text)
                SaveSheetProperty(ResourceStrings.StringTable.GetString(123264), CStr(nKSH.Value))
                ' This flag is inverted: checked saves "", and unchecked saves string 2462.
                SaveSheetProperty(ResourceStrings.StringTable.GetString(123292), CStr(IIf(cHLDXX.Checked, "", ResourceStrings.StringTable.GetString(2462))))
                SaveSheetProperty(ResourceStrings.StringTable.GetString(123320), CStr(IIf(chkSCXB.Checked, ResourceStrings.StringTable.GetString(10170), "")))
                ' SelectedIndex is -1 when nothing is selected, so CStr saves "-1". A selection of
                ' the third item saves "2".
                index1 = comTJ1.SelectedIndex
                SaveSheetProperty(ResourceStrings.StringTable.GetString(123354), cCOL1.Text)
                SaveSheetProperty(ResourceStrings.StringTable.GetString(123382), CStr(index1))
                SaveSheetProperty(ResourceStrings.StringTable.GetString(123412), tNR1.Text)
                index2 = comTJ2.SelectedIndex
                ' Rows 2 and 3 also save an enable flag (string 10170 when checked, else "") and
                ' their And/Or text.
                SaveSheetProperty(ResourceStrings.StringTable.GetString(123438), CStr(IIf(cUseTJ2.Checked, ResourceStrings.StringTable.GetString(10170), "")))
                SaveSheetProperty(ResourceStrings.StringTable.GetString(123470), comAndOR2.Text)
                SaveSheetProperty(ResourceStrings.StringTable.GetString(123506), cCOL2.Text)
                SaveSheetProperty(ResourceStrings.StringTable.GetString(123534), CStr(index2))
                SaveSheetProperty(ResourceStrings.StringTable.GetString(123564), tNR2.Text)
                index3 = comTJ3.SelectedIndex
                SaveSheetProperty(ResourceStrings.StringTable.GetString(123590), CStr(IIf(cUseTJ3.Checked, ResourceStrings.StringTable.GetString(10170), "")))
                SaveSheetProperty(ResourceStrings.StringTable.GetString(123622), comAndOR3.Text)
                SaveSheetProperty(ResourceStrings.StringTable.GetString(123658), cCOL3.Text)
                SaveSheetProperty(ResourceStrings.StringTable.GetString(123686), CStr(index3))
                SaveSheetProperty(ResourceStrings.StringTable.GetString(123716), tNR3.Text)
            Catch ex As Exception
                ' A failure stops the remaining saves, but values already saved are kept.
                ExcelExport.AddinGlobals.RestoreExcelState()
            End Try
        End Sub

        Private Sub ToggleSecondGroup(a As Object, b As EventArgs)
            If _isInitializing Then Exit Sub
            If cUseTJ2.Checked Then
                grpTJ2.Enabled = True
            Else
                grpTJ2.Enabled = False
            End If
        End Sub

        Private Sub UpdateThirdGroup(a As Object, b As EventArgs)
            If Not _isInitializing Then
                If cUseTJ3.Checked Then
                    grpTJ3.Enabled = True
                Else
                    grpTJ3.Enabled = False
                End If
            End If
        End Sub

        Private Sub OnExportClick(a As Object, b As EventArgs)
            Try
                ' Exceptions from this check or from ExportReport are caught and ignored, so the
                ' click shows nothing.
                If ExcelExport.AddinGlobals.ExcelApp.Workbooks.Count > 0 Then
                    ExportReport()
                End If
            Catch ex As Exception
            End Try
        End Sub
    End Class
End Namespace
