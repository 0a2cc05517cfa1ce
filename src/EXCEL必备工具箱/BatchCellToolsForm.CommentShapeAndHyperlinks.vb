Imports Microsoft.Office.Interop

Namespace EXCEL必备工具箱
Partial Public Class BatchCellToolsForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shows the comment of R in one of 23 outline styles chosen by XZ (0 to 22); any other XZ
    ''' leaves the outline unchanged.
    ''' </summary>
    Public Sub 改变批注形状(ByRef R As Excel.Range, ByRef XZ As Integer)
        Dim BB As Excel.Comment
        Dim bz%
        BB = R.Comment

        ' A cell without a comment is left alone and not even selected.
        If BB Is Nothing Then Exit Sub
        R.Select()
        ' The visibility is saved here and restored at the end, so a hidden comment shows only
        ' while it is being selected and reshaped.
        bz = BB.Shape.Visible
        If bz = 0 Then BB.Shape.Visible = Microsoft.Office.Core.MsoTriState.msoCTrue
        BB.Shape.Select()
        '根据形状值改变批注形状
        Select Case XZ
            ' Each number stands for one outline style, so these values must stay in step with the
            ' list that supplies XZ.
            Case 0
                BB.Shape.AutoShapeType = Microsoft.Office.Core.MsoAutoShapeType.msoShapeRectangle
            Case 1
                BB.Shape.AutoShapeType = Microsoft.Office.Core.MsoAutoShapeType.msoShapeFlowchartSequentialAccessStorage
            Case 2
                BB.Shape.AutoShapeType = Microsoft.Office.Core.MsoAutoShapeType.msoShapeFoldedCorner
            Case 3
                BB.Shape.AutoShapeType = Microsoft.Office.Core.MsoAutoShapeType.msoShapeRightArrow
            Case 4
                BB.Shape.AutoShapeType = Microsoft.Office.Core.MsoAutoShapeType.msoShapeRoundedRectangularCallout
            Case 5
                BB.Shape.AutoShapeType = Microsoft.Office.Core.MsoAutoShapeType.msoShapePlaque
            Case 6
                BB.Shape.AutoShapeType = Microsoft.Office.Core.MsoAutoShapeType.msoShapeDiamond
            Case 7
                BB.Shape.AutoShapeType = Microsoft.Office.Core.MsoAutoShapeType.msoShape5pointStar
            Case 8
                BB.Shape.AutoShapeType = Microsoft.Office.Core.MsoAutoShapeType.msoShapeCloudCallout
            Case 9
                BB.Shape.AutoShapeType = Microsoft.Office.Core.MsoAutoShapeType.msoShapeOval
            Case 10
                BB.Shape.AutoShapeType = Microsoft.Office.Core.MsoAutoShapeType.msoShapeHexagon
            Case 11
                BB.Shape.AutoShapeType = Microsoft.Office.Core.MsoAutoShapeType.msoShapeOctagon
            Case 12
                BB.Shape.AutoShapeType = Microsoft.Office.Core.MsoAutoShapeType.msoShapeCan
            Case 13
                BB.Shape.AutoShapeType = Microsoft.Office.Core.MsoAutoShapeType.msoShapeSmileyFace
            Case 14
                BB.Shape.AutoShapeType = Microsoft.Office.Core.MsoAutoShapeType.msoShapeHeart
            Case 15
                BB.Shape.AutoShapeType = Microsoft.Office.Core.MsoAutoShapeType.msoShape8pointStar
            Case 16
                BB.Shape.AutoShapeType = Microsoft.Office.Core.MsoAutoShapeType.msoShapeHorizontalScroll
            Case 17
                BB.Shape.AutoShapeType = Microsoft.Office.Core.MsoAutoShapeType.msoShapeVerticalScroll
            Case 18
                BB.Shape.AutoShapeType = Microsoft.Office.Core.MsoAutoShapeType.msoShapeWave
            Case 19
                BB.Shape.AutoShapeType = Microsoft.Office.Core.MsoAutoShapeType.msoShapeDoubleWave
            Case 20
                BB.Shape.AutoShapeType = Microsoft.Office.Core.MsoAutoShapeType.msoShape16pointStar
            Case 21
                BB.Shape.AutoShapeType = Microsoft.Office.Core.MsoAutoShapeType.msoShape24pointStar
            Case 22
                BB.Shape.AutoShapeType = Microsoft.Office.Core.MsoAutoShapeType.msoShapeFlowchartDocument
        End Select
        BB.Shape.Visible = CType(bz, Microsoft.Office.Core.MsoTriState)
    End Sub

    Public Sub HyperLinksXD(ByVal R As Excel.Range)
        Dim H As String, IC%
        If R.Hyperlinks.Count <> 0 Then
            H = R.Hyperlinks(1).Address
            ' InStrRev gives the 1-based position of the last "#", or 0 when there is none; only
            ' the first hyperlink of the range is read.
            IC = InStrRev(H, "#")
            If IC > 0 Then R.Hyperlinks(1).Address = Strings.Left(H, IC - 1)
        End If
    End Sub

End Class
End Namespace
