Imports Microsoft.Office.Interop.Excel

Namespace EXCEL必备工具箱
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class SheetRenameForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' InitializeComponent must run first, because every WithEvents control field below is Nothing
    ''' until it creates and assigns them.
    ''' </summary>
    Public Sub New()

        ' 此调用是设计器所必需的。
        InitializeComponent()

        ' 在 InitializeComponent() 调用之后添加任何初始化。

    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes the base Dispose run even if disposing the container throws, so the
        ' form's own handle is still released.
        Try
            ' The container is touched only when disposing is True; a False value means a
            ' finalizer call, where other managed objects may already be gone.
            If disposing _
                    AndAlso _components IsNot Nothing Then
                _components.Dispose()
            End If
        Finally
            ' The base call is always made, whichever branch was taken, and is what releases the
            ' window handle.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    '运行 Windows 窗体设计器所必需的
    Private _components As System.ComponentModel.IContainer

    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents RadioOnly As System.Windows.Forms.RadioButton
    Friend WithEvents RadioFold As System.Windows.Forms.RadioButton
    Friend WithEvents Radiofiles As System.Windows.Forms.RadioButton
    Friend WithEvents SecondaryCheck As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents FirstNumeric As System.Windows.Forms.NumericUpDown
    Friend WithEvents SecondNumeric As System.Windows.Forms.NumericUpDown
    Friend WithEvents StatusLabel As System.Windows.Forms.Label
    Friend WithEvents OptionCheck As System.Windows.Forms.CheckBox
    Friend WithEvents ThirdNumeric As System.Windows.Forms.NumericUpDown
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents TopCheck As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' Stays Nothing until assigned; the constructor does not set it.
    ''' </summary>
    Dim _worksheet As Worksheet
    ''' <summary>
    ''' Starts as True before the constructor runs, unlike the other flag.
    ''' </summary>
    Dim _isInitialized As Boolean = True
    Dim _selectionRange As Range = Nothing
    ''' <summary>
    ''' Starts as False; nothing in this part of the class changes it.
    ''' </summary>
    Dim _isClosing As Boolean = False


End Class
End Namespace
