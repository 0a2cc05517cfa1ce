' Switches sets of this form's controls between an idle state and a busy state in which a progress
' bar appears, and passes tab changes on. Each of the three toggle methods drives one set of
' controls. Passing True disables that set's inputs and shows its progress bar, and the default
' False restores them. Two flags record a cancellation and a close request, and the cancellation
' flag stops tab changes from being passed on.
Namespace EXCEL必备工具箱
    Partial Public Class SheetExportForm
        Inherits System.Windows.Forms.Form

        Friend WithEvents DB_XZ As System.Windows.Forms.LinkLabel
        Friend WithEvents DB_ML As System.Windows.Forms.TextBox
        Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox
        Friend WithEvents DB_ProgressBar3 As System.Windows.Forms.ProgressBar
        Friend WithEvents DB_Comform As System.Windows.Forms.Button
        Friend WithEvents DB_Help As System.Windows.Forms.Button
        Friend WithEvents GroupBox11 As System.Windows.Forms.GroupBox
        Friend WithEvents DBr_xls As System.Windows.Forms.RadioButton
        Friend WithEvents DBr_xlsx As System.Windows.Forms.RadioButton
        Friend WithEvents DB_exit As System.Windows.Forms.Button
        Friend WithEvents DB_HLYC As System.Windows.Forms.CheckBox
        Friend WithEvents DB_BLGS As System.Windows.Forms.CheckBox
        Friend WithEvents Label17 As System.Windows.Forms.Label
        Friend WithEvents Label18 As System.Windows.Forms.Label
        Friend WithEvents DB_textInput As System.Windows.Forms.TextBox
        Friend WithEvents LinkLabel4 As System.Windows.Forms.LinkLabel
        Friend WithEvents Label19 As System.Windows.Forms.Label

        ''' <summary>
        ''' While True, TabControl1_SelectedIndexChanged returns before calling ApplyStringPair.
        ''' </summary>
        Private _isCancelled As Boolean
        Private _closingRequested As Boolean

        ''' <summary>
        ''' Matches the FormClosing handler signature, and it only records the request in
        ''' _closingRequested, leaving e.Cancel untouched, so the close goes ahead.
        ''' </summary>
        Private Sub MarkClosingRequested(sender As Object, e As FormClosingEventArgs)
            _closingRequested = True
        End Sub

        ''' <summary>
        ''' Every line uses the same argument, so calling without it re-enables GroupBox1 to
        ''' GroupBox4, CheckBox1 and Button1 and hides ProgressBar1 in one step.
        ''' </summary>
        Private Sub SetExportControlsEnabled(Optional ByVal Antibanjust As Boolean = False)
            GroupBox1.Enabled = Not Antibanjust
            GroupBox2.Enabled = Not Antibanjust
            GroupBox3.Enabled = Not Antibanjust
            GroupBox4.Enabled = Not Antibanjust
            CheckBox1.Enabled = Not Antibanjust
            ProgressBar1.Visible = Antibanjust
            Button1.Enabled = Not Antibanjust
        End Sub

        ''' <summary>
        ''' Same pattern for the preview controls, with ProgressBar2 as the busy indicator.
        ''' </summary>
        Private Sub SetPreviewControlsEnabled(Optional ByVal Antibanjust As Boolean = False)
            DataGridView1.Enabled = Not Antibanjust
            GroupBox5.Enabled = Not Antibanjust
            GJZ_HL.Enabled = Not Antibanjust
            ProgressBar2.Visible = Antibanjust
            Button4.Enabled = Not Antibanjust
        End Sub

        ''' <summary>
        ''' Same pattern for the option groups, with DB_ProgressBar3 as the busy indicator.
        ''' </summary>
        Private Sub SetOptionGroupsEnabled(Optional ByVal Antibanjust As Boolean = False)
            GroupBox8.Enabled = Not Antibanjust
            GroupBox9.Enabled = Not Antibanjust
            GroupBox10.Enabled = Not Antibanjust
            GroupBox11.Enabled = Not Antibanjust
            DB_ProgressBar3.Visible = Antibanjust
            DB_Comform.Enabled = Not Antibanjust
        End Sub

        Private Sub TabControl1_SelectedIndexChanged(sender As Object, e As EventArgs)
            If _isCancelled Then Return
            ' The index is sent as text, so selecting the third tab sends "2".
            ApplyStringPair("", TabControl1.SelectedIndex.ToString())
        End Sub

    End Class
End Namespace
