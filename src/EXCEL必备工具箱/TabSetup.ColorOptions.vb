Namespace EXCEL必备工具箱
    ' The controls its layout creates, and the names its code reads under other spellings.
    Partial Public Class TabSetup
        Friend WithEvents Button1 As System.Windows.Forms.Button
        Friend WithEvents MBQ_CanDrag As System.Windows.Forms.CheckBox
        Friend WithEvents MBQ_AddStar As System.Windows.Forms.CheckBox
        Friend WithEvents MBQ_Print As System.Windows.Forms.CheckBox
        Friend WithEvents Label1 As System.Windows.Forms.Label
        Friend WithEvents MBQ_SJ As System.Windows.Forms.CheckBox
        Friend WithEvents MBQ_SZQY As System.Windows.Forms.CheckBox
        Friend WithEvents MBQ_OneExcel As System.Windows.Forms.CheckBox
        Friend WithEvents Button3 As System.Windows.Forms.Button
        Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
        Friend WithEvents MBQ_TIP As System.Windows.Forms.CheckBox
        Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
        Friend WithEvents TabBackColorMode2 As System.Windows.Forms.RadioButton
        Friend WithEvents TabBackColor As System.Windows.Forms.PictureBox
        Friend WithEvents TabBackColorMode1 As System.Windows.Forms.RadioButton
        Friend WithEvents TabBackColorHove As System.Windows.Forms.PictureBox
        Friend WithEvents TabBackColorHoveLink As System.Windows.Forms.LinkLabel
        Friend WithEvents Label10 As System.Windows.Forms.Label
        Friend WithEvents TabBackColorDeActive As System.Windows.Forms.PictureBox
        Friend WithEvents TabBackColorDeActiveLink As System.Windows.Forms.LinkLabel
        Friend WithEvents Label9 As System.Windows.Forms.Label
        Friend WithEvents TabBackColorActive As System.Windows.Forms.PictureBox
        Friend WithEvents TabBackColorActiveLink As System.Windows.Forms.LinkLabel
        Friend WithEvents Label8 As System.Windows.Forms.Label
        Friend WithEvents TabBackColorLink As System.Windows.Forms.LinkLabel
        Friend WithEvents TabBackColorTip As System.Windows.Forms.LinkLabel
        Friend WithEvents TabFontColor As System.Windows.Forms.PictureBox
        Friend WithEvents TabBorderColorLink As System.Windows.Forms.LinkLabel
        Friend WithEvents TabBorderColor As System.Windows.Forms.PictureBox
        Friend WithEvents TabWinLineColorLink As System.Windows.Forms.LinkLabel
        Friend WithEvents TabWinLineColor As System.Windows.Forms.PictureBox
        Friend WithEvents Button5 As System.Windows.Forms.Button
        Friend WithEvents FontYSlink As System.Windows.Forms.LinkLabel
        Friend WithEvents TabFontName As System.Windows.Forms.ComboBox
        Friend WithEvents Label6 As System.Windows.Forms.Label
        Friend WithEvents Label5 As System.Windows.Forms.Label
        Friend WithEvents Label3 As System.Windows.Forms.Label
        Friend WithEvents Label2 As System.Windows.Forms.Label
        Friend WithEvents Button2 As System.Windows.Forms.Button
        Friend WithEvents Button4 As System.Windows.Forms.Button
        Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog
        Friend WithEvents MBQ_Person As System.Windows.Forms.CheckBox

        ' Accessors: each returns the control or member its name stands for.
        Private Shared Function GetSjValue(form As TabSetup) As CheckBox
            Return form.MBQ_SJ
        End Function

        Private Shared Function GetPersonCheckBox(form As TabSetup) As CheckBox
            Return form.MBQ_Person
        End Function

        ' The print-button option: SaveSettings reads it as MBQ_Print under both names.
        Private Shared Function GetPrintFlag(form As TabSetup) As CheckBox
            Return form.MBQ_Print
        End Function

        Private Shared Function GetTabControl1(form As TabSetup) As TabControl
            Return form.TabControl1
        End Function

        Private Shared Function GetTabBackColor(form As TabSetup) As PictureBox
            Return form.TabBackColor
        End Function

        Private Shared Function GetTabBackColorLink(form As TabSetup) As LinkLabel
            Return form.TabBackColorLink
        End Function

        Private Shared Function GetTabBackColorActive(form As TabSetup) As PictureBox
            Return form.TabBackColorActive
        End Function

        Private Shared Function GetTabBackColorActiveLink(form As TabSetup) As LinkLabel
            Return form.TabBackColorActiveLink
        End Function

        Private Shared Function GetTabBackColorDeActiveLink(form As TabSetup) As LinkLabel
            Return form.TabBackColorDeActiveLink
        End Function

        Private Shared Function GetPicPrint(tabForm As MultiTabForm) As PictureBox
            Return tabForm.PicPrint
        End Function

        Private Shared Function GetPicOpen(tabForm As MultiTabForm) As PictureBox
            Return tabForm.PicOpen
        End Function

        Private Shared Function GetWindowHandle(wnd As Microsoft.Office.Interop.Excel.Window) As Integer
            Return wnd.Hwnd
        End Function

        Private Shared Sub SaveConfigValue(key As Object, value As String)
            ExcelExport.AddinGlobals.SaveSetting(CStr(key), value)
        End Sub

        ' The seven colour options (the Toggle*Option handlers call them): each lets the user pick
        ' a colour for its swatch, starting from the swatch's current colour; Cancel keeps it.
        Private Sub PickSwatchColor(swatch As PictureBox)
            ColorDialog1.Color = swatch.BackColor
            If ColorDialog1.ShowDialog() = DialogResult.OK Then
                swatch.BackColor = ColorDialog1.Color
            End If
        End Sub

        Private Sub FirstOptionClicked(sender As Object, e As EventArgs)
            PickSwatchColor(TabBackColor)
        End Sub

        Private Sub SecondOptionClicked(sender As Object, e As EventArgs)
            PickSwatchColor(TabBackColorActive)
        End Sub

        Private Sub ThirdOptionClicked(sender As Object, e As EventArgs)
            PickSwatchColor(TabBackColorDeActive)
        End Sub

        Private Sub FourthOptionClicked(sender As Object, e As EventArgs)
            PickSwatchColor(TabBackColorHove)
        End Sub

        Private Sub FifthOptionClicked(sender As Object, e As EventArgs)
            PickSwatchColor(TabFontColor)
        End Sub

        Private Sub SixthOptionClicked(sender As Object, e As EventArgs)
            PickSwatchColor(TabBorderColor)
        End Sub

        Private Sub SeventhOptionClicked(sender As Object, e As EventArgs)
            PickSwatchColor(TabWinLineColor)
        End Sub
    End Class
End Namespace
