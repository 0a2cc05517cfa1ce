Namespace EXCEL必备工具箱
Partial Class IncomeTaxForm

    Private components As System.ComponentModel.IContainer
    Friend WithEvents tA As System.Windows.Forms.TextBox
    Friend WithEvents tA1 As System.Windows.Forms.TextBox
    Friend WithEvents tB As System.Windows.Forms.TextBox
    Friend WithEvents tB1 As System.Windows.Forms.TextBox
    Friend WithEvents tSDE As System.Windows.Forms.TextBox
    Friend WithEvents tKCS As System.Windows.Forms.TextBox
    Friend WithEvents tYFGZ As System.Windows.Forms.TextBox
    Friend WithEvents tYCJ As System.Windows.Forms.TextBox
    Friend WithEvents XD As System.Windows.Forms.CheckBox
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabel2 As System.Windows.Forms.LinkLabel

    Private Shared Sub InvokeStartup()
        ExcelExport.AddinGlobals.ReportError()
    End Sub

End Class
End Namespace
