Namespace EXCEL必备工具箱
Partial Public Class About

    Public Sub New()
        InitializeComponent()
        _languageMap = New Dictionary(Of String, String)
        ' The item-height scale: the screen scale in percent over 100 (1.5 at 144 dpi).
        _hourlyRate = ExcelExport.AddinGlobals.GetDpiScale() / 100
    End Sub

    ''' <summary>
    ''' The list that Load fills with the section names: the search tab's combo box.
    ''' </summary>
    Private ReadOnly Property ComboBox1 As ComboBox
        Get
            Return SS_Combox
        End Get
    End Property

    Private Function ReadText(ByVal key As String) As Object
        Return ExcelExport.AddinGlobals.ReadSetting(key)
    End Function

    Private Function IsEmptyText(ByVal text As Object) As Boolean
        Return CStr(text) = ""
    End Function

    Private Sub SetRegistryValue(ByVal key As String, ByVal value As String)
        ExcelExport.AddinGlobals.SaveSetting(key, value)
    End Sub

    ''' <summary>
    ''' The Catch handler of the storage option: the add-in's error handler.
    ''' </summary>
    Private Sub ResetRegistry()
        ExcelExport.AddinGlobals.ReportError()
    End Sub
End Class
End Namespace
