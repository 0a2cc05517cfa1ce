' Writes custom header and footer text and pictures into an Excel worksheet's page setup, and
' keeps the form's option controls in step with each other. ApplyPageSetup rewrites a text box's
' tokens through a fixed chain of replacements and one regex, switches PrintCommunication off, and
' hands each of six stored picture paths to ApplyPicture. It then writes the text to the header or
' footer section that the box's Name selects. ApplyPicture attaches the file and, for scales other
' than 100, sizes it from the image's pixels and _imageDpi. Change handlers act only after the
' first Paint sets _initialized, so control setup during load does not fire their side effects.
Imports System.IO
Imports System.Text.RegularExpressions
Imports Excel = Microsoft.Office.Interop.Excel

Namespace EXCEL必备工具箱
Partial Class PageSetupForm
    Inherits System.Windows.Forms.Form

    'Insert Pictures and Settings into Page
    '插入与页面设置相关的图片的自定义函数
    Private Sub ApplyPageSetup(ByRef sheet As Excel.Worksheet, ByVal box As TextBox)
        ' Any exception turns PrintCommunication back on and goes to ReportError without being
        ' rethrown, so the caller never sees a failure.
        Try
            Dim headerText As String = box.Text
            ' Empty text exits before the page setup is touched, so this box's pictures are
            ' skipped as well.
            If headerText = "" Then Exit Sub
            ' The replacements run in a fixed order, and each later search sees the output of the
            ' earlier ones, so reordering them can change the result.
            headerText = Replace(headerText, ResourceStrings.StringTable.GetString(40374), ResourceStrings.StringTable.GetString(56636))
            headerText = Replace(headerText, ResourceStrings.StringTable.GetString(272856), ResourceStrings.StringTable.GetString(38604))
            headerText = Replace(headerText, ResourceStrings.StringTable.GetString(272870), CStr(WrapIndex(22238)))
            headerText = Replace(headerText, ResourceStrings.StringTable.GetString(272882), ResourceStrings.StringTable.GetString(56660))
            headerText = Replace(headerText, ResourceStrings.StringTable.GetString(272894), ResourceStrings.StringTable.GetString(56684))
            headerText = Replace(headerText, ResourceStrings.StringTable.GetString(272906), CStr(WrapIndex(22274)))
            headerText = Replace(headerText, ResourceStrings.StringTable.GetString(272918), CStr(WrapIndex(22204)))
            headerText = Replace(headerText, CStr(WrapIndex(272624)), ResourceStrings.StringTable.GetString(22280))
            headerText = Replace(headerText, ResourceStrings.StringTable.GetString(272932), CStr(WrapIndex(146028)))
            headerText = Replace(headerText, ResourceStrings.StringTable.GetString(272950), ResourceStrings.StringTable.GetString(146028))
            headerText = Replace(headerText, ResourceStrings.StringTable.GetString(272968), ResourceStrings.StringTable.GetString(146028))
            ' The regex replacement runs only when the pattern matches; otherwise the text keeps
            ' what the plain replacements produced.
            If Regex.IsMatch(headerText, ResourceStrings.StringTable.GetString(272636)) Then
                headerText = New Regex(CStr(WrapIndex(272646))).Replace(headerText, CStr(WrapIndex(22280)))
            End If

            Dim Pagesetup As Excel.PageSetup = sheet.PageSetup
            ' With PrintCommunication off, Excel holds the page setup changes and sends them to
            ' the printer together once it is switched back on.
            ExcelExport.AddinGlobals.ExcelApp.PrintCommunication = False

            ' All six picture slots are checked on every call, whichever box was passed, and a
            ' slot is set only when its stored path is non-empty.
            If _leftHeaderPath <> "" Then
                ApplyPicture(_leftHeaderPath, _leftHeaderScale, Pagesetup.LeftHeaderPicture)
            End If
            If _centerHeaderPath <> "" Then
                ApplyPicture(_centerHeaderPath, _centerHeaderScale, Pagesetup.CenterHeaderPicture)
            End If
            If _pendingCaption <> "" Then
                ApplyPicture(_pendingCaption, _pendingWidth, Pagesetup.RightHeaderPicture)
            End If
            If _leftFooterPath <> "" Then
                ApplyPicture(_leftFooterPath, _leftFooterScale, Pagesetup.LeftFooterPicture)
            End If
            If _centerFooterPath <> "" Then
                ApplyPicture(_centerFooterPath, _centerFooterScale, Pagesetup.CenterFooterPicture)
            End If
            If _pendingTag <> "" Then
                ApplyPicture(_pendingTag, _pendingScale, Pagesetup.RightFooterPicture)
            End If

            ' The box's Name alone picks the target section. The checks are independent, so a name
            ' matching none of them leaves the text unwritten, although the pictures were still
            ' applied.
            If box.Name = CStr(WrapIndex(271062)) Then
                Pagesetup.LeftHeader = headerText
            End If
            If box.Name = CStr(WrapIndex(271042)) Then
                Pagesetup.CenterHeader = headerText
            End If
            If box.Name = ResourceStrings.StringTable.GetString(271024) Then
                Pagesetup.RightHeader = headerText
            End If
            If box.Name = CStr(WrapIndex(270990)) Then
                Pagesetup.LeftFooter = headerText
            End If
            If box.Name = ResourceStrings.StringTable.GetString(270962) Then
                Pagesetup.CenterFooter = headerText
            End If
            If box.Name = CStr(WrapIndex(270936)) Then
                Pagesetup.RightFooter = headerText
            End If

            ' PrintCommunication is restored here on success and in the Catch on failure.
            ExcelExport.AddinGlobals.ExcelApp.PrintCommunication = True
            Pagesetup = Nothing
        Catch ex As Exception
            ExcelExport.AddinGlobals.ExcelApp.PrintCommunication = True
            ExcelExport.AddinGlobals.ReportError()
        End Try
    End Sub
    ''' <summary>
    ''' A missing or zero-length file returns False before the graphic is touched. True is returned
    ''' only after a resize, so a scale of 100 returns False even though Filename was set.
    ''' </summary>
    Private Function ApplyPicture(ByVal Path As String, ByVal Width As Integer, ByRef PIC As Excel.Graphic) As Boolean
        ApplyPicture = False
        If File.Exists(Path) = False Then
            Return False
        End If
        If New FileInfo(Path).Length = 0 Then
            Return False
        End If
        PIC.Filename = Path
        ' Size in points is pixels times scale divided by DPI times 72; for example 800 px at
        ' Width 50 and _imageDpi 96 gives 800*0.5/96*72 = 300.
        If Width <> 100 Then
            Dim pict As Image = Nothing
            Try
                pict = Image.FromFile(Path)
            Catch ex As Exception
                ' When the first load throws, RepairImage is called and the load is retried once,
                ' only if that call returns an empty string. An error on the retry propagates to
                ' ApplyPageSetup's Catch.
                If RIclass.RepairImage(Path) = "" Then
                    pict = Image.FromFile(Path)
                End If
            End Try
            If pict IsNot Nothing Then
                With PIC
                    .Width = (pict.Width * (Width / 100)) / _imageDpi * 72
                    .Height = (pict.Height * (Width / 100)) / _imageDpi * 72
                End With
                ApplyPicture = True
            End If
            ' Disposing the Image releases the file handle that Image.FromFile keeps open.
            If pict IsNot Nothing Then pict.Dispose()
        End If
    End Function
    Private Sub OnOption3CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Option3's caption follows MH's state and switches between two resource strings.
        If MH.Checked Then
            Option3.Text = ResourceStrings.StringTable.GetString(272986)
        Else
            Option3.Text = ResourceStrings.StringTable.GetString(273036)
        End If
    End Sub
    Private Sub OnHeaderFieldsChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If _initialized = True Then
            ' The sender's property is read late-bound by name, so any control exposing it can
            ' share this handler. When it is True, cSFBL is cleared and vSFBL disabled.
            If CBool(CallByName(sender, CStr(WrapIndex(22030)), CallType.Get)) = True Then
                cSFBL.Checked = False
                vSFBL.Enabled = False
            End If
        End If
    End Sub

    Private Sub OnFooterFieldsChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If _initialized = True Then
            ' Checking cSFBL clears SWK and SWG and enables vSFBL, so vSFBL can be edited only
            ' while cSFBL is checked.
            If cSFBL.Checked Then
                SWK.Checked = False
                SWG.Checked = False
                vSFBL.Enabled = True
            Else
                vSFBL.Enabled = False
            End If
        End If
    End Sub

    Private Sub SyncLeftHeaderBox(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If _initialized = True Then
            ' This and the following Sync handlers each check one associated option once a related
            ' control changes, which selects the mode the user is editing.
            GetSheetFitCheck(Me).Checked = True
        End If
    End Sub

    Private Sub SyncOption2Checked(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If _initialized = True Then
            Option2.Checked = True
        End If
    End Sub


    Private Sub SyncTopControl(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If _initialized = True Then
            cTOP.Checked = True
        End If
    End Sub

    Private Sub SyncBottomControl(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If _initialized = True Then
            cBOT.Checked = True
        End If
    End Sub

    Private Sub SyncLeftCheck(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If _initialized = True Then
            GetLeftCheck(Me).Checked = True
        End If
    End Sub

    Private Sub SyncRightControl(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If _initialized = True Then
            cRIGHT.Checked = True
        End If
    End Sub

    Private Sub SyncCenterControl(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If _initialized = True Then
            GetHeaderGroup(Me).Checked = True
        End If
    End Sub


    Private Sub SyncLeftLabel(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If _initialized = True Then
            GetFooterPanel(Me).Checked = True
        End If
    End Sub

    Private Sub SyncOption3Checked(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If _initialized = True Then
            Option3.Checked = True
        End If
    End Sub

    Private Sub InitializeOnPaint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs)
        If _initialized = False Then
            ' Option1 is checked before _initialized is set, so the change handlers, which check
            ' the flag, ignore this default selection.
            GetOption1(Me).Checked = True
            _initialized = True
        End If
    End Sub
    Private Sub OnFormLoad(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Load only runs PrepareSheet; default option selection waits for the first Paint.
        PrepareSheet(Me)
    End Sub
    Private Sub OnHelpLinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        ' Shows a fixed informational message from the resource table.
        MsgBox(ResourceStrings.StringTable.GetString(273268), MsgBoxStyle.Information, WrapIndex(380))
    End Sub
End Class
End Namespace
