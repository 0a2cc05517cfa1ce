' Obfuscator proxies: each slot stands for one plain member access, and the class's methods run the slot
' they are handed, so `X.Bind(target, value, X.Slot)` does what `target.Member = value` did.

' Showing, hiding and closing forms.
Friend NotInheritable Class FormHelper

    Friend Shared ReadOnly RedoShortcut As Action(Of Object) = Sub(t) t.Close()
    Friend Shared ReadOnly HelpShortcut As Action(Of Object) = Sub(t) t.Close()
    Friend Shared ReadOnly RefreshShortcut As Action(Of Object) = Sub(t) t.Show()
    Friend Shared ReadOnly ResetAction As Action(Of Object) = Sub(t) t.Show()
    Friend Shared ReadOnly Slot2 As Action(Of Object) = Sub(t) t.Show()
    Friend Shared ReadOnly CloseAction As Action(Of Object) = Sub(t) t.Hide()
    Friend Shared ReadOnly Slot1 As Action(Of Object) = Sub(t) t.Hide()

    Friend Shared Sub Bind(ByVal t As Object, ByVal slot As Action(Of Object))
        slot(t)
    End Sub

    Friend Shared Sub ApplyAction(ByVal t As Object, ByVal slot As Action(Of Object))
        slot(t)
    End Sub
End Class

' Layout, initialisation and lifetime calls.
Friend NotInheritable Class ComponentDisposer

    Friend Shared ReadOnly ItalicShortcut As Action(Of Object) = Sub(t) t.SuspendLayout()
    Friend Shared ReadOnly PrintShortcut As Action(Of Object) = Sub(t) t.SuspendLayout()
    Friend Shared ReadOnly ZoomInShortcut As Action(Of Object) = Sub(t) t.PerformLayout()
    Friend Shared ReadOnly UnderlineShortcut As Action(Of Object) = Sub(t) CType(t, System.ComponentModel.ISupportInitialize).BeginInit()
    Friend Shared ReadOnly ZoomOutShortcut As Action(Of Object) = Sub(t) CType(t, System.ComponentModel.ISupportInitialize).EndInit()
    Friend Shared ReadOnly RedoShortcut As Action(Of Object) = Sub(t) t.Close()
    Friend Shared ReadOnly Target As Action(Of Object) = Sub(t) t.Close()
    Friend Shared ReadOnly HelpShortcut As Action(Of Object) = Sub(t) t.Dispose()
    Friend Shared ReadOnly SettingsShortcut As Action(Of Object) = Sub(t) t.Show()
    Friend Shared ReadOnly RefreshShortcut As Action(Of Object) = Sub(t) t.Activate()
    Friend Shared ReadOnly ExitShortcut As Action(Of Object) = Sub(t) t.Cancel()
    Friend Shared ReadOnly BoldShortcut As Action(Of Object) = Sub(t) t.Clear()

    Friend Shared Sub Bind(ByVal t As Object, ByVal slot As Action(Of Object))
        slot(t)
    End Sub

    Friend Shared Sub Invoke(ByVal t As Object, ByVal slot As Action(Of Object))
        slot(t)
    End Sub
End Class

' Hiding, showing, refreshing and disposing.
Friend NotInheritable Class StaticHolder35

    Friend Shared ReadOnly Slot1 As Action(Of Object) = Sub(t) t.Hide()
    Friend Shared ReadOnly Slot2 As Action(Of Object) = Sub(t) t.Refresh()
    Friend Shared ReadOnly Slot3 As Action(Of Object) = Sub(t) t.Hide()
    Friend Shared ReadOnly Slot4 As Action(Of Object) = Sub(t) t.Show()
    Friend Shared ReadOnly Slot17 As Action(Of Object) = Sub(t) t.Dispose()
    Friend Shared ReadOnly Slot18 As Action(Of Object) = Sub(t) t.Dispose()

    Friend Shared Sub ApplyAction(ByVal t As Object, ByVal slot As Action(Of Object))
        slot(t)
    End Sub
End Class

' Refreshing a form, disposing a pen.
Friend NotInheritable Class PathFigureCloser

    Friend Shared ReadOnly EmphasisText As Action(Of Object) = Sub(t) t.Refresh()
    Friend Shared ReadOnly LinkText As Action(Of Object) = Sub(t) t.Dispose()

    Friend Shared Sub Apply(ByVal t As Object, ByVal slot As Action(Of Object))
        slot(t)
    End Sub

    Friend Shared Sub Invoke(ByVal t As Object, ByVal slot As Action(Of Object))
        slot(t)
    End Sub
End Class

' Debug output.
Friend NotInheritable Class DebugLogger

    Friend Shared ReadOnly Instance01 As Action(Of Object) = Sub(t) Debug.WriteLine(t)

    Friend Shared Sub Invoke(ByVal t As Object, ByVal slot As Action(Of Object))
        slot(t)
    End Sub
End Class

' Opening a link or a folder.
Friend NotInheritable Class ErrorMessageBox

    Friend Shared ReadOnly OpenTarget As Action(Of Object) = Sub(t) Process.Start(CStr(t))
    Friend Shared ReadOnly Instance01 As Action(Of Object) = Sub(t) Process.Start(CStr(t))

    Friend Shared Sub Bind(ByVal t As Object, ByVal slot As Action(Of Object))
        slot(t)
    End Sub

    Friend Shared Sub Invoke(ByVal t As Object, ByVal slot As Action(Of Object))
        slot(t)
    End Sub
End Class

' Runtime calls with no target.
Friend NotInheritable Class SharedHolder096

    Friend Shared ReadOnly Instance01 As Action = Sub() Microsoft.VisualBasic.CompilerServices.ProjectData.ClearProjectError()
    Friend Shared ReadOnly ComObjects As Action = Sub() Microsoft.VisualBasic.CompilerServices.ProjectData.ClearProjectError()
    Friend Shared ReadOnly Instance02 As Action = Sub() Application.DoEvents()

    Friend Shared Sub Handle(ByVal slot As Action)
        slot()
    End Sub
End Class

' Showing a context menu.
Friend NotInheritable Class SharedHolder055

    Friend Shared ReadOnly Instance01 As Action(Of Object, Object, Object) = Sub(t, v, w) t.Show(v, w)

    Friend Shared Sub Invoke(ByVal t As Object, ByVal v As Object, ByVal w As Object, ByVal slot As Action(Of Object, Object, Object))
        slot(t, v, w)
    End Sub
End Class

' Copying the screen into a bitmap.
Friend NotInheritable Class StaticHolder912

    Friend Shared ReadOnly Instance01 As Action(Of Object, Object, Object, Object) = Sub(t, v, w, x) t.CopyFromScreen(v, w, x)

    Friend Shared Sub Invoke(ByVal t As Object, ByVal v As Object, ByVal w As Object, ByVal x As Object, ByVal slot As Action(Of Object, Object, Object, Object))
        slot(t, v, w, x)
    End Sub
End Class

' Saving an image.
Friend NotInheritable Class StaticHolder662

    Friend Shared ReadOnly Instance01 As Action(Of Object, Object, Object) = Sub(t, v, w) t.Save(v, w)

    Friend Shared Sub Invoke(ByVal t As Object, ByVal v As Object, ByVal w As Object, ByVal slot As Action(Of Object, Object, Object))
        slot(t, v, w)
    End Sub
End Class

' Inflating a rectangle.
Friend NotInheritable Class StaticHolder60

    Friend Shared ReadOnly Slot2 As Action(Of Object, Object, Object) = Sub(t, v, w) t.Inflate(v, w)

    Friend Shared Sub Invoke(ByVal t As Object, ByVal v As Object, ByVal w As Object, ByVal slot As Action(Of Object, Object, Object))
        slot(t, v, w)
    End Sub
End Class

' Drawing a rectangle.
Friend NotInheritable Class RectangleDrawer

    Friend Shared ReadOnly Instance01 As Action(Of Object, Object, Object) = Sub(t, v, w) t.DrawRectangle(v, w)

    Friend Shared Sub Invoke(ByVal t As Object, ByVal v As Object, ByVal w As Object, ByVal slot As Action(Of Object, Object, Object))
        slot(t, v, w)
    End Sub
End Class
