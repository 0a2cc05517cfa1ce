Namespace EXCEL必备工具箱
    ''' <summary>
    ''' Holder of the add-in's current settings (AddinGlobals.CurrentSettings).
    ''' </summary>
    Public Class SettingsData
    End Class
End Namespace
