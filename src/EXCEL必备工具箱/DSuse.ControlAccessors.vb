Namespace EXCEL必备工具箱
    ' The accessors the code uses for its controls, and the helpers it calls.
    Partial Public Class DSuse

        Private Shared Function GetLeftPanel(f As DSuse) As Panel
            Return f.Panel1
        End Function
        Private Shared Function GetInputTextBox(f As DSuse) As RichTextBox
            Return f.RichTextBox1
        End Function
        Private Shared Function GetUseVbaCheckBox(f As DSuse) As CheckBox
            Return f.chkUseVBA
        End Function
        Private Shared Function GetCompanyComboBox(f As DSuse) As ComboBox
            Return f.DScompany
        End Function
        Private Shared Function GetComboBoxItems(c As ComboBox) As ComboBox.ObjectCollection
            Return c.Items
        End Function

        Private Shared Sub GetFavoriteFormInstance(favorites As dsFavorite, f As DSuse)
            favorites.Instance(f)
        End Sub

        ' The error handler the Catch blocks call.
        Private Shared Sub InitializeSettings()
            ExcelExport.AddinGlobals.ReportError()
        End Sub

        ' Once the answer streams in, the input controls are usable again (the failure branch
        ' re-enables the same controls itself).
        Private Sub ArrangeControls()
            LinkLabel1.Enabled = True
            btnStart.Enabled = True
            RichTextBox1.Enabled = True
            GroupBox2.Enabled = True
        End Sub
    End Class
End Namespace
