Namespace EXCEL必备工具箱
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class TextExtractForm
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private _components As System.ComponentModel.IContainer

    Friend WithEvents ZZ_QC As System.Windows.Forms.RadioButton
    Friend WithEvents ZZ_HQ As System.Windows.Forms.RadioButton
    Friend WithEvents ZZ_grWZ As System.Windows.Forms.GroupBox
    Friend WithEvents ZZ_YC As System.Windows.Forms.RadioButton
    Friend WithEvents ZZ_FG As System.Windows.Forms.RadioButton
    Friend WithEvents ZZ_regstr As System.Windows.Forms.TextBox
    Friend WithEvents LB_CheckST As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' LB_STnum is a TextBox, so its content is free text. Anything that treats it as a number has
    ''' to parse it and deal with empty or non-numeric input.
    ''' </summary>
    Friend WithEvents LB_STnum As System.Windows.Forms.TextBox
    Friend WithEvents DC_R2_com As System.Windows.Forms.ComboBox
    Friend WithEvents ZZ_TestTool As System.Windows.Forms.LinkLabel
    Friend WithEvents multiLineCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents ignoreCaseCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents ZZ_FGF_com As System.Windows.Forms.ComboBox
    Friend WithEvents ZZ_FGF As System.Windows.Forms.CheckBox
    Friend WithEvents LB_QC As System.Windows.Forms.RadioButton
    Friend WithEvents LB_HQ As System.Windows.Forms.RadioButton
    Friend WithEvents ZZ_HS As System.Windows.Forms.RadioButton
    Friend WithEvents LB_R1_SX As System.Windows.Forms.ComboBox
    Friend WithEvents ZZ_comYS As System.Windows.Forms.ComboBox
    Friend WithEvents ZZ_CYcom As System.Windows.Forms.ComboBox
    Friend WithEvents ZZ_YCCF As System.Windows.Forms.CheckBox
    Friend WithEvents DC_R3_com As System.Windows.Forms.ComboBox
    Friend WithEvents Jg3Radio As System.Windows.Forms.RadioButton
    Friend WithEvents CG_SZ_text As System.Windows.Forms.TextBox
    Friend WithEvents SzCheck As System.Windows.Forms.CheckBox
    Friend WithEvents WbgsCheck As System.Windows.Forms.CheckBox
    Friend WithEvents LB_R1_GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents LB_checkHLFGF As System.Windows.Forms.CheckBox
    Friend WithEvents LB_checkHLFGF_text As System.Windows.Forms.TextBox
    ''' <summary>
    ''' One ToolTip serves all controls. Each control's text is set on this component, not on the
    ''' control, so replacing ToolTip1 drops every tip that was set on the old one.
    ''' </summary>
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents chk_closeForm As System.Windows.Forms.CheckBox

    ''' <summary>
    ''' A Boolean field starts as False on each new instance until code sets it.
    ''' </summary>
    Private _isInitialized As Boolean
    ''' <summary>
    ''' Shared, so every TextExtractForm uses one slot. A form referenced here stays reachable after
    ''' it closes until the field is set to another value. If it has been disposed, the field still
    ''' points to the disposed object.
    ''' </summary>
    Private Shared _defaultInstance As TextExtractForm
End Class
End Namespace
