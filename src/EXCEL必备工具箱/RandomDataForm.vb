Imports Microsoft.Office.Interop
Namespace EXCEL必备工具箱
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class RandomDataForm
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

    Friend WithEvents CQ_btnXZ As Button
    Friend WithEvents CQ_txtCF As TextBox
    Friend WithEvents CQ_NumericUpDown1 As NumericUpDown
    Friend WithEvents CQ_btnCF As Button

#Disable Warning CA2213 ' 可释放字段“rng_”可释放，但是未被 Dispose 方法释放
#Disable Warning CA2213 ' 可释放字段“rng_”可释放，但是未被 Dispose 方法释放
#Disable Warning CA2213 ' 可释放字段“rng_”可释放，但是未被 Dispose 方法释放
#Disable Warning CA2213 ' 可释放字段“rng_”可释放，但是未被 Dispose 方法释放
#Disable Warning CA2213 ' 可释放字段“rng_”可释放，但是未被 Dispose 方法释放
    ''' <summary>
    ''' These Range fields are COM references into the open workbook and remain valid only while
    ''' that workbook stays open, so later reads must not assume the cells still exist.
    ''' </summary>
    Dim _excelRange1 As Excel.Range
#Enable Warning CA2213 ' 可释放字段“rng_”可释放，但是未被 Dispose 方法释放
    Dim _excelRange2 As Excel.Range
#Enable Warning CA2213 ' 可释放字段“rng_”可释放，但是未被 Dispose 方法释放
    Dim _excelRange3 As Excel.Range
#Enable Warning CA2213 ' 可释放字段“rng_”可释放，但是未被 Dispose 方法释放
    Dim _excelRange4 As Excel.Range
#Enable Warning CA2213 ' 可释放字段“rng_”可释放，但是未被 Dispose 方法释放
    Dim rng_SJS_TC1 As Excel.Range

    ''' <summary>
    ''' Starts as False until code sets it.
    ''' </summary>
    Dim _flag As Boolean

    ''' <summary>
    ''' Stays Nothing until assigned, so code reading it before then must handle Nothing rather than
    ''' an empty array.
    ''' </summary>
    Dim _entries As String()


End Class

End Namespace
