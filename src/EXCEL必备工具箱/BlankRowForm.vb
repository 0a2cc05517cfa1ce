' Declares the fields and teardown of a tabbed Windows Forms dialog. A TabControl holds pages for
' inserting blank rows, inserting rows by category, filling rows by category, inserting blank
' columns, working by value, and a default page. The controls are grouped by name prefix (jgh, fl,
' bc, kl, zd, bth), and each prefix has its own confirm, exit and help button. The constructor
' must run InitializeComponent before anything touches those controls, and Dispose releases the
' component container before handing off to the base Form. Three non-control fields at the end
' hold a sheet index, a cached state object and one instance shared by the class.
Namespace EXCEL必备工具箱
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class BlankRowForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Any setup that reads or changes the controls must come after InitializeComponent, since the
    ''' WithEvents fields are empty until that call assigns them.
    ''' </summary>
    Public Sub New()
        '初始化
        InitializeComponent()

        ' 在 InitializeComponent() 调用之后添加任何初始化。
    End Sub

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Try/Finally makes MyBase.Dispose run even if disposing the container throws, so the
        ' Form's own window and child controls are still released.
        Try
            ' The container is only touched on an explicit Dispose (disposing True), not from the
            ' finalizer. The Nothing check covers a form whose container was never created.
            If disposing AndAlso _components IsNot Nothing Then
                _components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows 窗体设计器所必需的
    Private _components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets handlers bind to these controls through Handles clauses. Assigning a new
    ''' object to one of these fields moves its handlers to that object, so replace controls by
    ''' assignment rather than by touching a copy.
    ''' </summary>
    Friend WithEvents _toolTip As System.Windows.Forms.ToolTip
    Friend WithEvents _exitButtonJgh As System.Windows.Forms.Button
    Friend WithEvents _jghConfirmButton As System.Windows.Forms.Button
    Friend WithEvents _captionLabel4 As System.Windows.Forms.Label
    Friend WithEvents _captionLabel2 As System.Windows.Forms.Label
    Friend WithEvents _captionLabel1 As System.Windows.Forms.Label
    Friend WithEvents _tabControl As System.Windows.Forms.TabControl
    Friend WithEvents _insertBlankRowTab As System.Windows.Forms.TabPage
    Friend WithEvents _categoryInsertRowsTab As System.Windows.Forms.TabPage
    Friend WithEvents _categoryFillRowsTab As System.Windows.Forms.TabPage
    Friend WithEvents _captionLabel6 As System.Windows.Forms.Label
    Friend WithEvents _captionLabel7 As System.Windows.Forms.Label
    Friend WithEvents _flExitButton As System.Windows.Forms.Button
    Friend WithEvents _flConfirmButton As System.Windows.Forms.Button
    Friend WithEvents _flSmButton As System.Windows.Forms.Button
    Friend WithEvents _captionLabel3 As System.Windows.Forms.Label
    Friend WithEvents _captionLabel9 As System.Windows.Forms.Label
    Friend WithEvents _captionLabel8 As System.Windows.Forms.Label
    Friend WithEvents _captionLabel10 As System.Windows.Forms.Label
    Friend WithEvents _captionLabel11 As System.Windows.Forms.Label
    Friend WithEvents _captionLabel12 As System.Windows.Forms.Label
    Friend WithEvents _captionLabel13 As System.Windows.Forms.Label
    Friend WithEvents _bcSmButton As System.Windows.Forms.Button
    Friend WithEvents _bcExitButton As System.Windows.Forms.Button
    Friend WithEvents _bcConfirmButton As System.Windows.Forms.Button
    Friend WithEvents _captionLabel14 As System.Windows.Forms.Label
    Friend WithEvents _captionLabel15 As System.Windows.Forms.Label
    Friend WithEvents _captionLabel16 As System.Windows.Forms.Label
    ''' <summary>
    ''' _flBzlComboBox, _bcBzlComboBox and _zdBzlComboBox below follow the same naming, one per
    ''' prefix group, so changes to one usually need checking against the others.
    ''' </summary>
    Friend WithEvents _flBzlComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents _bcBzlComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents _jghSmButton As System.Windows.Forms.Button
    Friend WithEvents _insertBlankColumnTab As System.Windows.Forms.TabPage
    Friend WithEvents _klSmButton As System.Windows.Forms.Button
    Friend WithEvents _klExitButton As System.Windows.Forms.Button
    Friend WithEvents _klConfirmButton As System.Windows.Forms.Button
    Friend WithEvents _captionLabel17 As System.Windows.Forms.Label
    Friend WithEvents _captionLabel18 As System.Windows.Forms.Label
    Friend WithEvents _captionLabel19 As System.Windows.Forms.Label
    Friend WithEvents _captionLabel20 As System.Windows.Forms.Label
    Friend WithEvents _captionLabel21 As System.Windows.Forms.Label
    Friend WithEvents _klEndComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents _klKsComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents _flHelpButton As System.Windows.Forms.Button
    Friend WithEvents _jghHelpButton As System.Windows.Forms.Button
    Friend WithEvents _bcHelpButton As System.Windows.Forms.Button
    Friend WithEvents _klHelpButton As System.Windows.Forms.Button
    ''' <summary>
    ''' The jgh group takes four NumericUpDown inputs (Nper, End, Nks and Count further down).
    ''' NumericUpDown clamps typed values to its Minimum and Maximum, so code reading Value gets a
    ''' Decimal already inside that range.
    ''' </summary>
    Friend WithEvents _jghNperNumeric As System.Windows.Forms.NumericUpDown
    Friend WithEvents _jghEndNumeric As System.Windows.Forms.NumericUpDown
    Friend WithEvents _jghNksNumeric As System.Windows.Forms.NumericUpDown
    Friend WithEvents _flCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _jghCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _byValueTab As System.Windows.Forms.TabPage
    Friend WithEvents _zdBzlComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents _captionLabel23 As System.Windows.Forms.Label
    Friend WithEvents _captionLabel24 As System.Windows.Forms.Label
    Friend WithEvents _zdHelpButton As System.Windows.Forms.Button
    Friend WithEvents _zdSmButton As System.Windows.Forms.Button
    Friend WithEvents _zdExitButton As System.Windows.Forms.Button
    Friend WithEvents _zdConfirmButton As System.Windows.Forms.Button
    Friend WithEvents _zdCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _zdEndNumeric As System.Windows.Forms.NumericUpDown
    Friend WithEvents _zdNksNumeric As System.Windows.Forms.NumericUpDown
    Friend WithEvents _captionLabel25 As System.Windows.Forms.Label
    Friend WithEvents _captionLabel26 As System.Windows.Forms.Label
    Friend WithEvents _flCountNumeric As System.Windows.Forms.NumericUpDown
    Friend WithEvents _flEndNumeric As System.Windows.Forms.NumericUpDown
    Friend WithEvents _flNksNumeric As System.Windows.Forms.NumericUpDown
    Friend WithEvents _bcNksNumeric As System.Windows.Forms.NumericUpDown
    Friend WithEvents _bcEndNumeric As System.Windows.Forms.NumericUpDown
    Friend WithEvents _bcCountNumeric As System.Windows.Forms.NumericUpDown
    ''' <summary>
    ''' Of the kl group's inputs, only these two are NumericUpDown; its start and end are ComboBoxes
    ''' (_klKsComboBox, _klEndComboBox), whose Text can hold any string the user types.
    ''' </summary>
    Friend WithEvents _klCountNumeric As System.Windows.Forms.NumericUpDown
    Friend WithEvents _klPerNumeric As System.Windows.Forms.NumericUpDown
    Friend WithEvents _zdTitleCheckBox As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' RadioButtons inside one GroupBox are mutually exclusive, so at most one of the zd equal,
    ''' ascending and descending options is checked at any time. Code choosing an order should test
    ''' them in turn and handle none being checked.
    ''' </summary>
    Friend WithEvents _zdGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents _zdDescendingRadio As System.Windows.Forms.RadioButton
    Friend WithEvents _zdAscendingRadio As System.Windows.Forms.RadioButton
    Friend WithEvents _zdEqualRadio As System.Windows.Forms.RadioButton
    Friend WithEvents _defaultTab As System.Windows.Forms.TabPage
    ''' <summary>
    ''' The bth group has a start, end and result NumericUpDown. A separate title start and end pair
    ''' appears further down.
    ''' </summary>
    Friend WithEvents _bthResultNumeric As System.Windows.Forms.NumericUpDown
    Friend WithEvents _bthEndNumeric As System.Windows.Forms.NumericUpDown
    Friend WithEvents _bthStartNumeric As System.Windows.Forms.NumericUpDown
    Friend WithEvents _bthHelpButton As System.Windows.Forms.Button
    Friend WithEvents _bthSlButton As System.Windows.Forms.Button
    Friend WithEvents _bthExitButton As System.Windows.Forms.Button
    Friend WithEvents _captionLabel22 As System.Windows.Forms.Label
    Friend WithEvents _bthConfirmButton As System.Windows.Forms.Button
    Friend WithEvents _captionLabel27 As System.Windows.Forms.Label
    Friend WithEvents _captionLabel28 As System.Windows.Forms.Label
    Friend WithEvents _captionLabel29 As System.Windows.Forms.Label
    Friend WithEvents _jghTitleCheckBox As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' Same three-way exclusive choice as the zd group. Because the radios sit in separate
    ''' GroupBoxes, checking one here does not clear a choice in the zd group.
    ''' </summary>
    Friend WithEvents _jghGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents _jghDescendingRadio As System.Windows.Forms.RadioButton
    Friend WithEvents _jghAscendingRadio As System.Windows.Forms.RadioButton
    Friend WithEvents _jghEqualRadio As System.Windows.Forms.RadioButton
    Friend WithEvents _jghCountNumeric As System.Windows.Forms.NumericUpDown
    Friend WithEvents _captionLabel5 As System.Windows.Forms.Label
    Friend WithEvents _captionLabel32 As System.Windows.Forms.Label
    ''' <summary>
    ''' The title start and end bounds for the bth group are NumericUpDowns, each with its own
    ''' Minimum and Maximum, so the title range and the main range can be limited independently.
    ''' </summary>
    Friend WithEvents _bthTitleEndNumeric As System.Windows.Forms.NumericUpDown
    Friend WithEvents _captionLabel31 As System.Windows.Forms.Label
    Friend WithEvents _bthTitleStartNumeric As System.Windows.Forms.NumericUpDown
    Friend WithEvents _captionLabel30 As System.Windows.Forms.Label
    Friend WithEvents _captionLabel33 As System.Windows.Forms.Label
    ''' <summary>
    ''' The bc group's second unit option is a CheckBox, two labels and a ComboBox, declared apart
    ''' from the rest of the bc controls.
    ''' </summary>
    Friend WithEvents _bcUnit2ComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents _bcUnit2Label2 As System.Windows.Forms.Label
    Friend WithEvents _bcUnit2Label1 As System.Windows.Forms.Label
    Friend WithEvents _bcUnit2CheckBox As System.Windows.Forms.CheckBox

    ''' <summary>
    ''' A class-level Dim is Private, and this field starts at 0 until code assigns it.
    ''' </summary>
    Dim _activeSheetIndex As Integer

    ''' <summary>
    ''' Declared As Object but initialized to a boxed True, so readers must convert it before a
    ''' Boolean test, and later assignments may store a value of any type.
    ''' </summary>
    Dim _cachedState As Object = True
    ''' <summary>
    ''' Because it is Shared, this one reference is common to every BlankRowForm object and can
    ''' outlive any single form. It stays Nothing until something assigns it.
    ''' </summary>
    Private Shared _instance As BlankRowForm
End Class
End Namespace
