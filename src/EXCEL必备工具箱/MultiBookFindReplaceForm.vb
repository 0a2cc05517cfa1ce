Namespace EXCEL必备工具箱
<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class MultiBookFindReplaceForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Holds the components that are not child controls, so Dispose can release them together. It
    ''' stays Nothing if none were added.
    ''' </summary>
    Private _components As System.ComponentModel.IContainer
    Friend WithEvents DuoMhCheck As System.Windows.Forms.CheckBox
    Friend WithEvents DuoNumeric1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents DUO_Button3 As System.Windows.Forms.Button
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents YI_RadioFold As System.Windows.Forms.RadioButton
    Friend WithEvents YI_Radiofiles As System.Windows.Forms.RadioButton
    Friend WithEvents YiCzmlCheck As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents DUO_RadioFold As System.Windows.Forms.RadioButton
    Friend WithEvents DUO_Radiofiles As System.Windows.Forms.RadioButton
    Friend WithEvents DuoCzmlCheck As System.Windows.Forms.CheckBox
    Friend WithEvents YiQfdxxCheck As System.Windows.Forms.CheckBox
    Friend WithEvents DuoQfdxxCheck As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' Both strings are Nothing until something assigns them, so code that reads them must allow
    ''' for that.
    ''' </summary>
    Private _sheetNameText As String
    Private _folderPathText As String
    Private _closeRequested As Boolean
    Private _isClosingAllowed As Boolean
    ''' <summary>
    ''' Shared means one slot for the whole process, not one per form.
    ''' </summary>
    Private Shared _instance As MultiBookFindReplaceForm

    Public Sub New()
        ' These are set before InitializeComponent, which can raise control events such as
        ' CheckedChanged. Any handler that runs while the controls are being built then sees these
        ' values instead of the defaults.
        _closeRequested = False
        _isClosingAllowed = True
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' The debugger steps over this method instead of into it.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes sure the base Form still releases its handle and child controls, even
        ' if disposing the container throws.
        Try
            ' When disposing is False the call comes from the finalizer, and other managed objects
            ' must not be touched then. The Nothing check covers a form built without a container.
            If disposing AndAlso _components IsNot Nothing Then
                _components.Dispose()
            End If
        Finally
            ' This runs last so the base class tears down only after the components here are
            ' released.
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
End Namespace
