Namespace EXCEL必备工具箱
    ' Joins TabSetup's pieces: the controls its layout creates, and the names its code reads under other spellings.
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
    End Class
End Namespace
