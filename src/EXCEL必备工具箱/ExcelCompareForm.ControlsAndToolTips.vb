Imports Excel = Microsoft.Office.Interop.Excel

Namespace EXCEL必备工具箱
    ' The controls that the layout creates and no piece declares; the accessors and
    ' helpers the other pieces call under names no piece holds, each standing for the plain member.
    Partial Public Class ExcelCompareForm

        Private components As System.ComponentModel.IContainer
        Friend WithEvents Command2 As System.Windows.Forms.Button
        Friend WithEvents Command3 As System.Windows.Forms.Button
        Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
        Friend WithEvents Frame5 As System.Windows.Forms.GroupBox
        Friend WithEvents Check4 As System.Windows.Forms.CheckBox
        Friend WithEvents Check3 As System.Windows.Forms.CheckBox
        Friend WithEvents Check2 As System.Windows.Forms.CheckBox
        Friend WithEvents Frame4 As System.Windows.Forms.GroupBox
        Friend WithEvents Option1 As System.Windows.Forms.RadioButton
        Friend WithEvents Option2 As System.Windows.Forms.RadioButton
        Friend WithEvents Label3 As System.Windows.Forms.Label
        Friend WithEvents Frame1 As System.Windows.Forms.GroupBox
        Friend WithEvents Command1 As System.Windows.Forms.Button
        Friend WithEvents Check1 As System.Windows.Forms.CheckBox
        Friend WithEvents YS As System.Windows.Forms.Label
        Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
        Friend WithEvents 按区域比较 As System.Windows.Forms.TabPage
        Friend WithEvents XZQY2 As System.Windows.Forms.Label
        Friend WithEvents XZQY1 As System.Windows.Forms.Label
        Friend WithEvents Label5 As System.Windows.Forms.Label
        Friend WithEvents 按工作表比较 As System.Windows.Forms.TabPage
        Friend WithEvents C1 As System.Windows.Forms.ComboBox
        Friend WithEvents Label4 As System.Windows.Forms.Label
        Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
        Friend WithEvents Option4 As System.Windows.Forms.RadioButton
        Friend WithEvents Option3 As System.Windows.Forms.RadioButton
        Friend WithEvents C2 As System.Windows.Forms.ComboBox
        Friend WithEvents Label10 As System.Windows.Forms.Label
        Friend WithEvents 按工作簿比较 As System.Windows.Forms.TabPage
        Friend WithEvents Button1 As System.Windows.Forms.Button
        Friend WithEvents MBWD As System.Windows.Forms.Label
        Friend WithEvents Label7 As System.Windows.Forms.Label
        Friend WithEvents Label6 As System.Windows.Forms.Label

        ' The two compared ranges, the colour index that marks a difference, and the picked
        ' address that a change of option clears.
        Friend SourceRange As Excel.Range
        Friend TargetRange As Excel.Range
        Private MarkColorIndex As Integer
        Private selectedAddress As String = ""
        Private isLoading As Boolean

        ' A saved setting by its key (the marker colour index).
        Private Function ResolveDisplayText(ByVal key As String) As String
            Return ExcelExport.AddinGlobals.ReadSetting(key)
        End Function

        Private Sub AddToolTips(ByVal F As ExcelCompareForm)
            F.ToolTip1.Active = True
        End Sub

    End Class
End Namespace
