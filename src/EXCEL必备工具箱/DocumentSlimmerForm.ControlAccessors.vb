Namespace EXCEL必备工具箱
    ' The controls its layout creates, and the names its code reads under other spellings.
    Partial Public Class DocumentSlimmerForm
        Friend WithEvents ZC_BKJ As System.Windows.Forms.CheckBox
        Friend WithEvents Button1 As System.Windows.Forms.Button
        Friend WithEvents Button2 As System.Windows.Forms.Button
        Friend WithEvents Button3 As System.Windows.Forms.Button
        Friend WithEvents Label1 As System.Windows.Forms.Label
        Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
        Friend WithEvents ZC_SCstytle As System.Windows.Forms.CheckBox
        Friend WithEvents ZH_DelAllPic As System.Windows.Forms.CheckBox
        Friend WithEvents ZC_ProgressBar1 As System.Windows.Forms.ProgressBar
        Friend WithEvents ZC_ProgressBar2 As System.Windows.Forms.ProgressBar
        Friend WithEvents Label2 As System.Windows.Forms.Label
        Friend WithEvents ZC_tGZB As System.Windows.Forms.Label
        Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
        Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
        Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
        Friend WithEvents Label4 As System.Windows.Forms.Label
        Friend WithEvents Label3 As System.Windows.Forms.Label
        Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
        Friend WithEvents PL_ProgressBar2 As System.Windows.Forms.ProgressBar
        Friend WithEvents PL_ProgressBar1 As System.Windows.Forms.ProgressBar
        Friend WithEvents PL_GroupBox2 As System.Windows.Forms.GroupBox
        Friend WithEvents PL_SCstytle As System.Windows.Forms.CheckBox
        Friend WithEvents PL_DelAllPic As System.Windows.Forms.CheckBox
        Friend WithEvents PL_GroupBox1 As System.Windows.Forms.GroupBox
        Friend WithEvents RadioFold As System.Windows.Forms.RadioButton
        Friend WithEvents Radiofiles As System.Windows.Forms.RadioButton
        Friend WithEvents Czml As System.Windows.Forms.CheckBox

        Private StopRequested As Boolean

        Private Sub MarkStopRequested(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
            StopRequested = True
        End Sub

        Private Sub SetRunning(Optional busy As Boolean = False)
            TabControl1.Enabled = Not busy
            Button1.Enabled = Not busy
        End Sub

        ' Tab 1: "all pictures" box (ZH_DelAllPic) and the hidden-pictures box (ZC_BKJ).
        Private ReadOnly Property ZC_DelShape As CheckBox
            Get
                Return ZH_DelAllPic
            End Get
        End Property

        Private Function GetFirstDependentControl(f As DocumentSlimmerForm) As CheckBox
            Return f.ZC_BKJ
        End Function

        Private Function GetSecondDependentControl(f As DocumentSlimmerForm) As CheckBox
            Return f.ZH_DelAllPic
        End Function

        ' Batch tab: folder choice and its sub-folder box.
        Private Function GetThirdDependentControl(f As DocumentSlimmerForm) As RadioButton
            Return f.RadioFold
        End Function

        Private Function GetFourthDependentControl(f As DocumentSlimmerForm) As CheckBox
            Return f.Czml
        End Function

    End Class
End Namespace
