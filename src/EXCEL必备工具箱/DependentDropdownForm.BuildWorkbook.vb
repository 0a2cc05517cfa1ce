' Creates a new Excel workbook and fills three worksheets with labels, formulas, borders and
' list-type data validation, all taken from localized resource strings. It first makes sure at
' least three worksheets exist, then sets up sheet 1, sheet 3 and sheet 2 in that order. Each
' sheet is activated before its window-level settings are changed. Sheet 2 also gets an array
' formula that is auto-filled down a range, column settings, and a validation object that is
' adjusted through late binding. The run ends with a full recalculation, and any exception goes to
' the add-in's shared error reporter.
Imports Microsoft.VisualBasic.CompilerServices
Imports Excel = Microsoft.Office.Interop.Excel

Namespace EXCEL必备工具箱
Partial Public Class DependentDropdownForm
    Inherits Form

    ''' <summary>
    ''' Has an event-handler signature, but sender and e are never read, so any caller can invoke it
    ''' directly.
    ''' </summary>
    Private Sub BuildWorkbook(sender As Object, e As EventArgs)
        ' validation is typed Object because the column validation on sheet 2 is reached only
        ' through CallByName, and one reference is reused for the three late-bound steps.
        Dim ws1, ws2, ws3 As Excel.Worksheet, validation As Object
        Dim wb As Excel.Workbook

        Try
            ' Every Excel call goes through the add-in's shared application instance, and this
            ' With block also covers the final Calculate.
            With ExcelExport.AddinGlobals.ExcelApp
                .Workbooks.Add()
                ' Workbooks.Add makes the new workbook active, so ActiveWorkbook returns the one
                ' just created.
                wb = .ActiveWorkbook
                ' Sheets are addressed later by position 1 to 3, so the count must reach three.
                ' Two checks are enough when a new workbook starts with one or two worksheets: one
                ' sheet becomes three after both adds, and two sheets becomes three after the
                ' first.
                If wb.Worksheets.Count < 3 Then wb.Sheets.Add()
                If wb.Worksheets.Count < 3 Then wb.Sheets.Add()

                ' Sheets.Add activates the sheet it inserts in front of the active one, so in
                ' every starting case position 1 is the active sheet here. That is why sheet 1
                ' needs no Activate before its gridline setting.
                ws1 = CType(wb.Sheets(1), Excel.Worksheet)

                With ws1
                    ' Sheet names come from resource ids, so changing a name means changing the
                    ' resource text, not this code.
                    .Name = StringResources.StringResources.GetString(45076)

                    .Cells.Font.Name = StringResources.StringResources.GetString(30580)
                    .Rows.RowHeight = 24

                    .Range(GetText(17648)).Value = GetText(45092)
                    .Range(StringResources.StringResources.GetString(17864)).Value = StringResources.StringResources.GetString(45116)
                    .Range(GetText(17960)).Value = GetText(45128)
                    .Range(GetText(18000)).Value = StringResources.StringResources.GetString(45128)
                    .Range(StringResources.StringResources.GetString(18056)).Value = StringResources.StringResources.GetString(45136)
                    .Range(StringResources.StringResources.GetString(18152)).Value = GetText(45144)
                    .Range(StringResources.StringResources.GetString(18240)).Value = StringResources.StringResources.GetString(45152)
                    .Range(GetText(18416)).Value = GetText(45160)
                    .Range(GetText(18504)).Value = StringResources.StringResources.GetString(45170)
                    .Range(StringResources.StringResources.GetString(18584)).Value = GetText(45252)

                    ' Reads a property of the first cell by a resource-held name, then sets a
                    ' property on the result to True. Both member names are resolved at run time,
                    ' so a wrong resource string fails only when this line runs.
                    CallByName(CallByName(.Cells(1), StringResources.StringResources.GetString(45356), CallType.Get), StringResources.StringResources.GetString(45368), CallType.Let, True)
                    ' The same resource range receives both the borders and the centering, so the
                    ' table area can be changed in one place.
                    .Range(GetText(45380)).Borders.LineStyle = Excel.XlLineStyle.xlContinuous
                    .Range(GetText(45380)).HorizontalAlignment = Excel.Constants.xlCenter

                    ' ActiveWindow affects only the active sheet, so this hides gridlines on sheet
                    ' 1 alone.
                    ExcelExport.AddinGlobals.ExcelApp.ActiveWindow.DisplayGridlines = False

                    ' Makes a late-bound call on an object read from column 6, passing three named
                    ' arguments: the list validation type, the between operator and a
                    ' resource-supplied source string. The final True discards the return value.
                    NewLateBinding.LateCall(CallByName(.Columns(6), StringResources.StringResources.GetString(44644), CallType.Get), Nothing, StringResources.StringResources.GetString(8340), New Object() {Excel.XlDVType.xlValidateList, Excel.XlFormatConditionOperator.xlBetween, GetText(45394)}, New String() {StringResources.StringResources.GetString(8226), StringResources.StringResources.GetString(44668), StringResources.StringResources.GetString(44688)}, Nothing, Nothing, True)
                    .Range(StringResources.StringResources.GetString(18000)).Activate()
                End With
                ' Clearing the variable drops this code's reference to the sheet's COM object once
                ' setup is done.
                ws1 = Nothing

                ws3 = CType(wb.Sheets(3), Excel.Worksheet)
                ws3.Activate()

                ' Sheet 3 is named and filled before sheet 2, so anything sheet 2 writes later is
                ' entered after sheets 1 and 3 already have their names.
                With ws3
                    .Name = StringResources.StringResources.GetString(45418)
                    .Rows.RowHeight = 24

                    .Range(StringResources.StringResources.GetString(17648)).Value = GetText(45434)
                    .Range(GetText(17864)).Value = GetText(45116)
                    .Range(GetText(17960)).Value = GetText(45458)
                    .Range(StringResources.StringResources.GetString(17968)).Value = GetText(45466)
                    .Range(GetText(17976)).Value = GetText(45474)
                    .Range(GetText(17984)).Value = StringResources.StringResources.GetString(45482)
                    .Range(StringResources.StringResources.GetString(18000)).Value = GetText(45466)
                    .Range(GetText(18056)).Value = StringResources.StringResources.GetString(32704)
                    .Range(StringResources.StringResources.GetString(18064)).Value = StringResources.StringResources.GetString(45490)
                    .Range(GetText(18072)).Value = GetText(45498)
                    .Range(GetText(18080)).Value = StringResources.StringResources.GetString(45506)
                    .Range(StringResources.StringResources.GetString(18096)).Value = StringResources.StringResources.GetString(45514)
                    .Range(GetText(18152)).Value = StringResources.StringResources.GetString(32646)
                    .Range(GetText(18160)).Value = GetText(45514)
                    .Range(GetText(18168)).Value = StringResources.StringResources.GetString(45522)
                    .Range(StringResources.StringResources.GetString(18176)).Value = GetText(45530)
                    .Range(StringResources.StringResources.GetString(18240)).Value = GetText(45538)
                    .Range(GetText(18248)).Value = GetText(45546)
                    .Range(GetText(18256)).Value = GetText(45554)
                    .Range(GetText(18264)).Value = StringResources.StringResources.GetString(45562)
                    .Range(GetText(18336)).Value = GetText(33098)
                    .Range(StringResources.StringResources.GetString(18344)).Value = StringResources.StringResources.GetString(45570)
                    .Range(GetText(18352)).Value = StringResources.StringResources.GetString(45578)
                    .Range(GetText(18416)).Value = GetText(33482)
                    .Range(StringResources.StringResources.GetString(18432)).Value = GetText(45586)
                    .Range(StringResources.StringResources.GetString(18504)).Value = StringResources.StringResources.GetString(45594)
                    .Range(StringResources.StringResources.GetString(32880)).Value = GetText(45160)
                    .Range(StringResources.StringResources.GetString(32942)).Value = StringResources.StringResources.GetString(45602)
                    .Range(GetText(33000)).Value = StringResources.StringResources.GetString(45720)

                    CallByName(CallByName(.Cells(1), CStr(GetText(45356)), CallType.Get), StringResources.StringResources.GetString(45368), CallType.Let, True)
                    .Cells.Font.Name = GetText(30580)
                    ' The bold range and the bordered range come from separate resources, so they
                    ' can differ in size.
                    .Range(StringResources.StringResources.GetString(33050)).Font.Bold = True
                    .Range(StringResources.StringResources.GetString(45798)).Borders.LineStyle = Excel.XlLineStyle.xlContinuous

                    ExcelExport.AddinGlobals.ExcelApp.ActiveWindow.DisplayGridlines = False

                    .Range(StringResources.StringResources.GetString(45798)).HorizontalAlignment = Excel.Constants.xlCenter
                    ' Adds list validation with early binding; the alert style argument is left
                    ' out, so Excel's default applies. The list source is the fourth argument.
                    .Range(GetText(18000)).Validation.Add(Excel.XlDVType.xlValidateList, , Excel.XlFormatConditionOperator.xlBetween, GetText(45814))
                    .Range(GetText(18096)).Validation.Add(Excel.XlDVType.xlValidateList, , Excel.XlFormatConditionOperator.xlBetween, GetText(45838))
                    .Range(StringResources.StringResources.GetString(18096)).Activate()
                End With
                ws3 = Nothing

                ' Sheet 2 is set up last and stays the active sheet when the handler returns.
                ws2 = CType(wb.Sheets(2), Excel.Worksheet)
                ws2.Activate()

                With ws2
                    .Name = CStr(GetText(46026))
                    .Rows.RowHeight = 24

                    .Range(GetText(17648)).Value = StringResources.StringResources.GetString(46046)
                    .Range(StringResources.StringResources.GetString(17864)).Value = StringResources.StringResources.GetString(45116)
                    .Range(GetText(17960)).Value = GetText(46074)
                    .Range(StringResources.StringResources.GetString(18000)).Formula = StringResources.StringResources.GetString(45128)
                    .Range(StringResources.StringResources.GetString(18000)).Select()
                    ' Enters an array formula in one cell and then auto-fills it over a resource
                    ' range. The AutoFill target must include that source cell, or Excel raises an
                    ' error that ends up in the Catch block.
                    .Range(StringResources.StringResources.GetString(17968)).FormulaArray = StringResources.StringResources.GetString(46090)
                    .Range(GetText(17968)).AutoFill(.Range(StringResources.StringResources.GetString(46292)), Excel.XlAutoFillType.xlFillDefault)
                    .Range(StringResources.StringResources.GetString(18056)).Value = StringResources.StringResources.GetString(46306)
                    .Range(StringResources.StringResources.GetString(18152)).Value = StringResources.StringResources.GetString(46322)
                    .Range(GetText(18240)).Value = GetText(46338)
                    .Range(GetText(18336)).Value = GetText(46354)
                    .Range(GetText(18416)).Value = StringResources.StringResources.GetString(46382)
                    .Range(StringResources.StringResources.GetString(32830)).Value = GetText(45160)
                    .Range(StringResources.StringResources.GetString(32880)).Value = GetText(46406)
                    .Range(GetText(32942)).Value = StringResources.StringResources.GetString(46488)
                    .Range(StringResources.StringResources.GetString(33000)).Value = StringResources.StringResources.GetString(46630)
                    .Range(StringResources.StringResources.GetString(33050)).Value = StringResources.StringResources.GetString(46658)

                    CallByName(CallByName(.Cells(1), StringResources.StringResources.GetString(45356), CallType.Get), StringResources.StringResources.GetString(45368), CallType.Let, True)
                    .Range(StringResources.StringResources.GetString(46752)).Borders.LineStyle = Excel.XlLineStyle.xlContinuous

                    ExcelExport.AddinGlobals.ExcelApp.ActiveWindow.DisplayGridlines = False

                    ' Sets a resource-named property of columns 1 and 2 to 25 through late
                    ' binding.
                    CallByName(.Columns(1), StringResources.StringResources.GetString(12460), CallType.Let, 25)
                    CallByName(.Columns(2), StringResources.StringResources.GetString(12460), CallType.Let, 25)

                    ' Keeps the object read from column 6, so the call at 135 and the two property
                    ' sets after it all act on the same validation.
                    validation = CallByName(.Columns(6), CStr(GetText(44644)), CallType.Get)
                    NewLateBinding.LateCall(validation, Nothing, CStr(GetText(8340)), New Object() {Excel.XlDVType.xlValidateList, Excel.XlFormatConditionOperator.xlBetween, GetText(46766)}, New String() {CStr(GetText(8226)), CStr(GetText(44668)), CStr(GetText(44688))}, Nothing, Nothing, True)
                    ' Sets two further properties on that object, one to a resource string and one
                    ' to False. These run after the late-bound call, so they apply to the
                    ' validation it just created.
                    CallByName(validation, StringResources.StringResources.GetString(46790), CallType.Let, StringResources.StringResources.GetString(44096))
                    CallByName(validation, CStr(GetText(46818)), CallType.Let, False)
                    validation = Nothing

                    ' Sets a resource-named property of column 2 to True, again by name at run
                    ' time.
                    CallByName(.Columns(2), StringResources.StringResources.GetString(38530), CallType.Let, True)
                    .Cells.Font.Name = StringResources.StringResources.GetString(30580)
                    .Range(GetText(18000)).Activate()
                    ' Writes the cell's own formula text back as its value, which re-enters that
                    ' text as a fresh entry.
                    .Range(StringResources.StringResources.GetString(18000)).Value = .Range(StringResources.StringResources.GetString(18000)).Formula
                End With

                ' Application.Calculate recalculates all open workbooks, so the formulas and array
                ' formula written above show results right away.
                .Calculate()
                ws2 = Nothing
            End With
        Catch ex As Exception
            ' Any COM or late-binding failure stops setup at that step. The workbook built so far
            ' stays open, and only the shared reporter is told.
            ExcelExport.AddinGlobals.ReportError()
        End Try
    End Sub
End Class
End Namespace
