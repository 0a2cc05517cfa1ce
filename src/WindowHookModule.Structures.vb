' Native-layout structures whose fields map in declaration order, so reordering them changes what
' is read.
Partial Public Module WindowHookModule

    Public Structure WindowRect
        Public Left As Integer
        Public Top As Integer
        Public Right As Integer
        Public Bottom As Integer
    End Structure

    Public Structure HookData
        Public LParam As IntPtr
        Public ExtraInfo As IntPtr
        Public Flags As IntPtr
        ''' <summary>
        ''' Compared with the tab window handle in WindowHookCallback.
        ''' </summary>
        Public WindowHandle As Integer
    End Structure
End Module
