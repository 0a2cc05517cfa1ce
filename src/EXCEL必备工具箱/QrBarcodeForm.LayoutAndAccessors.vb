Imports System.Drawing.Drawing2D

Namespace EXCEL必备工具箱
    ' The layout no piece holds (each declared control created, named and placed on its
    ' tab: QR code, barcode (txm*), recognition, batch (PL*); texts stay as the code sets them), the
    ' accessors the code uses for its own controls, and the image helpers it calls.
    Partial Public Class QrBarcodeForm

        Private ReadOnly Property PLGroupBox As GroupBox
            Get
                Return PLGroupBox1
            End Get
        End Property
        Private Shared Function GetInputTextBox2(f As QrBarcodeForm) As TextBox
            Return f.TextBox2
        End Function
        Private Shared Function GetSelectionComboBox2(f As QrBarcodeForm) As ComboBox
            Return f.ComboBox2
        End Function
        ' The QR tab's pair, as txmCheckBox1 sizes txmPictureBox1 on the barcode tab.
        Private Shared Function GetEnableCheckBoxControl(f As QrBarcodeForm) As CheckBox
            Return f.CheckBox1
        End Function
        Private Shared Function GetPreviewPictureControl(f As QrBarcodeForm) As PictureBox
            Return f.PictureBox1
        End Function
        Private Shared Function GetTxmRadioButton2(f As QrBarcodeForm) As RadioButton
            Return f.txmRadioButton2
        End Function

        ' Settings are stored as the other handlers store them.
        Private Shared Sub ApplyPairSetting(key As String, value As String)
            ExcelExport.AddinGlobals.SaveSetting(key, value)
        End Sub
        ' The help button beside each tab's close button.
        Private Shared Sub ReleaseObject(F As Form)
            ExcelExport.AddinGlobals.ShowHelp(F)
        End Sub

        ' The image scaled by the factor (the logo for MergeQrImg).
        Private Shared Function ScaleImage(img As Image, factor As Double) As Image
            Dim w As Integer = Math.Max(1, CInt(img.Width * factor))
            Dim h As Integer = Math.Max(1, CInt(img.Height * factor))
            Dim b As New Bitmap(w, h)
            Using g As Graphics = Graphics.FromImage(b)
                g.InterpolationMode = InterpolationMode.HighQualityBicubic
                g.DrawImage(img, 0, 0, w, h)
            End Using
            Return b
        End Function

        ' A rectangle with corners rounded to the radius.
        Private Shared Function GetRoundedRectPath(r As Rectangle, radius As Integer) As GraphicsPath
            Dim d As Integer = radius * 2
            Dim p As New GraphicsPath()
            p.AddArc(r.X, r.Y, d, d, 180, 90)
            p.AddArc(r.Right - d, r.Y, d, d, 270, 90)
            p.AddArc(r.Right - d, r.Bottom - d, d, d, 0, 90)
            p.AddArc(r.X, r.Bottom - d, d, d, 90, 90)
            p.CloseFigure()
            Return p
        End Function

        Private Sub InitializeComponent()
            Me.Button6 = New System.Windows.Forms.Button()
            Me.Label11 = New System.Windows.Forms.Label()
            Me.Label12 = New System.Windows.Forms.Label()
            Me.Label13 = New System.Windows.Forms.Label()
            Me.Label15 = New System.Windows.Forms.Label()
            Me.Label22 = New System.Windows.Forms.Label()
            Me.GroupBox5 = New System.Windows.Forms.GroupBox()
            Me.Label17 = New System.Windows.Forms.Label()
            Me.Label18 = New System.Windows.Forms.Label()
            Me.Label19 = New System.Windows.Forms.Label()
            Me.Label20 = New System.Windows.Forms.Label()
            Me.Label21 = New System.Windows.Forms.Label()
            Me.Label23 = New System.Windows.Forms.Label()
            Me.Button12 = New System.Windows.Forms.Button()
            Me.Label24 = New System.Windows.Forms.Label()
            Me.Label14 = New System.Windows.Forms.Label()
            Me.Button10 = New System.Windows.Forms.Button()
            Me.Button11 = New System.Windows.Forms.Button()
            Me.Button13 = New System.Windows.Forms.Button()
            Me.Button14 = New System.Windows.Forms.Button()
            Me.Label16 = New System.Windows.Forms.Label()
            Me.Label26 = New System.Windows.Forms.Label()
            Me.Label25 = New System.Windows.Forms.Label()
            Me.Label27 = New System.Windows.Forms.Label()
            Me.Label28 = New System.Windows.Forms.Label()
            Me.Button16 = New System.Windows.Forms.Button()
            Me.Button15 = New System.Windows.Forms.Button()
            Me.Button17 = New System.Windows.Forms.Button()
            Me.TabControl1 = New System.Windows.Forms.TabControl()
            Me.二维码 = New System.Windows.Forms.TabPage()
            Me.条形码 = New System.Windows.Forms.TabPage()
            Me.识别 = New System.Windows.Forms.TabPage()
            Me.Button1 = New System.Windows.Forms.Button()
            Me.Button2 = New System.Windows.Forms.Button()
            Me.PictureBox1 = New System.Windows.Forms.PictureBox()
            Me.TextBox1 = New System.Windows.Forms.TextBox()
            Me.RadioButton1 = New System.Windows.Forms.RadioButton()
            Me.RadioButton2 = New System.Windows.Forms.RadioButton()
            Me.GroupBox1 = New System.Windows.Forms.GroupBox()
            Me.Label1 = New System.Windows.Forms.Label()
            Me.CheckBox2 = New System.Windows.Forms.CheckBox()
            Me.Button3 = New System.Windows.Forms.Button()
            Me.TextBox2 = New System.Windows.Forms.TextBox()
            Me.Label2 = New System.Windows.Forms.Label()
            Me.GroupBox2 = New System.Windows.Forms.GroupBox()
            Me.ComboBox1 = New System.Windows.Forms.ComboBox()
            Me.Label3 = New System.Windows.Forms.Label()
            Me.ComboBox2 = New System.Windows.Forms.ComboBox()
            Me.Label5 = New System.Windows.Forms.Label()
            Me.Label4 = New System.Windows.Forms.Label()
            Me.Button4 = New System.Windows.Forms.Button()
            Me.Button5 = New System.Windows.Forms.Button()
            Me.PicSB = New System.Windows.Forms.PictureBox()
            Me.Label6 = New System.Windows.Forms.Label()
            Me.Button8 = New System.Windows.Forms.Button()
            Me.Button7 = New System.Windows.Forms.Button()
            Me.Label7 = New System.Windows.Forms.Label()
            Me.Label8 = New System.Windows.Forms.Label()
            Me.Label9 = New System.Windows.Forms.Label()
            Me.Label10 = New System.Windows.Forms.Label()
            Me.OutputTextBox = New System.Windows.Forms.TextBox()
            Me.Button9 = New System.Windows.Forms.Button()
            Me.GroupBox3 = New System.Windows.Forms.GroupBox()
            Me.CheckBox1 = New System.Windows.Forms.CheckBox()
            Me.ComboBox3 = New System.Windows.Forms.ComboBox()
            Me.txmButton4 = New System.Windows.Forms.Button()
            Me.txmPictureBox1 = New System.Windows.Forms.PictureBox()
            Me.GroupBox4 = New System.Windows.Forms.GroupBox()
            Me.txmLX = New System.Windows.Forms.ComboBox()
            Me.txmRadioButton2 = New System.Windows.Forms.RadioButton()
            Me.txmButton5 = New System.Windows.Forms.Button()
            Me.GroupBox6 = New System.Windows.Forms.GroupBox()
            Me.txmComboBox3 = New System.Windows.Forms.ComboBox()
            Me.txmComboBox1 = New System.Windows.Forms.ComboBox()
            Me.txmComboBox2 = New System.Windows.Forms.ComboBox()
            Me.txmRadioButton1 = New System.Windows.Forms.RadioButton()
            Me.txmTextBox1 = New System.Windows.Forms.TextBox()
            Me.JJ = New System.Windows.Forms.Label()
            Me.txmCheckBox1 = New System.Windows.Forms.CheckBox()
            Me.chkXSNR = New System.Windows.Forms.CheckBox()
            Me.批量识别二维码 = New System.Windows.Forms.TabPage()
            Me.PL_exit = New System.Windows.Forms.Button()
            Me.PL_help = New System.Windows.Forms.Button()
            Me.PLR1 = New System.Windows.Forms.RadioButton()
            Me.PLlistbox1 = New System.Windows.Forms.ListBox()
            Me.PLR2 = New System.Windows.Forms.RadioButton()
            Me.PLGroupBox1 = New System.Windows.Forms.GroupBox()
            Me.PLcom = New System.Windows.Forms.ComboBox()
            Me.PLtqy = New System.Windows.Forms.TextBox()
            Me.PLbqy = New System.Windows.Forms.Button()
            Me.PLtJGQY = New System.Windows.Forms.TextBox()
            Me.PLbJGQY = New System.Windows.Forms.Button()
            Me.CreateQrButton = New System.Windows.Forms.Button()
            Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
            Me.SuspendLayout()
            Me.Button6.Name = "Button6"
            Me.Button6.SetBounds(10, 10, 180, 24)
            Me.二维码.Controls.Add(Me.Button6)
            Me.Label11.Name = "Label11"
            Me.Label11.SetBounds(200, 10, 180, 24)
            Me.二维码.Controls.Add(Me.Label11)
            Me.Label12.Name = "Label12"
            Me.Label12.SetBounds(390, 10, 180, 24)
            Me.二维码.Controls.Add(Me.Label12)
            Me.Label13.Name = "Label13"
            Me.Label13.SetBounds(580, 10, 180, 24)
            Me.二维码.Controls.Add(Me.Label13)
            Me.Label15.Name = "Label15"
            Me.Label15.SetBounds(10, 40, 180, 24)
            Me.二维码.Controls.Add(Me.Label15)
            Me.Label22.Name = "Label22"
            Me.Label22.SetBounds(200, 40, 180, 24)
            Me.二维码.Controls.Add(Me.Label22)
            Me.GroupBox5.Name = "GroupBox5"
            Me.GroupBox5.SetBounds(390, 40, 180, 28)
            Me.二维码.Controls.Add(Me.GroupBox5)
            Me.Label17.Name = "Label17"
            Me.Label17.SetBounds(580, 40, 180, 24)
            Me.二维码.Controls.Add(Me.Label17)
            Me.Label18.Name = "Label18"
            Me.Label18.SetBounds(10, 70, 180, 24)
            Me.二维码.Controls.Add(Me.Label18)
            Me.Label19.Name = "Label19"
            Me.Label19.SetBounds(200, 70, 180, 24)
            Me.二维码.Controls.Add(Me.Label19)
            Me.Label20.Name = "Label20"
            Me.Label20.SetBounds(390, 70, 180, 24)
            Me.二维码.Controls.Add(Me.Label20)
            Me.Label21.Name = "Label21"
            Me.Label21.SetBounds(580, 70, 180, 24)
            Me.二维码.Controls.Add(Me.Label21)
            Me.Label23.Name = "Label23"
            Me.Label23.SetBounds(10, 100, 180, 24)
            Me.二维码.Controls.Add(Me.Label23)
            Me.Button12.Name = "Button12"
            Me.Button12.SetBounds(200, 100, 180, 24)
            Me.二维码.Controls.Add(Me.Button12)
            Me.Label24.Name = "Label24"
            Me.Label24.SetBounds(390, 100, 180, 24)
            Me.二维码.Controls.Add(Me.Label24)
            Me.Label14.Name = "Label14"
            Me.Label14.SetBounds(580, 100, 180, 24)
            Me.二维码.Controls.Add(Me.Label14)
            Me.Button10.Name = "Button10"
            Me.Button10.SetBounds(10, 130, 180, 24)
            Me.二维码.Controls.Add(Me.Button10)
            Me.Button11.Name = "Button11"
            Me.Button11.SetBounds(200, 130, 180, 24)
            Me.二维码.Controls.Add(Me.Button11)
            Me.Button13.Name = "Button13"
            Me.Button13.SetBounds(390, 130, 180, 24)
            Me.二维码.Controls.Add(Me.Button13)
            Me.Button14.Name = "Button14"
            Me.Button14.SetBounds(580, 130, 180, 24)
            Me.二维码.Controls.Add(Me.Button14)
            Me.Label16.Name = "Label16"
            Me.Label16.SetBounds(10, 160, 180, 24)
            Me.二维码.Controls.Add(Me.Label16)
            Me.Label26.Name = "Label26"
            Me.Label26.SetBounds(200, 160, 180, 24)
            Me.二维码.Controls.Add(Me.Label26)
            Me.Label25.Name = "Label25"
            Me.Label25.SetBounds(390, 160, 180, 24)
            Me.二维码.Controls.Add(Me.Label25)
            Me.Label27.Name = "Label27"
            Me.Label27.SetBounds(580, 160, 180, 24)
            Me.二维码.Controls.Add(Me.Label27)
            Me.Label28.Name = "Label28"
            Me.Label28.SetBounds(10, 190, 180, 24)
            Me.二维码.Controls.Add(Me.Label28)
            Me.Button16.Name = "Button16"
            Me.Button16.SetBounds(200, 190, 180, 24)
            Me.二维码.Controls.Add(Me.Button16)
            Me.Button15.Name = "Button15"
            Me.Button15.SetBounds(390, 190, 180, 24)
            Me.二维码.Controls.Add(Me.Button15)
            Me.Button17.Name = "Button17"
            Me.Button17.SetBounds(580, 190, 180, 24)
            Me.二维码.Controls.Add(Me.Button17)
            Me.Button1.Name = "Button1"
            Me.Button1.SetBounds(10, 220, 180, 24)
            Me.二维码.Controls.Add(Me.Button1)
            Me.Button2.Name = "Button2"
            Me.Button2.SetBounds(200, 220, 180, 24)
            Me.二维码.Controls.Add(Me.Button2)
            Me.PictureBox1.Name = "PictureBox1"
            Me.PictureBox1.SetBounds(390, 220, 180, 90)
            Me.二维码.Controls.Add(Me.PictureBox1)
            Me.TextBox1.Name = "TextBox1"
            Me.TextBox1.SetBounds(580, 220, 180, 24)
            Me.二维码.Controls.Add(Me.TextBox1)
            Me.RadioButton1.Name = "RadioButton1"
            Me.RadioButton1.SetBounds(10, 250, 180, 24)
            Me.二维码.Controls.Add(Me.RadioButton1)
            Me.RadioButton2.Name = "RadioButton2"
            Me.RadioButton2.SetBounds(200, 250, 180, 24)
            Me.二维码.Controls.Add(Me.RadioButton2)
            Me.GroupBox1.Name = "GroupBox1"
            Me.GroupBox1.SetBounds(390, 250, 180, 28)
            Me.二维码.Controls.Add(Me.GroupBox1)
            Me.Label1.Name = "Label1"
            Me.Label1.SetBounds(580, 250, 180, 24)
            Me.二维码.Controls.Add(Me.Label1)
            Me.CheckBox2.Name = "CheckBox2"
            Me.CheckBox2.SetBounds(10, 280, 180, 24)
            Me.二维码.Controls.Add(Me.CheckBox2)
            Me.Button3.Name = "Button3"
            Me.Button3.SetBounds(200, 280, 180, 24)
            Me.二维码.Controls.Add(Me.Button3)
            Me.TextBox2.Name = "TextBox2"
            Me.TextBox2.SetBounds(390, 280, 180, 24)
            Me.二维码.Controls.Add(Me.TextBox2)
            Me.Label2.Name = "Label2"
            Me.Label2.SetBounds(580, 280, 180, 24)
            Me.二维码.Controls.Add(Me.Label2)
            Me.GroupBox2.Name = "GroupBox2"
            Me.GroupBox2.SetBounds(10, 310, 180, 28)
            Me.二维码.Controls.Add(Me.GroupBox2)
            Me.ComboBox1.Name = "ComboBox1"
            Me.ComboBox1.SetBounds(200, 310, 180, 24)
            Me.二维码.Controls.Add(Me.ComboBox1)
            Me.Label3.Name = "Label3"
            Me.Label3.SetBounds(390, 310, 180, 24)
            Me.二维码.Controls.Add(Me.Label3)
            Me.ComboBox2.Name = "ComboBox2"
            Me.ComboBox2.SetBounds(580, 310, 180, 24)
            Me.二维码.Controls.Add(Me.ComboBox2)
            Me.Label5.Name = "Label5"
            Me.Label5.SetBounds(10, 340, 180, 24)
            Me.二维码.Controls.Add(Me.Label5)
            Me.Label4.Name = "Label4"
            Me.Label4.SetBounds(200, 340, 180, 24)
            Me.二维码.Controls.Add(Me.Label4)
            Me.Button4.Name = "Button4"
            Me.Button4.SetBounds(390, 340, 180, 24)
            Me.二维码.Controls.Add(Me.Button4)
            Me.Button5.Name = "Button5"
            Me.Button5.SetBounds(580, 340, 180, 24)
            Me.二维码.Controls.Add(Me.Button5)
            Me.PicSB.Name = "PicSB"
            Me.PicSB.SetBounds(10, 10, 180, 90)
            Me.识别.Controls.Add(Me.PicSB)
            Me.Label6.Name = "Label6"
            Me.Label6.SetBounds(200, 10, 180, 24)
            Me.识别.Controls.Add(Me.Label6)
            Me.Button8.Name = "Button8"
            Me.Button8.SetBounds(390, 10, 180, 24)
            Me.识别.Controls.Add(Me.Button8)
            Me.Button7.Name = "Button7"
            Me.Button7.SetBounds(580, 10, 180, 24)
            Me.识别.Controls.Add(Me.Button7)
            Me.Label7.Name = "Label7"
            Me.Label7.SetBounds(10, 40, 180, 24)
            Me.识别.Controls.Add(Me.Label7)
            Me.Label8.Name = "Label8"
            Me.Label8.SetBounds(200, 40, 180, 24)
            Me.识别.Controls.Add(Me.Label8)
            Me.Label9.Name = "Label9"
            Me.Label9.SetBounds(390, 40, 180, 24)
            Me.识别.Controls.Add(Me.Label9)
            Me.Label10.Name = "Label10"
            Me.Label10.SetBounds(580, 40, 180, 24)
            Me.识别.Controls.Add(Me.Label10)
            Me.OutputTextBox.Name = "OutputTextBox"
            Me.OutputTextBox.SetBounds(10, 70, 180, 24)
            Me.识别.Controls.Add(Me.OutputTextBox)
            Me.Button9.Name = "Button9"
            Me.Button9.SetBounds(10, 370, 180, 24)
            Me.二维码.Controls.Add(Me.Button9)
            Me.GroupBox3.Name = "GroupBox3"
            Me.GroupBox3.SetBounds(200, 370, 180, 28)
            Me.二维码.Controls.Add(Me.GroupBox3)
            Me.CheckBox1.Name = "CheckBox1"
            Me.CheckBox1.SetBounds(390, 370, 180, 24)
            Me.二维码.Controls.Add(Me.CheckBox1)
            Me.ComboBox3.Name = "ComboBox3"
            Me.ComboBox3.SetBounds(580, 370, 180, 24)
            Me.二维码.Controls.Add(Me.ComboBox3)
            Me.txmButton4.Name = "txmButton4"
            Me.txmButton4.SetBounds(10, 10, 180, 24)
            Me.条形码.Controls.Add(Me.txmButton4)
            Me.txmPictureBox1.Name = "txmPictureBox1"
            Me.txmPictureBox1.SetBounds(200, 10, 180, 90)
            Me.条形码.Controls.Add(Me.txmPictureBox1)
            Me.GroupBox4.Name = "GroupBox4"
            Me.GroupBox4.SetBounds(390, 10, 180, 28)
            Me.条形码.Controls.Add(Me.GroupBox4)
            Me.txmLX.Name = "txmLX"
            Me.txmLX.SetBounds(580, 10, 180, 24)
            Me.条形码.Controls.Add(Me.txmLX)
            Me.txmRadioButton2.Name = "txmRadioButton2"
            Me.txmRadioButton2.SetBounds(10, 40, 180, 24)
            Me.条形码.Controls.Add(Me.txmRadioButton2)
            Me.txmButton5.Name = "txmButton5"
            Me.txmButton5.SetBounds(200, 40, 180, 24)
            Me.条形码.Controls.Add(Me.txmButton5)
            Me.GroupBox6.Name = "GroupBox6"
            Me.GroupBox6.SetBounds(390, 40, 180, 28)
            Me.条形码.Controls.Add(Me.GroupBox6)
            Me.txmComboBox3.Name = "txmComboBox3"
            Me.txmComboBox3.SetBounds(580, 40, 180, 24)
            Me.条形码.Controls.Add(Me.txmComboBox3)
            Me.txmComboBox1.Name = "txmComboBox1"
            Me.txmComboBox1.SetBounds(10, 70, 180, 24)
            Me.条形码.Controls.Add(Me.txmComboBox1)
            Me.txmComboBox2.Name = "txmComboBox2"
            Me.txmComboBox2.SetBounds(200, 70, 180, 24)
            Me.条形码.Controls.Add(Me.txmComboBox2)
            Me.txmRadioButton1.Name = "txmRadioButton1"
            Me.txmRadioButton1.SetBounds(390, 70, 180, 24)
            Me.条形码.Controls.Add(Me.txmRadioButton1)
            Me.txmTextBox1.Name = "txmTextBox1"
            Me.txmTextBox1.SetBounds(580, 70, 180, 24)
            Me.条形码.Controls.Add(Me.txmTextBox1)
            Me.JJ.Name = "JJ"
            Me.JJ.SetBounds(10, 100, 180, 24)
            Me.条形码.Controls.Add(Me.JJ)
            Me.txmCheckBox1.Name = "txmCheckBox1"
            Me.txmCheckBox1.SetBounds(200, 100, 180, 24)
            Me.条形码.Controls.Add(Me.txmCheckBox1)
            Me.chkXSNR.Name = "chkXSNR"
            Me.chkXSNR.SetBounds(10, 400, 180, 24)
            Me.二维码.Controls.Add(Me.chkXSNR)
            Me.PL_exit.Name = "PL_exit"
            Me.PL_exit.SetBounds(10, 10, 180, 24)
            Me.批量识别二维码.Controls.Add(Me.PL_exit)
            Me.PL_help.Name = "PL_help"
            Me.PL_help.SetBounds(200, 10, 180, 24)
            Me.批量识别二维码.Controls.Add(Me.PL_help)
            Me.PLR1.Name = "PLR1"
            Me.PLR1.SetBounds(390, 10, 180, 24)
            Me.批量识别二维码.Controls.Add(Me.PLR1)
            Me.PLlistbox1.Name = "PLlistbox1"
            Me.PLlistbox1.SetBounds(580, 10, 180, 90)
            Me.批量识别二维码.Controls.Add(Me.PLlistbox1)
            Me.PLR2.Name = "PLR2"
            Me.PLR2.SetBounds(10, 40, 180, 24)
            Me.批量识别二维码.Controls.Add(Me.PLR2)
            Me.PLGroupBox1.Name = "PLGroupBox1"
            Me.PLGroupBox1.SetBounds(200, 40, 180, 28)
            Me.批量识别二维码.Controls.Add(Me.PLGroupBox1)
            Me.PLcom.Name = "PLcom"
            Me.PLcom.SetBounds(390, 40, 180, 24)
            Me.批量识别二维码.Controls.Add(Me.PLcom)
            Me.PLtqy.Name = "PLtqy"
            Me.PLtqy.SetBounds(580, 40, 180, 24)
            Me.批量识别二维码.Controls.Add(Me.PLtqy)
            Me.PLbqy.Name = "PLbqy"
            Me.PLbqy.SetBounds(10, 70, 180, 24)
            Me.批量识别二维码.Controls.Add(Me.PLbqy)
            Me.PLtJGQY.Name = "PLtJGQY"
            Me.PLtJGQY.SetBounds(200, 70, 180, 24)
            Me.批量识别二维码.Controls.Add(Me.PLtJGQY)
            Me.PLbJGQY.Name = "PLbJGQY"
            Me.PLbJGQY.SetBounds(390, 70, 180, 24)
            Me.批量识别二维码.Controls.Add(Me.PLbJGQY)
            Me.CreateQrButton.Name = "CreateQrButton"
            Me.CreateQrButton.SetBounds(580, 70, 180, 24)
            Me.批量识别二维码.Controls.Add(Me.CreateQrButton)
            Me.ProgressBar1.Name = "ProgressBar1"
            Me.ProgressBar1.SetBounds(10, 100, 180, 24)
            Me.批量识别二维码.Controls.Add(Me.ProgressBar1)
            '
            'TabControl1
            '
            Me.TabControl1.Name = "TabControl1"
            Me.TabControl1.Location = New System.Drawing.Point(0, 0)
            Me.TabControl1.Size = New System.Drawing.Size(800, 560)
            Me.二维码.Name = "二维码"
            Me.TabControl1.Controls.Add(Me.二维码)
            Me.条形码.Name = "条形码"
            Me.TabControl1.Controls.Add(Me.条形码)
            Me.识别.Name = "识别"
            Me.TabControl1.Controls.Add(Me.识别)
            Me.批量识别二维码.Name = "批量识别二维码"
            Me.TabControl1.Controls.Add(Me.批量识别二维码)
            Me.Controls.Add(Me.TabControl1)
            Me.ClientSize = New System.Drawing.Size(800, 560)
            Me.Name = "QrBarcodeForm"
            Me.ResumeLayout(False)
        End Sub
    End Class
End Namespace
