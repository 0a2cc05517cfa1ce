Imports WindowHooks

Namespace EXCEL必备工具箱
''' <summary>
''' The names ThisAddIn uses for the workbook-tab state, which WindowHookManager keeps.
''' </summary>
Public Module MultiTabModule
    Public Property Enabled As Boolean
        Get
            Return WindowHookManager._isEnabledFlag
        End Get
        Set(value As Boolean)
            WindowHookManager._isEnabledFlag = value
        End Set
    End Property

    Public Property Forms As Dictionary(Of Integer, MultiTabForm)
        Get
            Return WindowHookManager._tabForms
        End Get
        Set(value As Dictionary(Of Integer, MultiTabForm))
            WindowHookManager._tabForms = value
        End Set
    End Property

    Public Property Listeners As Dictionary(Of Integer, NativeWindowListener)
        Get
            Return WindowHookManager._listenersByHandle
        End Get
        Set(value As Dictionary(Of Integer, NativeWindowListener))
            WindowHookManager._listenersByHandle = value
        End Set
    End Property

    ''' <summary>
    ''' The strip in use (the single one before version 15); MainForm and CachedWindow are its names.
    ''' </summary>
    Public Property MainForm As MultiTabForm
        Get
            Return WindowHookManager._activeTabForm
        End Get
        Set(value As MultiTabForm)
            WindowHookManager._activeTabForm = value
        End Set
    End Property

    Public Property CachedWindow As MultiTabForm
        Get
            Return MainForm
        End Get
        Set(value As MultiTabForm)
            MainForm = value
        End Set
    End Property

    Public Property MainListener As NativeWindowListener
        Get
            Return WindowHookManager._activeListener
        End Get
        Set(value As NativeWindowListener)
            WindowHookManager._activeListener = value
        End Set
    End Property

    Public Property CachedItem As NativeWindowListener
        Get
            Return MainListener
        End Get
        Set(value As NativeWindowListener)
            MainListener = value
        End Set
    End Property
End Module
End Namespace
