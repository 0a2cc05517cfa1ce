Namespace EXCEL必备工具箱
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FormulaLibraryForm
    Inherits System.Windows.Forms.Form

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(disposing As Boolean)
        Try
            If disposing AndAlso _components IsNot Nothing Then
                _components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows 窗体设计器所必需的
    Private _components As System.ComponentModel.IContainer

    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents Label1 As Label
    Friend WithEvents RadioButton2 As RadioButton
    Friend WithEvents RadioButton1 As RadioButton
    Friend WithEvents Button1 As Button
    Friend WithEvents TextBox1 As TextBox
    Friend WithEvents QueryButton As Button
    Friend WithEvents TC As Button
    Friend WithEvents RadioButton3 As RadioButton
    Friend WithEvents Button2 As Button
    Friend WithEvents TextBox2 As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents BZ As Button
    Friend WithEvents Button4 As Button
    Friend WithEvents TextBox4 As TextBox
    Friend WithEvents Label4 As Label
    Friend WithEvents TabControl1 As TabControl
    Friend WithEvents 字符 As TabPage
    Friend WithEvents 从文本中逐个挑出数 As LinkLabel
    Friend WithEvents 根据固定间隔符取字符串 As LinkLabel
    Friend WithEvents 日期 As TabPage
    Friend WithEvents 转换不规范的日期字符串 As LinkLabel
    Friend WithEvents 计算某日期到月底的天数 As LinkLabel
    Friend WithEvents 计算两个日期相差天数 As LinkLabel
    Friend WithEvents 日期所属季度 As LinkLabel
    Friend WithEvents 查找 As TabPage
    Friend WithEvents 多列转单列 As LinkLabel
    Friend WithEvents 单列转多列 As LinkLabel
    Friend WithEvents 双条件查找 As LinkLabel
    Friend WithEvents 根据简称查全称 As LinkLabel
    Friend WithEvents 提取唯一值 As LinkLabel
    Friend WithEvents 一对多查询 As LinkLabel
    Friend WithEvents 获取唯一值的个数 As LinkLabel
    Friend WithEvents 财税 As TabPage
    Friend WithEvents 只对可见值求和 As LinkLabel
    Friend WithEvents 小写金额转大写 As LinkLabel
    Friend WithEvents 个人所得税_2018年10月以前版 As LinkLabel
    Friend WithEvents 其他 As TabPage
    Friend WithEvents 获取当前工作表名称 As LinkLabel
    Friend WithEvents 获取当前工作簿名称 As LinkLabel
    Friend WithEvents 身份证号15位升18位 As LinkLabel
    Friend WithEvents 从身份证提取信息 As LinkLabel
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents DQGN As Label
    Friend WithEvents Label4x As Label
    Friend WithEvents SL As Button
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents 中国式排名 As LinkLabel
    Friend WithEvents 查找最后一个非空单元格的值 As LinkLabel
    Friend WithEvents 跨多个工作表查找和条件求和 As LinkLabel
    Friend WithEvents 多列数据条件求和 As LinkLabel
    Friend WithEvents 生成下拉菜单 As LinkLabel
    Friend WithEvents 有错误值的数据求和 As LinkLabel
    Friend WithEvents 不足15分钟按15分钟计费 As LinkLabel
    Friend WithEvents Vlookup逆向查找 As LinkLabel
    Friend WithEvents Button3 As Button
    Friend WithEvents TextBox3 As TextBox
    Friend WithEvents Label3 As Label
    Friend WithEvents 合并单元格查询 As LinkLabel
    Friend WithEvents 合并单元格求和 As LinkLabel
    Friend WithEvents 根据名称匹配图片 As LinkLabel
    Friend WithEvents 单行转多行 As LinkLabel
    Friend WithEvents 个人所得税_2018年10至12月版 As LinkLabel
    Friend WithEvents 个人所得税_2019年新版 As LinkLabel
    Friend WithEvents 根据固定间隔符统计数量 As LinkLabel
    Friend WithEvents 银行卡号校验 As LinkLabel
    Friend WithEvents 分段计数或分段求和 As LinkLabel
    Friend WithEvents LinkLabel1 As LinkLabel
    Friend WithEvents LinkLabel2 As LinkLabel
    Friend WithEvents LinkLabel3 As LinkLabel
    Friend WithEvents 度分秒转成度 As LinkLabel

    Private _pendingText As String = ""
    Private _workbook As Microsoft.Office.Interop.Excel.Workbook
    Private _rangeA As Microsoft.Office.Interop.Excel.Range = Nothing
    Private _rangeB As Microsoft.Office.Interop.Excel.Range = Nothing
    Private _rangeC As Microsoft.Office.Interop.Excel.Range = Nothing
    Private _rangeD As Microsoft.Office.Interop.Excel.Range = Nothing
End Class
End Namespace
