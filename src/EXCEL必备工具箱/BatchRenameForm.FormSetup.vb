Imports System.Text
Imports Microsoft.VisualBasic.CallType
Imports Microsoft.VisualBasic.ApplicationServices
Namespace EXCEL必备工具箱
Partial Public Class BatchRenameForm
    Inherits System.Windows.Forms.Form

    Dim Loading As Object
    Public WithEvents SSTab1 As TabControl
    Public WithEvents Picture1 As Panel
    Public WithEvents Achk As CheckBox

    Private Sub DrawTabItem(sender As Object, e As DrawItemEventArgs)
        ExcelExport.AddinGlobals.DrawTabHeader(Me, sender, e)
    End Sub

    Private Sub ConfigureTabs(ByRef tSSTab As TabControl)
        Dim LastIndex As Integer, I As Integer
        Dim DpiScale As Double
        Dim tPage As TabPage

        Try
            If tSSTab.RowCount > 1 Then
                tSSTab.SizeMode = TabSizeMode.FillToRight
            Else
                LastIndex = tSSTab.TabPages.Count - 1
                For I = 0 To LastIndex
                    ' The suffix is appended only when missing, so calling this again on the same
                    ' strip never stacks it.
                    If Not tSSTab.TabPages(I).Text.EndsWith(CStr(GetIndexedValue(92354))) Then
                        tPage = tSSTab.TabPages(I)
                        tPage.Text = tPage.Text & CStr(GetIndexedValue(92354))
                    End If
                Next
            End If

            tSSTab.DrawMode = TabDrawMode.OwnerDrawFixed
            Using DpiGraphics As Graphics = Graphics.FromHwnd(Me.Handle)
                DpiScale = DpiGraphics.DpiX / 96
            End Using
            ' Height is 25 px up to 96 DPI, otherwise 20 px scaled; 144 DPI gives 1.5 x 20 = 30
            ' px, 120 DPI gives 25 px.
            tSSTab.ItemSize = New Size(tSSTab.ItemSize.Width, CInt(IIf(DpiScale <= 1, 25, 20 * DpiScale)))
        Catch ex As Exception
            ExcelExport.AddinGlobals.ReportError()
        End Try
    End Sub

    Private Sub HandleFormLoad(sender As Object, e As EventArgs)
        Dim Title As String

        Me.Icon = ExcelExport.AddinGlobals.GetFormIcon(Me)
        ' Val gives 0 for an empty or non-numeric stored value, which selects the first tab.
        TabControl1.SelectedIndex = CInt(Val(ExcelExport.AddinGlobals.ReadSetting(ResourceStrings.StringTable.GetString(593378))))

        Title = CStr(ExcelExport.AddinGlobals.ReadSetting(ResourceStrings.StringTable.GetString(17186)))
        ' The empty check matters because every computer name contains the empty string.
        If Title <> "" Then
            If My.Computer.Name.Contains(Title) Then
                LabelStatus.Text = Title
                NameTemplateBox.Text = Title
            End If
        End If

        ConfigureTabs(SSTab1)
        ConfigureTabs(SSTab2)
        ConfigureTabs(ML_TabControl)

        ' Tab changes are saved only once this is False.
        Loading = False
    End Sub

    Private Sub ShowMessageIfEnabled(sender As Object, e As EventArgs)
        If Loading = False Then
            ExcelExport.AddinGlobals.SaveSetting(ResourceStrings.StringTable.GetString(593378), CStr(TabControl1.SelectedIndex))
        End If
    End Sub

    Private Sub UpdatePictureVisibility(sender As Object, e As EventArgs)
        ' An indeterminate state leaves the panel as it was.
        If Achk.CheckState = CheckState.Unchecked Then '不显示
            Picture1.Visible = False
        End If
        If Achk.CheckState = CheckState.Checked Then '显示
            Picture1.Visible = True
        End If
    End Sub

    Public Function GetParentFolder(ByRef FileName As String) As String
        Dim I As Integer

        GetParentFolder = ""

        I = Len(FileName)
        ' Scans from the end, so the cut is at the last separator; text before it is returned.
        Do While I >= 1
            If Mid(FileName, I, 1) = ResourceStrings.StringTable.GetString(16858) Then
                GetParentFolder = Strings.Left(FileName, I - 1)
                Exit Do
            End If
            I = I - 1
        Loop

        ' With no separator, or one only at position 1, the whole input is returned.
        If GetParentFolder = "" Then
            GetParentFolder = FileName
        End If

    End Function

    Public Function GetFileName(ByRef FileName As String) As String
        Dim I As Integer

        GetFileName = ""

        I = Len(FileName)
        ' Text after the last match is returned; it stays empty with no match or a match at the
        ' end.
        Do While I >= 1
            If Mid(FileName, I, 1) = CStr(GetIndexedValue(16858)) Then
                GetFileName = Strings.Right(FileName, Len(FileName) - I)
                Exit Do
            End If
            I = I - 1
        Loop

    End Function

    Private Sub OpenHelp(sender As Object, e As EventArgs)
        Me.Close()
    End Sub

    Private Sub OnCancelClicked(sender As Object, e As EventArgs)
        ExcelExport.AddinGlobals.ShowHelp(Me)
    End Sub

    Private Sub OnOkClicked(sender As Object, e As EventArgs)
        ExcelExport.AddinGlobals.ShowHelp(Me)
    End Sub

    Private Sub OnHelpRequested(sender As Object, e As EventArgs)
        Me.Close()
    End Sub

    Private Sub OnNoOpClick(sender As Object, e As EventArgs)

    End Sub
End Class
End Namespace
