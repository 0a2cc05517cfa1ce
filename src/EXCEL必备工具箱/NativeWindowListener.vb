Namespace EXCEL必备工具箱
''' <summary>
''' Listener on an Excel workbook window for the tab strips; the tab modules keep these by window
''' handle and release them when the tabs are laid out again or the add-in shuts down.
''' </summary>
Public Class NativeWindowListener
    Inherits System.Windows.Forms.NativeWindow
End Class
End Namespace
