' Members of the add-in globals under the names that ZCTIP and RegistrationForm call them by, which
' the module lacks.
Namespace ExcelExport
Partial Module AddinGlobals
    ''' <summary>
    ''' ZCTIP's "start using" button: the free tier starts behind the add-in's own licence check
    ''' (rca.dll), which decides; nothing here sets the licence state.
    ''' </summary>
    Public Sub StartUsing(ByVal F As Form)
        RunStartupCheck(True)
    End Sub

    ''' <summary>
    ''' ZCTIP's text decoder (the obfuscator's, not rebuilt): like ResolveText it decodes nothing and
    ''' returns the text as given. The string table's bare GetText(id) is here, not in
    ''' ResourceStrings.StringWrappers: a GetText in both modules would make each bare call ambiguous.
    ''' </summary>
    Public Function GetText(ByVal text As String) As String
        Return ResolveText(text)
    End Function

    Public Function GetText(ByVal id As Integer) As Object
        Return ResourceStrings.StringTable.GetString(id)
    End Function

    ''' <summary>
    ''' Stand-in for the licence library's machine fingerprint (rca.dll is not here): the hex MD5
    ''' of this computer's name, shown to the user to quote when registering. It unlocks nothing.
    ''' </summary>
    Public Function GetMachineCode(ByVal upper As Boolean) As String
        Dim hash As Byte() = System.Security.Cryptography.MD5.Create().ComputeHash(System.Text.Encoding.UTF8.GetBytes(Environment.MachineName))
        Dim code As String = BitConverter.ToString(hash).Replace("-", "")
        Return If(upper, code, code.ToLowerInvariant())
    End Function

    ''' <summary>
    ''' The window's freeze-panes flag (the globals' repeat in ExcelToolkit spells it so).
    ''' </summary>
    Public Sub SetFreezePanes(ByVal a As Object, ByVal b As Boolean)
        CType(a, Microsoft.Office.Interop.Excel.Window).FreezePanes = b
    End Sub

    Public Sub SetDisplayGridlines(ByVal a As Object, ByVal b As Boolean)
        CType(a, Microsoft.Office.Interop.Excel.Window).DisplayGridlines = b
    End Sub
End Module
End Namespace
