Namespace EXCEL必备工具箱
Partial Class SplitSheetForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents NormalSplitCount As System.Windows.Forms.NumericUpDown
    Friend WithEvents FirstNumericUpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents Nd21UpDown As System.Windows.Forms.NumericUpDown
    Public WithEvents FirstCheckBox As System.Windows.Forms.CheckBox
    Public WithEvents LabelTwentyTwo As System.Windows.Forms.Label
    Public WithEvents LabelTwentyOne As System.Windows.Forms.Label
    Public WithEvents SecondCheckBox As System.Windows.Forms.CheckBox
    Public WithEvents YxxCheck As System.Windows.Forms.CheckBox
    Public WithEvents FirstButton As System.Windows.Forms.Button
    Friend WithEvents MainProgressBar As System.Windows.Forms.ProgressBar
    Friend WithEvents FirstLinkLabel As System.Windows.Forms.LinkLabel
    Friend WithEvents ColumnComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents AddCheck As System.Windows.Forms.CheckBox
    Friend WithEvents OptionTabs As System.Windows.Forms.TabControl
    Friend WithEvents 常规分割 As System.Windows.Forms.TabPage
    Friend WithEvents QuickSplitTab As System.Windows.Forms.TabPage
    Friend WithEvents LabelTen As System.Windows.Forms.Label
    Public WithEvents KsGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents KsLinkLabel As System.Windows.Forms.LinkLabel
    Friend WithEvents KsNd21UpDown As System.Windows.Forms.NumericUpDown
    Public WithEvents BottomButton As System.Windows.Forms.CheckBox
    Public WithEvents LabelEleven As System.Windows.Forms.Label
    Public WithEvents LabelTwelve As System.Windows.Forms.Label
    Friend WithEvents KsDdbthSecondUpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents KsDdbthFirstUpDown As System.Windows.Forms.NumericUpDown
    Public WithEvents KsTopCheck As System.Windows.Forms.CheckBox
    Public WithEvents LabelThirteen As System.Windows.Forms.Label
    Public WithEvents LabelFourteen As System.Windows.Forms.Label
    Public WithEvents LabelFifteen As System.Windows.Forms.Label
    Friend WithEvents KsProgressBar As System.Windows.Forms.ProgressBar
    Public WithEvents KsThirdGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents KsColumnComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents LabelSeventeen As System.Windows.Forms.Label
    Public WithEvents LabelEighteen As System.Windows.Forms.Label
End Class
End Namespace
