' Counts the shapes on the active sheet, within the current range selection or across every
' worksheet of the active workbook, depending on which radio button is checked. Button2_Click
' picks the scope, walks the matching shapes and passes each one to Sel_pic, which bumps ByRef
' counters by shape type. While counting, the form is hidden and screen updating is off.
' Afterwards the form is shown again or closed, and a message box reports the totals.
Imports Excel = Microsoft.Office.Interop.Excel

Namespace EXCEL必备工具箱
Public Class ShapeCounterForm

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ExcelExport.AddinGlobals.ShowHelp(Me)
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        ' shapeCount rises for every shape visited, including types outside the five categories,
        ' so the total can exceed their sum: two pictures and one group give total 3 and picture
        ' 2.
        Dim shapeCount, autoShapeCount, pictureCount, chartCount, textBoxCount, controlCount As Integer
        Dim Sheet As Excel.Worksheet
        Dim Msha As Excel.Application
        Dim tem As Excel.Shape

        ' When GetKeyState(17) is negative, HelpForm opens tagged with the clicked button's
        ' name and nothing is counted.
        If ExcelExport.AddinGlobals.GetKeyState(17) < 0 Then
            Dim frm As New HelpForm
            frm.Tag = sender.Name
            frm.Show()
            Exit Sub
        End If

        shapeCount = 0
        autoShapeCount = 0
        pictureCount = 0
        chartCount = 0
        textBoxCount = 0
        controlCount = 0

        Try
            ' s only labels the result message. If no radio button is checked, no loop runs and
            ' every count is reported as 0.
            Dim s As String = ""
            Sheet = CType(ExcelExport.AddinGlobals.ExcelApp.ActiveSheet, Excel.Worksheet)
            If FirstRadio.Checked Then
                s = "全部删除"
            End If
            If SecondRadio.Checked Then
                s = "删除所选对象"
            End If
            If ThirdRadio.Checked Then
                s = "所有工作表"
            End If

            Me.Hide()
            Msha = ExcelExport.AddinGlobals.ExcelApp
            Msha.ScreenUpdating = False

            If FirstRadio.Checked Then
                ' If the selection is not a Range, such as a selected shape, nothing is counted in
                ' this mode.
                If TypeName(Msha.Selection) = "Range" Then
                    For Each tem In Sheet.Shapes
                        ' A shape is matched only by its top-left cell, so a shape that overlaps
                        ' the selection but starts outside it is skipped.
                        If Msha.Intersect(tem.TopLeftCell, Msha.Selection) IsNot Nothing Then
                            shapeCount += 1
                            Sel_pic(tem, autoShapeCount, pictureCount, chartCount, textBoxCount, controlCount)
                        End If
                    Next
                End If
            End If

            If SecondRadio.Checked Then
                For Each tem In Sheet.Shapes
                    shapeCount += 1
                    Sel_pic(tem, autoShapeCount, pictureCount, chartCount, textBoxCount, controlCount)
                Next
            End If

            If ThirdRadio.Checked Then
                ' This reuses Sheet and walks only the Worksheets collection, so chart sheets are
                ' not visited.
                For Each Sheet In Msha.ActiveWorkbook.Worksheets
                    For Each tem In Sheet.Shapes
                        shapeCount += 1
                        Sel_pic(tem, autoShapeCount, pictureCount, chartCount, textBoxCount, controlCount)
                    Next
                Next
            End If

            Msha.ScreenUpdating = True
            Msha = Nothing

            If ExcelExport.AddinGlobals.IsInitialized Then
                Me.Show()
            Else
                Me.Close()
            End If

            MsgBox(s & "：对象总数 " & shapeCount & "，图片 " & pictureCount & "，自选图形 " & autoShapeCount & "，图表 " & chartCount & "，文本框 " & textBoxCount & "，控件 " & controlCount & "。", MsgBoxStyle.Information, "图片排版")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information, "图片排版")
        End Try
    End Sub

    ''' <summary>
    ''' The counters bind by position: the second parameter counts auto shapes and the third counts
    ''' pictures, which matches the caller's argument order. A shape has a single Type, so each call
    ''' adds to at most one counter.
    ''' </summary>
    Private Sub Sel_pic(ByRef Sheet_Shape As Excel.Shape, ByRef pic As Integer, ByRef Msel_pic As Integer, ByRef chart As Integer, ByRef TxtBo As Integer, ByRef oShape As Integer)
        With Sheet_Shape
            If (.Type = Microsoft.Office.Core.MsoShapeType.msoAutoShape) Then
                pic = pic + 1
            ElseIf (.Type = Microsoft.Office.Core.MsoShapeType.msoPicture) Then
                Msel_pic = Msel_pic + 1
            ElseIf .Type = Microsoft.Office.Core.MsoShapeType.msoChart Then
                chart = chart + 1
            ElseIf .Type = Microsoft.Office.Core.MsoShapeType.msoTextBox Then
                TxtBo = TxtBo + 1
            End If
            If .Type = Microsoft.Office.Core.MsoShapeType.msoFormControl Or .Type = Microsoft.Office.Core.MsoShapeType.msoOLEControlObject Then
                oShape = oShape + 1
            End If
        End With
    End Sub
End Class
End Namespace
