' Applies the form's page-setup choices to one worksheet passed in by the caller. Nearly every
' option is guarded by its checkbox, so an unchecked option leaves the sheet's current setting
' alone; horizontal and vertical centering and black-and-white are the exceptions and are always
' written. The order matters for header and footer text: the three-part clear runs first, the six
' section overload calls write new text next, and find-and-replace runs last so it also sees the
' newly written text.
Imports Microsoft.Office.Interop
Namespace EXCEL必备工具箱
Partial Public Class PageSetupForm
    Inherits System.Windows.Forms.Form

    Private Sub ApplyPageSetup(ByRef sht1 As Excel.Worksheet)
        Dim xlsheet As Excel.Worksheet, wb As Excel.Workbook, ps As Excel.PageSetup
        Dim st As String, ed As String
        Dim myRangeZoom As Integer
        Dim myPrinterx As Printing.PrintDocument
        ' With "only visible" checked, hidden and very hidden sheets are skipped before any change
        ' is made.
        If chkOnlyVisible.Checked Then
            If sht1.Visible <> Excel.XlSheetVisibility.xlSheetVisible Then Exit Sub
        End If
        xlsheet = sht1
        ' Cell fill and background picture changes happen only on sheets whose contents are not
        ' protected.
        If Not sht1.ProtectContents Then
            If chkClearFill.Checked Then
                xlsheet.Cells.Interior.ColorIndex = Excel.Constants.xlNone
            End If
            If BjtpCheckBox.Checked Then
                xlsheet.SetBackgroundPicture(txtBJTP.Text)
            End If
            ' Removal runs after setting, so if both boxes are checked the sheet ends with no
            ' background picture.
            If chkDellBJTP.Checked = True Then
                xlsheet.SetBackgroundPicture("")
            End If
        End If
        xlsheet = Nothing
        ps = sht1.PageSetup
        If cSZFXN.Checked Then
            ps.Orientation = Excel.XlPageOrientation.xlPortrait
        End If
        If HX.Checked Then
            ps.Orientation = Excel.XlPageOrientation.xlLandscape
        End If
        If cTOP.Checked Then
            ' Margins are entered in centimetres, divided by 2.54 to get inches, then converted to
            ' points; 2.54 cm becomes 1 inch, which is 72 points. Val reads non-numeric text as 0,
            ' which gives a zero margin.
            ps.TopMargin = ExcelExport.AddinGlobals.ExcelApp.InchesToPoints(Val(vTOP.Text) / 2.54)
        End If
        If cBOT.Checked Then
            ps.BottomMargin = ExcelExport.AddinGlobals.ExcelApp.InchesToPoints(Val(vBOT.Text) / 2.54)
        End If
        If cLEFT.Checked Then
            ps.LeftMargin = ExcelExport.AddinGlobals.ExcelApp.InchesToPoints(Val(vLEFT.Text) / 2.54)
        End If
        If cRIGHT.Checked Then
            ps.RightMargin = ExcelExport.AddinGlobals.ExcelApp.InchesToPoints(Val(vRIGHT.Text) / 2.54)
        End If
        If YM.Checked Then
            ps.HeaderMargin = ExcelExport.AddinGlobals.ExcelApp.InchesToPoints(Val(FooterTextBox.Text) / 2.54)
        End If
        If YJ.Checked Then
            ps.FooterMargin = ExcelExport.AddinGlobals.ExcelApp.InchesToPoints(Val(vFOOT.Text) / 2.54)
        End If
        If cSFBL.Checked = True Then
            myRangeZoom = CInt(cZHBL.Value)
            ps.Zoom = myRangeZoom
            If ExcelExport.AddinGlobals.IsWpsHost Then
                myRangeZoom = CInt(ps.Zoom)
            End If
        End If
        ' Setting Zoom to False makes Excel use the FitToPages values, and False on one dimension
        ' leaves that dimension unconstrained. These three blocks cover width only, height only
        ' and both; if neither box is checked, the zoom set above stays in effect, and if one is
        ' checked it overrides that zoom.
        If SWK.Checked And Not SWG.Checked Then
            ps.Zoom = False
            ps.FitToPagesWide = 1
            ps.FitToPagesTall = False
        End If
        If Not SWK.Checked And SWG.Checked Then
            ps.Zoom = False
            ps.FitToPagesWide = False
            ps.FitToPagesTall = 1
        End If
        If SWK.Checked And SWG.Checked Then
            ps.Zoom = False
            ps.FitToPagesWide = 1
            ps.FitToPagesTall = 1
        End If
        If cGRXJNC.Checked Then
            ps.CenterHorizontally = True
        Else
            ps.CenterHorizontally = False
        End If
        If cGRCZNJ.Checked Then
            ps.CenterVertically = True
        Else
            ps.CenterVertically = False
        End If
        If BorderCheckBox.Checked Then
            ps.BlackAndWhite = True
        Else
            ps.BlackAndWhite = False
        End If
        ' The paper is matched by display name against the default printer's paper sizes, and the
        ' first match's RawKind is cast to Excel's paper size code. If no name matches, the paper
        ' size is not changed.
        If cCZWJ.Checked = True Then
            myPrinterx = New Printing.PrintDocument
            For Each mySize As Printing.PaperSize In myPrinterx.PrinterSettings.PaperSizes
                If PaperSize.Text = mySize.PaperName Then
                    ps.PaperSize = CType(mySize.RawKind, Excel.XlPaperSize)
                    Exit For
                End If
            Next
            myPrinterx = Nothing
        End If
        If ImageScaleCheckBox.Checked Then
            ' The first option gives down-then-over page order; otherwise the order is
            ' over-then-down.
            ps.Order = IIf(RB状态一.Checked = True, Excel.XlOrder.xlDownThenOver, Excel.XlOrder.xlOverThenDown)
        End If
        If chkClearYM.Checked = True Then
            ps.LeftHeader = ""
            ps.CenterHeader = ""
            ps.RightHeader = ""
        End If
        If chkClearYJ.Checked = True Then
            ps.LeftFooter = ""
            ps.CenterFooter = ""
            ps.RightFooter = ""
        End If
        ApplyPageSetup(sht1, YMleft)
        ApplyPageSetup(sht1, YMmiddle)
        ApplyPageSetup(sht1, YMright)
        ApplyPageSetup(sht1, HeaderLeftText)
        ApplyPageSetup(sht1, YJmiddle)
        ApplyPageSetup(sht1, YJright)
        If YMYJreplaceCheck.Checked = True Then
            st = txtReplaceFrom.Text
            ed = txtReplaceTo.Text
            ' Identical from and to text skips the replacement, because it would change nothing.
            If st <> ed Then
                ps.LeftHeader = Replace(ps.LeftHeader, st, ed)
                ps.CenterHeader = Replace(ps.CenterHeader, st, ed)
                ps.RightHeader = Replace(ps.RightHeader, st, ed)
                ps.LeftFooter = Replace(ps.LeftFooter, st, ed)
                ps.CenterFooter = Replace(ps.CenterFooter, st, ed)
                ps.RightFooter = Replace(ps.RightFooter, st, ed)
            End If
        End If
        ' The print area and title rows and columns are passed to Excel exactly as typed, with no
        ' validation here.
        If cDYQY.Checked Then
            ps.PrintArea = PrintAreaText.Text
        End If
        If cDDBTH.Checked Then
            ps.PrintTitleRows = PrintTitlesText.Text
        End If
        If AutoScaleCheckBox.Checked Then
            ps.PrintTitleColumns = HeaderTextBox.Text
        End If
        ps = Nothing
    End Sub
End Class
End Namespace
