' Handles the tabs and helpers of the QR and barcode form. Most handlers store the user's current
' choice as a setting, either through ExcelExport.AddinGlobals.SaveSetting or through
' ApplyPairSetting, with keys taken from the shared string table. Most combo-box and text handlers
' return without saving while _isReady is True, so values set in that state are not written back.
' The checkbox handlers also switch their preview picture box between stretched and centred
' display, and the two image helpers build a rounded outline and a scaled copy of an image.
Imports System.Drawing.Drawing2D

Namespace EXCEL必备工具箱
Partial Class QrBarcodeForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds the outline clockwise, starting at the top-left corner. Each corner arc spans 90
    ''' degrees of an ellipse whose bounding box is radius*2 square. For rect (0,0,100,50) with
    ''' radius 10, the top-right arc box starts at x=80, y=0 and is 20 by 20.
    ''' </summary>
    Private Function CreateRoundedPath(rect As Rectangle, radius As Integer) As GraphicsPath
        Dim path As GraphicsPath = New GraphicsPath()
        path.AddArc(rect.X, rect.Y, radius * 2, radius * 2, 180.0F, 90.0F)
        path.AddLine(rect.X + radius, rect.Y, rect.Right - radius * 2, rect.Y)
        path.AddArc(rect.X + rect.Width - radius * 2, rect.Y, radius * 2, radius * 2, 270.0F, 90.0F)
        path.AddLine(rect.Right, rect.Y + radius * 2, rect.Right, rect.Y + rect.Height - radius * 2)
        path.AddArc(rect.X + rect.Width - radius * 2, rect.Y + rect.Height - radius * 2, radius * 2, radius * 2, 0.0F, 90.0F)
        path.AddLine(rect.Right - radius * 2, rect.Bottom, rect.X + radius * 2, rect.Bottom)
        path.AddArc(rect.X, rect.Bottom - radius * 2, radius * 2, radius * 2, 90.0F, 90.0F)
        path.AddLine(rect.X, rect.Bottom - radius * 2, rect.X, rect.Y + radius * 2)
        path.CloseFigure()
        Return path
    End Function

    ''' <summary>
    ''' Always returns a square bitmap, sized from the source width alone, so the source height does
    ''' not affect the output size. For example, a width of 200 at scale 0.5 gives 100 by 100. CInt
    ''' rounds fractional sizes. The caller owns the returned bitmap.
    ''' </summary>
    Private Function ResizeImage(source As Image, scale As Double) As Image
        Dim width As Double = scale * source.Width
        Dim result As Image = New Bitmap(CInt(width), CInt(width))
        Dim g As Graphics = Graphics.FromImage(result)
        g.InterpolationMode = InterpolationMode.HighQualityBicubic
        g.SmoothingMode = SmoothingMode.HighQuality
        ' Filling with white first means any transparent areas of the source end up white in the
        ' copy.
        g.Clear(Color.White)
        g.DrawImage(source, New Rectangle(0, 0, result.Width, result.Height), New Rectangle(0, 0, source.Width, source.Height), GraphicsUnit.Pixel)
        ' Only the Graphics object is released here; the new bitmap stays alive for the caller.
        g.Dispose()
        Return result
    End Function

    Private Sub TabControl1_DrawItem(sender As Object, e As DrawItemEventArgs)
        ExcelExport.AddinGlobals.DrawTabHeader(Me, TabControl1, e)
    End Sub

    Private Sub QrBarcodeForm_Load(sender As Object, e As EventArgs)
        ExcelExport.AddinGlobals.InitializeForm(Me)
    End Sub

    Private Sub CloseButton1_Click(sender As Object, e As EventArgs)
        Me.Close()
    End Sub

    Private Sub ClearRecognitionButton_Click(sender As Object, e As EventArgs)
        If PicSB.Image IsNot Nothing Then
            PicSB.Image = Nothing
        End If
        OutputTextBox.Text = ""
    End Sub

    Private Sub TabControl1_SelectedIndexChanged(sender As Object, e As EventArgs)
        ' Stores the selected tab index as text, so the same tab can be chosen again later.
        ApplyPairSetting(LookupText(225348), TabControl1.SelectedIndex.ToString())
    End Sub

    Private Sub TextBox2_TextChanged(sender As Object, e As EventArgs)
        If _isReady Then Return
        ' Blank or whitespace-only input clears the stored value instead of saving it.
        If Trim(GetInputTextBox2(Me).Text) = "" Then
            ApplyPairSetting(LookupText(225290), "")
            Return
        End If
        ' Non-numeric input is not saved, so the last valid stored value stays in place.
        If Not IsNumeric(TextBox2.Text) Then Return
        ExcelExport.AddinGlobals.SaveSetting(ResourceStrings.StringTable.GetString(225290), TextBox2.Text)
    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(sender As Object, e As EventArgs)
        If _isReady Then Return
        ' Choosing a preset also forces RadioButton2 on, so the combo value becomes the active
        ' choice.
        RadioButton2.Checked = True
        ExcelExport.AddinGlobals.SaveSetting(ResourceStrings.StringTable.GetString(225316), Trim(ComboBox1.Text))
    End Sub

    Private Sub CheckBox2_CheckedChanged(sender As Object, e As EventArgs)
        ' Unchecked stores the string-table entry 2462 under key 225260, while checked stores an
        ' empty string.
        If Not CheckBox2.Checked Then
            ExcelExport.AddinGlobals.SaveSetting(ResourceStrings.StringTable.GetString(225260), CStr(LookupText(2462)))
        Else
            ExcelExport.AddinGlobals.SaveSetting(CStr(LookupText(225260)), "")
        End If
    End Sub

    Private Sub ComboBox3_SelectedIndexChanged(sender As Object, e As EventArgs)
        If _isReady Then Return
        ApplyPairSetting(LookupText(225388), Trim(ComboBox3.Text))
    End Sub

    Private Sub ComboBox2_SelectedIndexChanged(sender As Object, e As EventArgs)
        If _isReady Then Return
        ApplyPairSetting(LookupText(225334), Trim(GetSelectionComboBox2(Me).Text))
    End Sub

    Private Sub CheckBox1_CheckedChanged(sender As Object, e As EventArgs)
        If CheckBox1.Checked Then
            ExcelExport.AddinGlobals.SaveSetting(CStr(LookupText(225370)), "")
        Else
            ExcelExport.AddinGlobals.SaveSetting(ResourceStrings.StringTable.GetString(225370), ResourceStrings.StringTable.GetString(2462))
        End If
        ' The size mode follows the control returned by GetEnableCheckBoxControl, not CheckBox1
        ' directly. StretchImage fills the box, and CenterImage shows the image at its own size.
        If GetEnableCheckBoxControl(Me).Checked Then
            GetPreviewPictureControl(Me).SizeMode = PictureBoxSizeMode.StretchImage
        Else
            GetPreviewPictureControl(Me).SizeMode = PictureBoxSizeMode.CenterImage
        End If
    End Sub

    Private Sub txmCheckBox1_CheckedChanged(sender As Object, e As EventArgs)
        ' Checked stores an empty value and unchecked stores entry 2462, the same pattern the QR
        ' checkboxes use.
        If txmCheckBox1.Checked Then
            ApplyPairSetting(LookupText(225422), "")
        Else
            ExcelExport.AddinGlobals.SaveSetting(ResourceStrings.StringTable.GetString(225422), CStr(LookupText(2462)))
        End If
        If txmCheckBox1.Checked Then
            txmPictureBox1.SizeMode = PictureBoxSizeMode.StretchImage
        Else
            txmPictureBox1.SizeMode = PictureBoxSizeMode.CenterImage
        End If
    End Sub

    Private Sub txmComboBox2_SelectedIndexChanged(sender As Object, e As EventArgs)
        If _isReady Then Return
        ApplyPairSetting(LookupText(225442), Trim(txmComboBox2.Text))
    End Sub

    Private Sub txmComboBox1_SelectedIndexChanged(sender As Object, e As EventArgs)
        If _isReady Then Return
        ' Like ComboBox1, this handler selects its radio button before saving the chosen value.
        GetTxmRadioButton2(Me).Checked = True
        ExcelExport.AddinGlobals.SaveSetting(ResourceStrings.StringTable.GetString(225458), Trim(txmComboBox1.Text))
    End Sub

    Private Sub txmComboBox3_SelectedIndexChanged(sender As Object, e As EventArgs)
        ' This is the same ready guard as the other combo handlers, written as a positive test.
        If Not _isReady Then
            ApplyPairSetting(ResourceStrings.StringTable.GetString(225478), Trim(txmComboBox3.Text))
        End If
    End Sub

    Private Sub NoOpHandler1(sender As Object, e As EventArgs)
    End Sub

    Private Sub NoOpHandler2(sender As Object, e As EventArgs)
    End Sub

    Private Sub CloseButton2_Click(sender As Object, e As EventArgs)
        Me.Close()
    End Sub

    Private Sub ReleaseButton1_Click(sender As Object, e As EventArgs)
        ' Passes the whole form to ReleaseObject instead of closing it, and the other two release
        ' buttons do the same.
        ReleaseObject(Me)
    End Sub

    Private Sub CloseButton3_Click(sender As Object, e As EventArgs)
        Me.Close()
    End Sub

    Private Sub ReleaseButton2_Click(sender As Object, e As EventArgs)
        ReleaseObject(Me)
    End Sub

    Private Sub CloseButton4_Click(sender As Object, e As EventArgs)
        Me.Close()
    End Sub

    Private Sub ReleaseButton3_Click(sender As Object, e As EventArgs)
        ReleaseObject(Me)
    End Sub
End Class
End Namespace
