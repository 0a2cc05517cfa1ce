Option Strict Off
Option Explicit On

Imports System.Drawing.Imaging

Namespace EXCEL必备工具箱
Partial Public Class PictureInfoForm
    Inherits System.Windows.Forms.Form
#Region "操作图片信息"
    Public Function GetImgDate(ByVal propItemDate As PropertyItem) As DateTime  '采用采集照片时的时间赋值给对象
        Dim dDateValue As DateTime = DateTime.MinValue
        ' Expects the EXIF ASCII date "YYYY:MM:DD HH:MM:SS" plus a null, 20 bytes; shorter values
        ' return DateTime.MinValue.
        If propItemDate.Len >= 20 Then
            Dim pItem() As Byte = New [Byte](19) {}
            pItem = propItemDate.Value
            Try
                ' Digits are read at fixed offsets, skipping separators; Val turns a non-digit
                ' byte into 0.
                Dim year1 As Integer = Val(Chr(pItem(0)))
                Dim year2 As Integer = Val(Chr(pItem(1)))
                Dim year3 As Integer = Val(Chr(pItem(2)))
                Dim year4 As Integer = Val(Chr(pItem(3)))
                Dim month1 As Integer = Val(Chr(pItem(5)))
                Dim month2 As Integer = Val(Chr(pItem(6)))
                Dim day1 As Integer = Val(Chr(pItem(8)))
                Dim day2 As Integer = Val(Chr(pItem(9)))
                Dim hour1 As Integer = Val(Chr(pItem(11))) ' 时
                Dim hour2 As Integer = Val(Chr(pItem(12)))
                Dim minute1 As Integer = Val(Chr(pItem(14)))  '分
                Dim minute2 As Integer = Val(Chr(pItem(15)))
                Dim second1 As Integer = Val(Chr(pItem(17))) '秒
                Dim second2 As Integer = Val(Chr(pItem(18)))
                ' E.g. "2021:05:09 14:03:07" gives year 2*1000+0*100+2*10+1 = 2021. An
                ' out-of-range part such as month 0 throws, leaving MinValue.
                dDateValue = New DateTime(year1 * 1000 + year2 * 100 + year3 * 10 + year4, month1 * 10 + month2, day1 * 10 + day2, hour1 * 10 + hour2, minute1 * 10 + minute2, second1 * 10 + second2)
            Catch ex As Exception
                AppContext.AddinGlobals.ReportError()
            End Try
        End If
        Return dDateValue
    End Function
#End Region

    Private Sub OnRadioFoldChanged(sender As Object, e As EventArgs)
        ' Disabling keeps the box's checked state.
        IncludeImagesCheckBox.Enabled = RadioFold.Checked
    End Sub


    Private Sub OnLinkLabelClicked(sender As Object, e As LinkLabelLinkClickedEventArgs)
        Try
            Dim fmx As New ExcelReportForm
            fmx.Text = StringResources.StringResources.GetString(109428)
            fmx.Show()
        Catch ex As Exception
            AppContext.AddinGlobals.ReportError()
        End Try

    End Sub


End Class
End Namespace
