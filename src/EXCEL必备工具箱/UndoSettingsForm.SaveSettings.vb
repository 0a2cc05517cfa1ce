Imports Microsoft.Office.Core
Imports Microsoft.VisualBasic.CompilerServices
Imports ExcelExport

Namespace EXCEL必备工具箱
    Partial Public Class UndoSettingsForm
        Inherits System.Windows.Forms.Form

        Public WithEvents Frame1 As System.Windows.Forms.GroupBox
        Public WithEvents Option5 As System.Windows.Forms.RadioButton
        Public WithEvents Option4 As System.Windows.Forms.RadioButton
        Friend WithEvents Panel1 As System.Windows.Forms.Panel

        Private Sub RefreshDocumentProperties(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Command1.Click
            Dim files As List(Of String)
            Dim fileName As String
            Dim lastIndex As Integer
            Dim index As Integer
            Dim controlCount As Integer
            Dim menuBar As CommandBar
            Dim i As Integer
            Dim prop As DocumentProperty
            Try
                ' All option settings are saved before any file dialog opens, so they persist even
                ' when the file pick is cancelled or fails.
                Dim sheetSetting As String
                If GetOption6(Me).Checked Then
                    sheetSetting = CStr(GetResourceString(628956))
                Else
                    sheetSetting = ""
                End If
                AddinGlobals.SaveSetting(ResourceStrings.StringTable.GetString(628514), sheetSetting)

                Dim checkSetting As String
                If Not Check1.Checked Then
                    checkSetting = ResourceStrings.StringTable.GetString(628974)
                Else
                    checkSetting = ""
                End If
                AddinGlobals.SaveSetting(ResourceStrings.StringTable.GetString(628832), checkSetting)
                AddinGlobals.SaveSetting(CStr(GetResourceString(628856)), CStr(IIf(GetHeaderLabel(Me).Checked, ResourceStrings.StringTable.GetString(10170), "")))
                AddinGlobals.SaveSetting(ResourceStrings.StringTable.GetString(628920), CStr(GetStatusCombo(Me).Text))
                SaveSetting(GetResourceString(628938), CStr(GetRowValue(Me).Value))
                SaveSetting(ResourceStrings.StringTable.GetString(628878), CStr(IIf(GetOptionCheck(Me).Checked, ResourceStrings.StringTable.GetString(10170), "")))
                AddinGlobals.SaveSetting(CStr(GetResourceString(628900)), CStr(IIf(CheckZX.Checked, GetResourceString(10170), "")))

                If GetOption4(Me).Checked And Option2.Checked Then
                    AddinGlobals.SelectionCache = Nothing
                    If AddinGlobals.IsWpsHost Then
                        AddinGlobals.SelectionCache = AddinGlobals.ExcelApp.GetOpenFilename(GetResourceString(56358), , GetResourceString(628988), , True)
                    Else
                        AddinGlobals.SelectionCache = AddinGlobals.ExcelApp.GetOpenFilename(ResourceStrings.StringTable.GetString(56422), , ResourceStrings.StringTable.GetString(628988), , True)
                    End If
                    If TypeName(AddinGlobals.SelectionCache) = CStr(GetResourceString(39952)) Then
                        ' Excel's GetOpenFilename returns False instead of an array when the user
                        ' cancels, so the stored file list is left untouched.
                        If AddinGlobals.SelectionCache = False Then Exit Sub
                    End If
                    ' An array with an upper bound of 0 also exits before any existing property is
                    ' deleted.
                    If UBound(CType(AddinGlobals.SelectionCache, Array), 1) = 0 Then Exit Sub

                    files = New List(Of String)
                    For Each fileName In AddinGlobals.SelectionCache
                        If Strings.Left(LCase(fileName), 2) <> CStr(GetResourceString(16850)) Then
                            ' The open workbook is never recorded as one of its own linked files.
                            If fileName <> AddinGlobals.ExcelApp.ActiveWorkbook.FullName Then
                                files.Add(fileName)
                            End If
                        End If
                    Next
                    AddinGlobals.SelectionCache = Nothing

                    ' If filtering leaves no files, an error is shown and the form closes.
                    ' Settings saved above stay saved and the old properties stay.
                    If GetListCount(files) = 0 Then
                        MsgBox(GetResourceString(629014), MsgBoxStyle.Critical, ResourceStrings.StringTable.GetString(248062))
                        Me.Close()
                        Exit Sub
                    End If

                    ' Old properties with this 3-character prefix are removed first, so a shorter
                    ' new list leaves no stale entries behind.
                    For i = CInt(AddinGlobals.ExcelApp.ActiveWorkbook.CustomDocumentProperties.Count) To 1 Step -1
                        prop = CType(AddinGlobals.ExcelApp.ActiveWorkbook.CustomDocumentProperties(i), DocumentProperty)
                        If Strings.Left(prop.Name, 3) = ResourceStrings.StringTable.GetString(49314) Then prop.Delete()
                    Next

                    ' Property names are numbered from 1. For example, three files give suffixes
                    ' 1, 2 and 3.
                    lastIndex = files.Count - 1
                    For index = 0 To lastIndex
                        If files(index) <> AddinGlobals.ExcelApp.ActiveWorkbook.FullName Then
                            If Strings.Left(LCase(files(index)), 2) <> CStr(GetResourceString(16850)) Then
                                Dim args As Object() = New Object() {ResourceStrings.StringTable.GetString(49314) & CStr(index + 1), False, MsoDocProperties.msoPropertyTypeString, files(index)}
                                Dim argNames As String() = New String() {ResourceStrings.StringTable.GetString(8238), CStr(GetResourceString(81648)), ResourceStrings.StringTable.GetString(8226), CStr(GetResourceString(21678))}
                                Dim copyBack As Boolean() = New Boolean() {False, False, False, True}
                                ' This is a late-bound Add with named arguments. Because copyBack
                                ' is True for the fourth argument, a value written back to it
                                ' replaces files(index).
                                NewLateBinding.LateCall(AddinGlobals.ExcelApp.ActiveWorkbook.CustomDocumentProperties, Nothing, CStr(GetResourceString(8340)), args, argNames, Nothing, copyBack, True)
                                If copyBack(3) Then files(index) = CStr(args(3))
                            End If
                        End If
                    Next
                End If

                menuBar = AddinGlobals.ExcelApp.CommandBars(ResourceStrings.StringTable.GetString(578692))
                controlCount = GetCommandBarCount(menuBar.Controls)
                For i = 1 To controlCount
                    ' The match uses only the last 8 characters of the caption, and only the first
                    ' matching control is configured.
                    If Strings.Right(menuBar.Controls(i).Caption, 8) = CStr(GetResourceString(578704)) Then
                        ConfigureCommandButton(CType(menuBar.Controls(i), CommandBarButton))
                        If GetOption3(Me).Checked Then
                            AddinGlobals.GetMenuButton().Caption = ResourceStrings.StringTable.GetString(578724)
                        End If
                        ' If both options are checked, this caption wins because it is set last.
                        If Option4.Checked Then
                            AddinGlobals.GetMenuButton().Caption = CStr(GetResourceString(578748))
                        End If
                        AddinGlobals.GetMenuButton().Visible = True
                        Exit For
                    End If
                Next
                menuBar = Nothing
                ' The form closes before the confirmation message appears.
                Me.Close()
                MsgBox(GetResourceString(629066), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(248062))
            Catch ex As Exception
                ' Any failure goes to HandleError, and steps already done are not rolled back.
                AddinGlobals.ReportError()
            End Try
        End Sub

        Private Sub CloseForm(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bExit.Click
            Me.Close()
        End Sub

        Private Sub ApplySelectedItem(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles List1.SelectedIndexChanged
            ' Each handler does nothing while _isBusy is set.
            If _isBusy Then Return
            If DirectCast(GetList1(Me), ListBox).Items.Count < 1 Then Return
            ' The tooltip shows the full text of the selected item.
            GetToolTip1(Me).SetToolTip(DirectCast(GetList1(Me), Control), CStr(List1.Items(List1.SelectedIndex)))
        End Sub

        Private Sub DisableOptionFrame(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Option3.CheckedChanged
            If _isBusy Then Return
            ' This handler only ever disables the frame. EnableOptionFrame is the only handler
            ' shown that enables it again, and both act only when the sender's named property
            ' reads True.
            If CBool(CallByName(sender, CStr(GetResourceString(10196)), CallType.Get)) Then
                Frame1.Enabled = False
            End If
        End Sub

        Private Sub EnableOptionFrame(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Option4.CheckedChanged
            If _isBusy Then Return
            If CBool(CallByName(sender, CStr(GetResourceString(10196)), CallType.Get)) Then
                GetFrame1(Me).Enabled = True
            End If
        End Sub

        Private Sub OnFifthOptionChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Option5.CheckedChanged
            If _isBusy Then Return
            ' Check1 and Panel1 stay enabled only while Option5 is not checked.
            If Option5.Checked Then
                Check1.Enabled = False
                Panel1.Enabled = False
            Else
                Check1.Enabled = True
                Panel1.Enabled = True
            End If
        End Sub

        Private Sub CenterForm(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
            AddinGlobals.CenterForm(Me)
        End Sub

    End Class
End Namespace
