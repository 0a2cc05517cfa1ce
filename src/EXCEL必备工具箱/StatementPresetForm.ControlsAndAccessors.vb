Namespace EXCEL必备工具箱
    ' The controls that the layout creates and no piece declares; the accessors and
    ' helpers the other pieces call under names no piece holds, each standing for the plain member.
    Partial Public Class StatementPresetForm

        Private components As System.ComponentModel.IContainer
        Friend WithEvents Button4 As System.Windows.Forms.Button
        Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
        Friend WithEvents RQcom As System.Windows.Forms.ComboBox
        Friend WithEvents ZYcom As System.Windows.Forms.ComboBox
        Friend WithEvents SRcom As System.Windows.Forms.ComboBox
        Friend WithEvents SRbt As System.Windows.Forms.ComboBox
        Friend WithEvents ZYbt As System.Windows.Forms.ComboBox
        Friend WithEvents RQbt As System.Windows.Forms.ComboBox
        Friend WithEvents ZCpanel As System.Windows.Forms.Panel
        Friend WithEvents ZCcom As System.Windows.Forms.ComboBox
        Friend WithEvents ZCbt As System.Windows.Forms.ComboBox
        Friend WithEvents ZCts As System.Windows.Forms.Label
        Friend WithEvents ZClabel1 As System.Windows.Forms.Label
        Friend WithEvents ZClabel3 As System.Windows.Forms.Label
        Friend WithEvents ZClabel2 As System.Windows.Forms.Label
        Friend WithEvents SZpanel As System.Windows.Forms.Panel
        Friend WithEvents SZcom As System.Windows.Forms.ComboBox
        Friend WithEvents SZbt As System.Windows.Forms.ComboBox
        Friend WithEvents SZts As System.Windows.Forms.Label
        Friend WithEvents SZlabel1 As System.Windows.Forms.Label
        Friend WithEvents SZlabel3 As System.Windows.Forms.Label
        Friend WithEvents SZlabel2 As System.Windows.Forms.Label
        Friend WithEvents SRts As System.Windows.Forms.Label
        Friend WithEvents Label17 As System.Windows.Forms.Label
        Friend WithEvents Label18 As System.Windows.Forms.Label
        Friend WithEvents ZYts As System.Windows.Forms.Label
        Friend WithEvents Label7 As System.Windows.Forms.Label
        Friend WithEvents Label19 As System.Windows.Forms.Label
        Friend WithEvents RQts As System.Windows.Forms.Label
        Friend WithEvents SRlabel1 As System.Windows.Forms.Label
        Friend WithEvents JEtype As System.Windows.Forms.ComboBox
        Friend WithEvents Label8 As System.Windows.Forms.Label
        Friend WithEvents Label5 As System.Windows.Forms.Label
        Friend WithEvents Label4 As System.Windows.Forms.Label
        Friend WithEvents Label3 As System.Windows.Forms.Label
        Friend WithEvents Label2 As System.Windows.Forms.Label
        Friend WithEvents nBT As System.Windows.Forms.NumericUpDown
        Friend WithEvents Label1 As System.Windows.Forms.Label
        Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
        Friend WithEvents Label6 As System.Windows.Forms.Label
        Friend WithEvents ComYH As System.Windows.Forms.ComboBox
        Friend WithEvents Label9 As System.Windows.Forms.Label
        Friend WithEvents Button1 As System.Windows.Forms.Button
        Friend WithEvents Button3 As System.Windows.Forms.Button
        Friend WithEvents Button5 As System.Windows.Forms.Button
        Friend WithEvents Button6 As System.Windows.Forms.Button
        Friend WithEvents Timer1 As System.Windows.Forms.Timer
        Friend WithEvents Label10 As System.Windows.Forms.Label
        Friend WithEvents Button2 As System.Windows.Forms.Button
        Friend WithEvents Button7 As System.Windows.Forms.Button

        Public Sub New()
            InitializeComponent()
        End Sub

        ' The editor works on the import window that opened it (ZhwyDialog shows it with
        ' Show(Me)): its presets and its preset list.
        Private Sub TakeDataStore(sender As Object, e As EventArgs) Handles Me.Load
            _dataStore = TryCast(Me.Owner, ZhwyDialog)
        End Sub

        ' The record's fourth part is the amount mode (JEtype, whose index picks the panels), its
        ' sixth the amount column and title (SRcom/SRbt), under the names the loader reads.
        Friend ReadOnly Property XStype As ComboBox
            Get
                Return JEtype
            End Get
        End Property
        Friend ReadOnly Property QTcom As ComboBox
            Get
                Return SRcom
            End Get
        End Property
        Friend ReadOnly Property QTbt As ComboBox
            Get
                Return SRbt
            End Get
        End Property

        ' The start row, the amount-type list and its input panel, under the names the code uses.
        Friend ReadOnly Property StartNumber As NumericUpDown
            Get
                Return nBT
            End Get
        End Property
        Friend ReadOnly Property ModeCombo As ComboBox
            Get
                Return JEtype
            End Get
        End Property
        Friend ReadOnly Property InputPanel As Panel
            Get
                Return SZpanel
            End Get
        End Property
        ' The field stored as the record's fourth part: the amount mode.
        Friend ReadOnly Property GradeCombo As ComboBox
            Get
                Return JEtype
            End Get
        End Property

        Private Sub WriteEntryFile(ByVal key As String, ByVal value As String)
            ExcelExport.AddinGlobals.SaveSetting(key, value)
        End Sub

    End Class
End Namespace
