' Declares the designer half of a Windows Forms dialog: its controls (radio buttons in group
' boxes, two combo boxes, a progress bar, buttons, labels and link labels) and private state that
' other parts of the class use. That state covers a WebClient, a CookieContainer, busy and cancel
' flags, and several string dictionaries. Dispose frees the designer's component container before
' base disposal.
Imports System.Net
Namespace EXCEL必备工具箱
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class TranslateForm
    Inherits System.Windows.Forms.Form

    'Windows 窗体设计器所必需的
    Private _components As System.ComponentModel.IContainer

    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents RadioGoogle As System.Windows.Forms.RadioButton
    Friend WithEvents RadioYouDao As System.Windows.Forms.RadioButton
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ComboBox2 As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents RadioEngineTwo As RadioButton
    Friend WithEvents RadioEngineOne As RadioButton
    Friend WithEvents ProgressBar1 As ProgressBar
    Friend WithEvents Label4 As Label
    Friend WithEvents Button1 As Button
    Friend WithEvents Button2 As Button
    Friend WithEvents Button3 As Button
    Friend WithEvents Label6 As Label
    Friend WithEvents GroupBox3 As GroupBox
    Friend WithEvents LinkLabel4 As LinkLabel
    Friend WithEvents LinkLabel3 As LinkLabel
    Friend WithEvents LinkLabel2 As LinkLabel
    Friend WithEvents LinkLabel1 As LinkLabel
    Friend WithEvents Label5 As Label
    Friend WithEvents LinkLabel5 As LinkLabel
    Friend WithEvents LinkLabel6 As LinkLabel
    Friend WithEvents Label7 As Label
    Friend WithEvents LinkLabel7 As LinkLabel
    Friend WithEvents LinkLabel8 As LinkLabel
    Friend WithEvents RadioBing As RadioButton

    Private _components2 As Object
    Private _cancelRequested As Boolean
    Private _isBusy As Boolean
    Dim _webClient As WebClient
    Private _googleLanguages As Dictionary(Of String, String)
    Private _bingOptions As Dictionary(Of String, String)
    Dim _baiduLanguages As Dictionary(Of String, String)
    ''' <summary>
    ''' Has the same dictionary type as the three named dictionaries, so it can point at any one of
    ''' them.
    ''' </summary>
    Dim _currentLanguages As Dictionary(Of String, String)
    Dim _cookieJar As CookieContainer
    ''' <summary>
    ''' Shared, so there is one slot for the whole class, not one per form.
    ''' </summary>
    Friend Shared Instance As TranslateForm

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' When disposing is False, as on a finalizer call, managed components are left alone
            ' and only the base runs.
            If disposing AndAlso _components IsNot Nothing Then
                _components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
End Namespace
