Imports System.ComponentModel
Imports Microsoft.Office.Interop
Imports Microsoft.Office.Interop.Excel
Imports Microsoft.VisualBasic.Logging

Imports System.Data.OleDb
Imports Newtonsoft.Json.Linq
Imports System.Management
Imports System.Runtime.InteropServices

Namespace EXCEL必备工具箱
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class ExtraToolsForm
    Inherits System.Windows.Forms.Form

    'Windows 窗体设计器所必需的
    Private _components As System.ComponentModel.IContainer

    Friend WithEvents Qy2Button As System.Windows.Forms.Button
    Friend WithEvents ProgressBar2 As System.Windows.Forms.ProgressBar
    Friend WithEvents SlButton As System.Windows.Forms.Button
    Friend WithEvents YsCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents XT_textQY1 As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Qy1Button As System.Windows.Forms.Button
    Friend WithEvents Label19 As System.Windows.Forms.Label

    Private _isReady As Boolean = True
    Private _isClosing As Boolean = False
    ''' <summary>
    ''' The Excel Range fields all start as Nothing and are not set here. Code that reads them must
    ''' allow for Nothing until each one is assigned.
    ''' </summary>
    Private _headerRange As Range = Nothing
    Private _dataRange As Range = Nothing
    Private _pageIndex As Integer = 0
    Private _pageRange As Range = Nothing
    Private _selectionRange As Range = Nothing
    Private _resultRange As Range = Nothing

    ''' <summary>
    ''' Every WithEvents control field is Nothing until InitializeComponent assigns it. Nothing may
    ''' read a control before this call.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally makes sure the base form is disposed even when disposing the component
        ' container throws.
        Try
            ' Components are released only on an explicit Dispose call. When disposing is False
            ' the call comes from finalization, and managed objects must not be touched. The
            ' container can be Nothing if no designer component was ever added to it.
            If disposing AndAlso _components IsNot Nothing Then
                _components.Dispose()
            End If
        Finally
            ' This always runs last, after the components are released, so the base form tears
            ' itself down on both paths.
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
End Namespace
