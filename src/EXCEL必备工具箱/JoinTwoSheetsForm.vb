Namespace EXCEL必备工具箱
Partial Public Class JoinTwoSheetsForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' WithEvents is required on any control named in a Handles clause; removing it here breaks the
    ''' exit handler.
    ''' </summary>
    Public WithEvents bExit As System.Windows.Forms.Button
    Public WithEvents Label7 As System.Windows.Forms.Label
    Public WithEvents FirstComboBox As System.Windows.Forms.ComboBox
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents SecondComboBox As System.Windows.Forms.ComboBox
    Public WithEvents Frame1 As System.Windows.Forms.GroupBox
    Public WithEvents Label6 As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents ActionButton As System.Windows.Forms.Button
    Public WithEvents Frame3 As System.Windows.Forms.GroupBox
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents Option1 As System.Windows.Forms.RadioButton
    Public WithEvents Option2 As System.Windows.Forms.RadioButton
    Public WithEvents Option3 As System.Windows.Forms.RadioButton
    Public WithEvents Option4 As System.Windows.Forms.RadioButton
    Public WithEvents Option8 As System.Windows.Forms.RadioButton
    Public WithEvents Option7 As System.Windows.Forms.RadioButton
    Public WithEvents Option6 As System.Windows.Forms.RadioButton
    Public WithEvents Option5 As System.Windows.Forms.RadioButton
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox2 As System.Windows.Forms.ComboBox
    Public WithEvents bHelp As System.Windows.Forms.Button
    Friend WithEvents Frame2 As System.Windows.Forms.GroupBox
    Public WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown1 As System.Windows.Forms.NumericUpDown
    Public WithEvents Label9 As System.Windows.Forms.Label
    Private WithEvents timer As System.Windows.Forms.Timer

    ''' <summary>
    ''' Runs when the exit button is clicked, whatever its name suggests; the Handles clause is what
    ''' attaches it.
    ''' </summary>
    Private Sub OnTimerTick(sender As Object, e As EventArgs) Handles bExit.Click

        ' Excel stops redrawing while ScreenUpdating is False, so this is switched back on before
        ' anything else, or the workbook could stay frozen after the dialog closes.
        ExcelExport.AddinGlobals.ExcelApp.ScreenUpdating = True
        MethodCaller.Bind(Me, MethodCaller.Close)

    End Sub
End Class
End Namespace
