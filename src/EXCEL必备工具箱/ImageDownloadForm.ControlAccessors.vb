Namespace EXCEL必备工具箱
    ' The controls the layout creates and no piece declares, the accessors the code uses,
    ' and the helpers it calls.
    Partial Public Class ImageDownloadForm

        Private components As System.ComponentModel.IContainer
        Friend WithEvents tML As TextBox
        Friend WithEvents XZML As Button
        Friend WithEvents NumericUpDown1 As NumericUpDown
        Friend WithEvents DRTP_YS As CheckBox
        Friend WithEvents DRTP_JZXS As CheckBox
        Friend WithEvents RadioButton2 As RadioButton
        Friend WithEvents Grp2 As GroupBox
        Friend WithEvents Label6 As Label
        Friend WithEvents ProgressBar1 As ProgressBar
        Friend WithEvents ChkOnlyPic As CheckBox
        Friend WithEvents Label7 As Label
        Friend WithEvents tCookie As TextBox
        Friend WithEvents Grp3 As GroupBox
        Friend WithEvents LinkLabel3 As LinkLabel
        Friend WithEvents TCustomHeaderText As TextBox
        Friend WithEvents TCustomHeaderName As TextBox
        Friend WithEvents LinkLabel2 As LinkLabel
        Friend WithEvents LinkLabel1 As LinkLabel
        Friend WithEvents tReferer As TextBox
        Friend WithEvents Grp1 As GroupBox
        Friend WithEvents RadioButton1 As RadioButton
        Friend WithEvents TSlable As Label

        Friend ReadOnly Property LabelStatus As TextBox
            Get
                Return tML
            End Get
        End Property

        Private Shared Function GetModeCheckBox(f As ImageDownloadForm) As RadioButton
            Return f.RadioButton2
        End Function
        Private Shared Function GetDependentControl(f As ImageDownloadForm) As Label
            Return f.Label6
        End Function

        ' A running download stops once the form is closed.
        Private ReadOnly Property StopRequested As Boolean
            Get
                Return IsDisposed
            End Get
        End Property

        ' While busy the option groups are locked and the bar shows.
        Private Sub SetBusy(busy As Boolean)
            Grp1.Enabled = Not busy
            Grp2.Enabled = Not busy
            Grp3.Enabled = Not busy
            ProgressBar1.Visible = busy
        End Sub

        ' Runs the add-in's own licence check again; it decides, and nothing here sets the licence state.
        Private Shared Sub LoadSettings()
            ExcelExport.AddinGlobals.RunStartupCheck(False)
        End Sub
    End Class
End Namespace
