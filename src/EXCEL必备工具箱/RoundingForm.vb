Namespace EXCEL必备工具箱
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class RoundingForm
    Inherits System.Windows.Forms.Form

    'Windows 窗体设计器所必需的
    Private _components As System.ComponentModel.IContainer

    Friend WithEvents SourceTextBox As TextBox
    Friend WithEvents Label10 As Label
    Friend WithEvents Label18 As Label
    Friend WithEvents Label11 As Label
    Friend WithEvents ConfirmCheckBox As CheckBox

    ''' <summary>
    ''' Starts True, unlike the busy flag, so the form counts as ready from construction on.
    ''' </summary>
    Private _isInitialized As Boolean = True
    ''' <summary>
    ''' Starts as an empty string rather than Nothing, so it can be read or concatenated before it
    ''' is first assigned.
    ''' </summary>
    Private _secondaryText As String = ""
    Private _decimalPlaces As Integer = 0
    ''' <summary>
    ''' Starts as an empty string for the same reason.
    ''' </summary>
    Private _extraText As String = ""
    ''' <summary>
    ''' Starts False, so the first run is not taken as one already in progress.
    ''' </summary>
    Private _isBusy As Boolean = False

    Public Sub New()
        ' 调用设计器所必需的。
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Managed components are disposed only on an explicit Dispose call. On the finalizer
            ' path (disposing False) they may already be finalized. The field stays Nothing when
            ' no component was ever registered, hence the null check.
            If disposing AndAlso _components IsNot Nothing Then
                _components.Dispose()
            End If
        Finally
            ' Runs in Finally so the base form still disposes its controls and handle even if
            ' disposing the container throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
End Namespace
