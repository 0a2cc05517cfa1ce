' Resolves this assembly's resources through one ResourceManager, created on first use, with an
' optional culture override applied to every lookup. The manager's base name and the Logo resource
' name are read from StringTable by index rather than written as literals, so these lookups depend
' on those table entries.
Imports ProtectedStrings

Namespace AppResources
<Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
<Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "17.0.0.0")> _
<Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
Friend Module LocalizedResources

    Private ResourceMan As Global.System.Resources.ResourceManager

    Private ResourceCulture As Global.System.Globalization.CultureInfo

    '<summary>
    '  Returns the cached ResourceManager instance used by this class.
    '</summary>
    <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
    Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
        Get
            ' The manager is built only once, on the first read, and the same instance is returned
            ' on every later read.
            If Object.ReferenceEquals(ResourceMan, Nothing) Then
                Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager(StringTable.GetString(0), GetType(LocalizedResources).Assembly)
                ResourceMan = temp
            End If
            Return ResourceMan
        End Get
    End Property

    '<summary>
    '  Overrides the current thread's CurrentUICulture property for all
    '  resource lookups using this strongly typed resource class.
    '</summary>
    <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
    Friend Property Culture() As Global.System.Globalization.CultureInfo
        Get
            ' Stays Nothing unless it is set; a Nothing culture makes ResourceManager look up
            ' resources with the thread's current UI culture.
            Return ResourceCulture
        End Get
        Set(ByVal value As Global.System.Globalization.CultureInfo)
            ResourceCulture = value
        End Set
    End Property

    Friend ReadOnly Property Logo() As System.Drawing.Bitmap
        Get
            ' CType throws InvalidCastException if the named resource exists but is not a Bitmap.
            Dim obj As Object = ResourceManager.GetObject(CStr(GetResourceObject(44)), ResourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    Friend Function GetResourceObject(ByVal index As Integer) As Object
        Return StringTable.GetString(index)
    End Function
End Module
End Namespace
