' Obfuscator proxies: each slot stands for one plain member access, and the class's methods run the slot
' they are handed, so `X.Bind(target, value, X.Slot)` does what `target.Member = value` did.

' Calls of one method without arguments on the target: showing, hiding, closing, disposing, layout.
Friend NotInheritable Class MethodCaller

    Friend Shared ReadOnly Close As Action(Of Object) = Sub(t) t.Close()
    Friend Shared ReadOnly Show As Action(Of Object) = Sub(t) t.Show()
    Friend Shared ReadOnly Hide As Action(Of Object) = Sub(t) t.Hide()
    Friend Shared ReadOnly SuspendLayout As Action(Of Object) = Sub(t) t.SuspendLayout()
    Friend Shared ReadOnly PerformLayout As Action(Of Object) = Sub(t) t.PerformLayout()
    Friend Shared ReadOnly BeginInit As Action(Of Object) = Sub(t) CType(t, System.ComponentModel.ISupportInitialize).BeginInit()
    Friend Shared ReadOnly EndInit As Action(Of Object) = Sub(t) CType(t, System.ComponentModel.ISupportInitialize).EndInit()
    Friend Shared ReadOnly Dispose As Action(Of Object) = Sub(t) t.Dispose()
    Friend Shared ReadOnly Activate As Action(Of Object) = Sub(t) t.Activate()
    Friend Shared ReadOnly Cancel As Action(Of Object) = Sub(t) t.Cancel()
    Friend Shared ReadOnly Clear As Action(Of Object) = Sub(t) t.Clear()
    Friend Shared ReadOnly Refresh As Action(Of Object) = Sub(t) t.Refresh()

    Friend Shared Sub Bind(ByVal t As Object, ByVal slot As Action(Of Object))
        slot(t)
    End Sub

    Friend Shared Sub ApplyAction(ByVal t As Object, ByVal slot As Action(Of Object))
        slot(t)
    End Sub

    Friend Shared Sub Invoke(ByVal t As Object, ByVal slot As Action(Of Object))
        slot(t)
    End Sub

    Friend Shared Sub Apply(ByVal t As Object, ByVal slot As Action(Of Object))
        slot(t)
    End Sub
End Class

' Debug output.
Friend NotInheritable Class DebugLogger

    Friend Shared ReadOnly WriteLine As Action(Of Object) = Sub(t) Debug.WriteLine(t)

    Friend Shared Sub Invoke(ByVal t As Object, ByVal slot As Action(Of Object))
        slot(t)
    End Sub
End Class

' Opening a link or a folder.
Friend NotInheritable Class ProcessStarter

    Friend Shared ReadOnly Start As Action(Of Object) = Sub(t) Process.Start(CStr(t))

    Friend Shared Sub Bind(ByVal t As Object, ByVal slot As Action(Of Object))
        slot(t)
    End Sub

    Friend Shared Sub Invoke(ByVal t As Object, ByVal slot As Action(Of Object))
        slot(t)
    End Sub
End Class

' Runtime calls with no target.
Friend NotInheritable Class RuntimeCaller

    Friend Shared ReadOnly ClearProjectError As Action = Sub() Microsoft.VisualBasic.CompilerServices.ProjectData.ClearProjectError()
    Friend Shared ReadOnly DoEvents As Action = Sub() Application.DoEvents()

    Friend Shared Sub Handle(ByVal slot As Action)
        slot()
    End Sub
End Class

' Showing a context menu.
Friend NotInheritable Class ContextMenuShower

    Friend Shared ReadOnly Show As Action(Of Object, Object, Object) = Sub(t, v, w) t.Show(v, w)

    Friend Shared Sub Invoke(ByVal t As Object, ByVal v As Object, ByVal w As Object, ByVal slot As Action(Of Object, Object, Object))
        slot(t, v, w)
    End Sub
End Class

' Copying the screen into a bitmap.
Friend NotInheritable Class ScreenCopier

    Friend Shared ReadOnly CopyFromScreen As Action(Of Object, Object, Object, Object) = Sub(t, v, w, x) t.CopyFromScreen(v, w, x)

    Friend Shared Sub Invoke(ByVal t As Object, ByVal v As Object, ByVal w As Object, ByVal x As Object, ByVal slot As Action(Of Object, Object, Object, Object))
        slot(t, v, w, x)
    End Sub
End Class

' Saving an image.
Friend NotInheritable Class ImageSaver

    Friend Shared ReadOnly Save As Action(Of Object, Object, Object) = Sub(t, v, w) t.Save(v, w)

    Friend Shared Sub Invoke(ByVal t As Object, ByVal v As Object, ByVal w As Object, ByVal slot As Action(Of Object, Object, Object))
        slot(t, v, w)
    End Sub
End Class

' Inflating a rectangle.
Friend NotInheritable Class RectangleInflater

    Friend Shared ReadOnly Inflate As Action(Of Object, Object, Object) = Sub(t, v, w) t.Inflate(v, w)

    Friend Shared Sub Invoke(ByVal t As Object, ByVal v As Object, ByVal w As Object, ByVal slot As Action(Of Object, Object, Object))
        slot(t, v, w)
    End Sub
End Class

' Drawing a rectangle.
Friend NotInheritable Class RectangleDrawer

    Friend Shared ReadOnly DrawRectangle As Action(Of Object, Object, Object) = Sub(t, v, w) t.DrawRectangle(v, w)

    Friend Shared Sub Invoke(ByVal t As Object, ByVal v As Object, ByVal w As Object, ByVal slot As Action(Of Object, Object, Object))
        slot(t, v, w)
    End Sub
End Class
