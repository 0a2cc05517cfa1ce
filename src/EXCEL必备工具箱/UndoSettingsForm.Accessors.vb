Namespace EXCEL必备工具箱
    ' The controls its layout creates, and the names its code reads under other spellings.
    Partial Public Class UndoSettingsForm
        Private components As System.ComponentModel.IContainer
        Friend WithEvents CheckZX As System.Windows.Forms.CheckBox
        Friend WithEvents cCOL As System.Windows.Forms.ComboBox
        Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
        Friend WithEvents cHBT As System.Windows.Forms.CheckBox
        Friend WithEvents cROW As System.Windows.Forms.NumericUpDown
        Friend WithEvents cLBT As System.Windows.Forms.CheckBox
        Friend WithEvents LinkLabel2 As System.Windows.Forms.LinkLabel

        ' The layout piece names its InitializeComponent BuildLayout.
        Public Sub New()
            BuildLayout()
        End Sub

        ' A one-argument GetSetting is the add-in setting (the runtime's GetSetting takes three).
        Private Function GetSetting(key As String) As Object
            Return ExcelExport.AddinGlobals.ReadSetting(key)
        End Function

        Private Function GetProtectedViewCount(windows As Object) As Integer
            Return windows.Count
        End Function

        Private Function GetWorkbookCount(books As Object) As Integer
            Return books.Count
        End Function

        Private Function GetCommandBarCount(controls As Object) As Integer
            Return controls.Count
        End Function

        Private Function GetListCount(list As List(Of String)) As Integer
            Return list.Count
        End Function

        Private Function GetComboItems(c As ComboBox) As ComboBox.ObjectCollection
            Return c.Items
        End Function

        Private Function GetListItems(l As ListBox) As ListBox.ObjectCollection
            Return l.Items
        End Function

        ' The menu button found on the command bar becomes the add-in's menu button.
        Private Sub ConfigureCommandButton(button As Microsoft.Office.Core.CommandBarButton)
            ExcelExport.AddinGlobals.MenuCTCX = button
        End Sub

        Private Function GetStatusCombo(f As UndoSettingsForm) As ComboBox
            Return f.cCOL
        End Function
        Private Function GetRowValue(f As UndoSettingsForm) As NumericUpDown
            Return f.cROW
        End Function
        Private Function GetHeaderLabel(f As UndoSettingsForm) As CheckBox
            Return f.cHBT
        End Function
        Private Function GetOptionCheck(f As UndoSettingsForm) As CheckBox
            Return f.cLBT
        End Function
        Private Function GetCheckZX(f As UndoSettingsForm) As CheckBox
            Return f.CheckZX
        End Function
        Private Function GetCheck1(f As UndoSettingsForm) As CheckBox
            Return f.Check1
        End Function
        Private Function GetPanel1(f As UndoSettingsForm) As Panel
            Return f.Panel1
        End Function
        Private Function GetFrame1(f As UndoSettingsForm) As GroupBox
            Return f.Frame1
        End Function
        Private Function GetList1(f As UndoSettingsForm) As ListBox
            Return f.List1
        End Function
        Private Function GetToolTip1(f As UndoSettingsForm) As ToolTip
            Return f.ToolTip1
        End Function
        Private Function GetOption1(f As UndoSettingsForm) As RadioButton
            Return f.Option1
        End Function
        Private Function GetOption3(f As UndoSettingsForm) As RadioButton
            Return f.Option3
        End Function
        Private Function GetOption4(f As UndoSettingsForm) As RadioButton
            Return f.Option4
        End Function
        Private Function GetOption5(f As UndoSettingsForm) As RadioButton
            Return f.Option5
        End Function
        Private Function GetOption6(f As UndoSettingsForm) As RadioButton
            Return f.Option6
        End Function
    End Class
End Namespace
