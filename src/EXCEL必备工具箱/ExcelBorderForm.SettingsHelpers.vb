Imports Excel = Microsoft.Office.Interop.Excel

Namespace EXCEL必备工具箱
Partial Public Class ExcelBorderForm

    Private components As System.ComponentModel.IContainer
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents bPreView As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents B1 As System.Windows.Forms.TextBox
    Friend WithEvents Bs1 As System.Windows.Forms.VScrollBar
    Friend WithEvents B2 As System.Windows.Forms.TextBox
    Friend WithEvents Bs2 As System.Windows.Forms.VScrollBar
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents T2 As System.Windows.Forms.TextBox
    Friend WithEvents Ts1 As System.Windows.Forms.VScrollBar
    Friend WithEvents T1 As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Check1 As System.Windows.Forms.CheckBox
    Friend WithEvents Command3 As System.Windows.Forms.Button
    Friend WithEvents Frame2 As System.Windows.Forms.GroupBox
    Friend WithEvents Frame1 As System.Windows.Forms.GroupBox
    Friend WithEvents Ts2 As System.Windows.Forms.VScrollBar
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents bExit As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents ComboBox2 As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents cHZ As System.Windows.Forms.CheckBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents chkKY As System.Windows.Forms.CheckBox
    Friend WithEvents cQCYY As System.Windows.Forms.CheckBox
    Friend WithEvents bToPDF As System.Windows.Forms.Button
    Friend WithEvents cHLprintArea As System.Windows.Forms.CheckBox

    Private CancelRequested As Boolean

    ''' <summary>
    ''' True while a run works: the option frames are locked and the progress bar shows.
    ''' </summary>
    Private Sub SetBusy(ByVal busy As Boolean)
        Frame1.Enabled = Not busy
        Frame2.Enabled = Not busy
        GroupBox1.Enabled = Not busy
        ProgressBar1.Visible = busy
    End Sub

    ''' <summary>
    ''' The rows grown to take in every merged area that crosses them.
    ''' </summary>
    Private Shared Function ExpandRows(ByVal rows As Excel.Range) As Excel.Range
        Dim result As Excel.Range = rows
        Dim used As Excel.Range = ExcelExport.AddinGlobals.ExcelApp.Intersect(rows, CType(rows.Parent, Excel.Worksheet).UsedRange)
        If used Is Nothing Then Return result
        For Each cell As Excel.Range In used.Cells
            If CBool(cell.MergeCells) Then result = ExcelExport.AddinGlobals.ExcelApp.Union(result, cell.MergeArea.EntireRow)
        Next
        Return result
    End Function

    ''' <summary>
    ''' The names of the saved settings (the values under the add-in's settings key that
    ''' ReadSetting reads).
    ''' </summary>
    Private Shared Function SettingsSource() As String()
        Dim full As String = ResourceStrings.StringTable.GetString(701586)
        Dim root As Microsoft.Win32.RegistryKey = If(full.StartsWith("HKEY_LOCAL_MACHINE"), Microsoft.Win32.Registry.LocalMachine, Microsoft.Win32.Registry.CurrentUser)
        Using key As Microsoft.Win32.RegistryKey = root.OpenSubKey(full.Substring(full.IndexOf("\"c) + 1))
            If key Is Nothing Then Return New String() {}
            Return key.GetValueNames()
        End Using
    End Function

    Private Shared Function GetSettingsText(ByVal names As String()) As String
        Return String.Join(vbLf, names)
    End Function

    Private Shared Function SettingKey(ByVal key As String) As String
        Return key
    End Function

End Class
End Namespace
