' Holds the designer-side half of a Windows Forms dialog. The constructor runs
' InitializeComponent, and Dispose releases the designer component container before handing off to
' the base form. WithEvents fields expose the dialog's labels, links, check boxes, radio buttons,
' text boxes, buttons, group boxes and context-menu items to event handlers. Further private
' fields carry per-instance settings, with integer values defaulting to 100 and _imageDpi to 96.
Namespace EXCEL必备工具箱
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class PageSetupForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The constructor does nothing but call InitializeComponent, so any setup of these fields has
    ''' to happen there or later.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Try/Finally makes MyBase.Dispose run even when disposing the component container
        ' throws.
        Try
            ' The container is released only on an explicit Dispose call, where disposing is True,
            ' not during finalization. The Nothing check covers a form whose container was never
            ' created.
            If disposing AndAlso _components IsNot Nothing Then
                _components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private _components As System.ComponentModel.IContainer

    ''' <summary>
    ''' A WithEvents field is Nothing until it is assigned. Handles clauses on its events attach at
    ''' that assignment, and reassigning the field moves the handlers to the new object.
    ''' </summary>
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    ''' <summary>
    ''' The ToolStripMenuItem and ToolStripSeparator fields that follow are declared separately from
    ''' this ContextMenuStrip. Whether they belong to it depends on how they are added at run time.
    ''' </summary>
    Friend WithEvents MyContextMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem5 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem6 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents chkClearYM As System.Windows.Forms.CheckBox
    Friend WithEvents ToolStripMenuItem7 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents CzmlCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 带换行符的示例ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 页眉页脚中使用图片示例ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LinkLabel2 As System.Windows.Forms.LinkLabel
    Friend WithEvents chkClearYJ As System.Windows.Forms.CheckBox
    Friend WithEvents chkOnlyVisible As System.Windows.Forms.CheckBox
    Friend WithEvents ActionButton As System.Windows.Forms.Button
    Friend WithEvents HeaderTextBox As System.Windows.Forms.TextBox
    Friend WithEvents AutoScaleCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents FitPageCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents ScaleOptionOne As System.Windows.Forms.RadioButton
    Friend WithEvents ScaleOptionTwo As System.Windows.Forms.RadioButton
    Friend WithEvents ScaleOptionThree As System.Windows.Forms.RadioButton
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents CenterImageCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents ImageScaleCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents ImageAlignRadioTwo As System.Windows.Forms.RadioButton
    Friend WithEvents ImageAlignRadioOne As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents BjtpCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents chkDellBJTP As System.Windows.Forms.CheckBox
    Friend WithEvents BjtpTextBox As System.Windows.Forms.TextBox
    Friend WithEvents BjtpButton As System.Windows.Forms.Button
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents YMYJreplaceCheck As System.Windows.Forms.CheckBox
    Friend WithEvents YMYJreplaceObject As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents YMYJreplaceSource As System.Windows.Forms.TextBox
    Friend WithEvents 页眉页脚中图片缩放示例ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

    ''' <summary>
    ''' These flags start with opposite values, True and False, and are not changed anywhere in this
    ''' class.
    ''' </summary>
    Private _isLoaded As Boolean = True
    Private _initialized As Boolean = False
    ''' <summary>
    ''' The left and center header and footer slots each get a String and an Integer field, four
    ''' pairs in all. Each Integer field starts at 100.
    ''' </summary>
    Private _leftHeaderPath As String = ""
    Private _leftHeaderScale As Integer = 100
    Private _centerHeaderPath As String = ""
    Private _centerHeaderScale As Integer = 100
    ''' <summary>
    ''' These pending fields repeat the same String-and-Integer shape as the four pairs, again with
    ''' 100 as the default for each Integer.
    ''' </summary>
    Private _pendingCaption As String = ""
    Private _pendingWidth As Integer = 100
    Private _leftFooterPath As String = ""
    Private _leftFooterScale As Integer = 100
    Private _centerFooterPath As String = ""
    Private _centerFooterScale As Integer = 100
    Private _pendingTag As String = ""
    Private _pendingScale As Integer = 100
    ''' <summary>
    ''' _imageDpi starts at 96 and, like the other settings, is not changed in this class.
    ''' </summary>
    Private _imageDpi As Integer = 96
End Class
End Namespace
