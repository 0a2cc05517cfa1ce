' Obfuscator proxies that read a value: each slot stands for one plain member access or call, and the class's
' methods run the slot they are handed, so `X.Invoke(target, X.Member)` gives what `target.Member` gave.

' Checked and disposed state of controls; bringing a control to the front.
Friend NotInheritable Class ControlStateReader

    Friend Shared ReadOnly Checked As Func(Of Object, Object) = Function(t) t.Checked
    Friend Shared ReadOnly IsDisposed As Func(Of Object, Object) = Function(t) t.IsDisposed
    Friend Shared ReadOnly BringToFront As Func(Of Object, Object) = Function(t) t.BringToFront()

    Friend Shared Function Invoke(ByVal t As Object, ByVal slot As Func(Of Object, Object)) As Object
        Return slot(t)
    End Function

    Friend Shared Function IsChecked(ByVal t As Object, ByVal slot As Func(Of Object, Object)) As Object
        Return slot(t)
    End Function

    Friend Shared Function GetValue(ByVal t As Object, ByVal slot As Func(Of Object, Object)) As Object
        Return slot(t)
    End Function

    Friend Shared Function Evaluate(ByVal t As Object, ByVal slot As Func(Of Object, Object)) As Object
        Return slot(t)
    End Function

    Friend Shared Function InvokeSlot(ByVal t As Object, ByVal slot As Func(Of Object, Object)) As Object
        Return slot(t)
    End Function

    Friend Shared Function Bind(ByVal t As Object, ByVal slot As Func(Of Object, Object)) As Object
        Return slot(t)
    End Function

    Friend Shared Function GetChecked(ByVal t As Object, ByVal slot As Func(Of Object, Object)) As Object
        Return slot(t)
    End Function
End Class

' Number from text.
Friend NotInheritable Class NumberParser

    Friend Shared ReadOnly NumberValue As Func(Of Object, Double) = Function(t) Val(t)

    Friend Shared Function Invoke(ByVal t As Object, ByVal slot As Func(Of Object, Double)) As Double
        Return slot(t)
    End Function

    Friend Shared Function Bind(ByVal t As Object, ByVal slot As Func(Of Object, Double)) As Double
        Return slot(t)
    End Function
End Class

' Empty-text test.
Friend NotInheritable Class EmptyTextTest

    Friend Shared ReadOnly IsNullOrEmpty As Func(Of Object, Object) = Function(t) String.IsNullOrEmpty(CStr(t))

    Friend Shared Function Invoke(ByVal t As Object, ByVal slot As Func(Of Object, Object)) As Object
        Return slot(t)
    End Function

    Friend Shared Function Evaluate(ByVal t As Object, ByVal slot As Func(Of Object, Object)) As Object
        Return slot(t)
    End Function
End Class

' Properties of controls, dialogs, screens and files: bounds, client area, selected index, value, count,
' text, selected path, file system, location, length.
Friend NotInheritable Class PropertyReader

    Friend Shared ReadOnly Bounds As Func(Of Object, Object) = Function(t) t.Bounds
    Friend Shared ReadOnly ClientRectangle As Func(Of Object, Object) = Function(t) t.ClientRectangle
    Friend Shared ReadOnly SelectedIndex As Func(Of Object, Object) = Function(t) t.SelectedIndex
    Friend Shared ReadOnly Value As Func(Of Object, Object) = Function(t) t.Value
    Friend Shared ReadOnly Count As Func(Of Object, Object) = Function(t) t.Count
    Friend Shared ReadOnly Text As Func(Of Object, Object) = Function(t) t.Text
    Friend Shared ReadOnly SelectedPath As Func(Of Object, Object) = Function(t) t.SelectedPath
    Friend Shared ReadOnly FileSystem As Func(Of Object, Object) = Function(t) t.FileSystem
    Friend Shared ReadOnly Location As Func(Of Object, Object) = Function(t) t.Location
    Friend Shared ReadOnly Length As Func(Of Object, Object) = Function(t) t.Length

    Friend Shared Function Invoke(ByVal t As Object, ByVal slot As Func(Of Object, Object)) As Object
        Return slot(t)
    End Function

    Friend Shared Function GetValue(ByVal t As Object, ByVal slot As Func(Of Object, Object)) As Object
        Return slot(t)
    End Function

    Friend Shared Function Read(ByVal t As Object, ByVal slot As Func(Of Object, Object)) As Object
        Return slot(t)
    End Function

    Friend Shared Function Bind(ByVal t As Object, ByVal slot As Func(Of Object, Object)) As Object
        Return slot(t)
    End Function

    Friend Shared Function GetResource(ByVal t As Object, ByVal slot As Func(Of Object, Object)) As Object
        Return slot(t)
    End Function
End Class

' Graphics of a control or an image; loading an image.
Friend NotInheritable Class DrawingFactory

    Friend Shared ReadOnly CreateGraphics As Func(Of Object, Object) = Function(t) t.CreateGraphics()
    Friend Shared ReadOnly FromImage As Func(Of Object, Object) = Function(t) Graphics.FromImage(t)
    Friend Shared ReadOnly FromFile As Func(Of Object, Object) = Function(t) Image.FromFile(CStr(t))

    Friend Shared Function Invoke(ByVal t As Object, ByVal slot As Func(Of Object, Object)) As Object
        Return slot(t)
    End Function
End Class

' Values with no target: the screens, image formats, a system pen.
Friend NotInheritable Class StaticValueReader

    Friend Shared ReadOnly AllScreens As Func(Of Object) = Function() Screen.AllScreens
    Friend Shared ReadOnly Bmp As Func(Of Object) = Function() Imaging.ImageFormat.Bmp
    Friend Shared ReadOnly Jpeg As Func(Of Object) = Function() Imaging.ImageFormat.Jpeg
    Friend Shared ReadOnly Gif As Func(Of Object) = Function() Imaging.ImageFormat.Gif
    Friend Shared ReadOnly Png As Func(Of Object) = Function() Imaging.ImageFormat.Png
    Friend Shared ReadOnly Tiff As Func(Of Object) = Function() Imaging.ImageFormat.Tiff
    Friend Shared ReadOnly HighlightPen As Func(Of Object) = Function() SystemPens.Highlight

    Friend Shared Function Invoke(ByVal slot As Func(Of Object)) As Object
        Return slot()
    End Function
End Class

' Integer properties: width and height, selected tab, coordinates of a point.
Friend NotInheritable Class IntegerReader

    Friend Shared ReadOnly Width As Func(Of Object, Integer) = Function(t) t.Width
    Friend Shared ReadOnly Height As Func(Of Object, Integer) = Function(t) t.Height
    Friend Shared ReadOnly SelectedIndex As Func(Of Object, Integer) = Function(t) t.SelectedIndex
    Friend Shared ReadOnly X As Func(Of Object, Integer) = Function(t) t.X
    Friend Shared ReadOnly Y As Func(Of Object, Integer) = Function(t) t.Y

    Friend Shared Function Invoke(ByVal t As Object, ByVal slot As Func(Of Object, Integer)) As Integer
        Return slot(t)
    End Function

    Friend Shared Function Bind(ByVal t As Object, ByVal slot As Func(Of Object, Integer)) As Integer
        Return slot(t)
    End Function
End Class

' Pattern, substring and folder tests.
Friend NotInheritable Class TextTester

    Friend Shared ReadOnly IsLike As Func(Of Object, Object, Object) = Function(t, v) t Like v
    Friend Shared ReadOnly Contains As Func(Of Object, Object, Object) = Function(t, v) CStr(t).Contains(CStr(v))
    Friend Shared ReadOnly DirectoryExists As Func(Of Object, Object, Object) = Function(t, v) t.DirectoryExists(v)

    Friend Shared Function HasFormat(ByVal t As Object, ByVal v As Object, ByVal slot As Func(Of Object, Object, Object)) As Object
        Return slot(t, v)
    End Function
End Class

' List membership.
Friend NotInheritable Class ListMembership

    Friend Shared ReadOnly Contains As Func(Of Object, Object, Object) = Function(t, v) t.Contains(v)

    Friend Shared Function ContainsItem(ByVal t As Object, ByVal v As Object, ByVal slot As Func(Of Object, Object, Object)) As Object
        Return slot(t, v)
    End Function
End Class

' Showing a dialog.
Friend NotInheritable Class DialogShower

    Friend Shared ReadOnly ShowDialogResult As Func(Of Object, Object) = Function(t) t.ShowDialog()

    Friend Shared Function ShowDialog(ByVal t As Object, ByVal slot As Func(Of Object, Object)) As Object
        Return slot(t)
    End Function
End Class

' Message box.
Friend NotInheritable Class MessageBoxShower

    Friend Shared ReadOnly ShowMessageBox As Func(Of Object, Object, Object, Object) = Function(t, v, w) MsgBox(t, v, w)

    Friend Shared Function Invoke(ByVal t As Object, ByVal v As Object, ByVal w As Object, ByVal slot As Func(Of Object, Object, Object, Object)) As Object
        Return slot(t, v, w)
    End Function

    Friend Shared Function Show(ByVal t As Object, ByVal v As Object, ByVal w As Object, ByVal slot As Func(Of Object, Object, Object, Object)) As Object
        Return slot(t, v, w)
    End Function
End Class

' Left part, formatting, joining and splitting of texts; changing a file extension.
Friend NotInheritable Class TextOperations

    Friend Shared ReadOnly LeftPart As Func(Of Object, Object, Object) = Function(t, v) Left(CStr(t), CInt(v))
    Friend Shared ReadOnly Format As Func(Of Object, Object, Object) = Function(t, v) String.Format(CStr(t), v)
    Friend Shared ReadOnly Concatenate As Func(Of Object, Object, Object) = Function(t, v) CStr(t) & CStr(v)
    Friend Shared ReadOnly ChangeExtension As Func(Of Object, Object, Object) = Function(t, v) IO.Path.ChangeExtension(CStr(t), CStr(v))
    Friend Shared ReadOnly Split As Func(Of Object, Object, Object) = Function(t, v) CStr(t).Split(DirectCast(v, Char()))

    Friend Shared Function Invoke(ByVal t As Object, ByVal v As Object, ByVal slot As Func(Of Object, Object, Object)) As Object
        Return slot(t, v)
    End Function

    Friend Shared Function Slice(ByVal t As Object, ByVal v As Object, ByVal slot As Func(Of Object, Object, Object)) As Object
        Return slot(t, v)
    End Function

    Friend Shared Function Bind(ByVal t As Object, ByVal v As Object, ByVal slot As Func(Of Object, Object, Object)) As Object
        Return slot(t, v)
    End Function
End Class

' Length, number, Integer part and character code of a text; value to Integer.
Friend NotInheritable Class NumberConverter

    Friend Shared ReadOnly Length As Func(Of Object, Object) = Function(t) Len(t)
    Friend Shared ReadOnly NumberValue As Func(Of Object, Object) = Function(t) Val(t)
    Friend Shared ReadOnly CharCode As Func(Of Object, Object) = Function(t) AscW(CStr(t))
    Friend Shared ReadOnly ToInteger As Func(Of Object, Object) = Function(t) CInt(t)
    Friend Shared ReadOnly IntegerPart As Func(Of Object, Object) = Function(t) Int(t)

    Friend Shared Function GetLength(ByVal t As Object, ByVal slot As Func(Of Object, Object)) As Object
        Return slot(t)
    End Function

    Friend Shared Function Invoke(ByVal t As Object, ByVal slot As Func(Of Object, Object)) As Object
        Return slot(t)
    End Function

    Friend Shared Function Bind(ByVal t As Object, ByVal slot As Func(Of Object, Object)) As Object
        Return slot(t)
    End Function
End Class

' Joining texts.
Friend NotInheritable Class StringJoiner

    Friend Shared ReadOnly Concat As Func(Of Object, Object) = Function(t) String.Concat(DirectCast(t, String()))

    Friend Shared Function Invoke(ByVal t As Object, ByVal slot As Func(Of Object, Object)) As Object
        Return slot(t)
    End Function
End Class

' Replacing in a text, plain or by a regular expression.
Friend NotInheritable Class StringReplacer

    Friend Shared ReadOnly Replace As Func(Of Object, Object, Object, Object) = Function(t, v, w) CStr(t).Replace(CStr(v), CStr(w))
    Friend Shared ReadOnly RegexReplace As Func(Of Object, Object, Object, Object) = Function(t, v, w) System.Text.RegularExpressions.Regex.Replace(CStr(t), CStr(v), w)

    Friend Shared Function Invoke(ByVal t As Object, ByVal v As Object, ByVal w As Object, ByVal slot As Func(Of Object, Object, Object, Object)) As Object
        Return slot(t, v, w)
    End Function
End Class

' Late-bound member read.
Friend NotInheritable Class LateBinder

    Friend Shared ReadOnly LateGet As Func(Of Object, Object, Object, Object, Object, Object, Object, Object) = Function(t, v, w, x, y, z, u) Microsoft.VisualBasic.CompilerServices.NewLateBinding.LateGet(t, DirectCast(v, Type), CStr(w), DirectCast(x, Object()), DirectCast(y, String()), DirectCast(z, Type()), DirectCast(u, Boolean()))

    Friend Shared Function Invoke(ByVal t As Object, ByVal v As Object, ByVal w As Object, ByVal x As Object, ByVal y As Object, ByVal z As Object, ByVal u As Object, ByVal slot As Func(Of Object, Object, Object, Object, Object, Object, Object, Object)) As Object
        Return slot(t, v, w, x, y, z, u)
    End Function
End Class

' Late-bound equality test.
Friend NotInheritable Class ObjectEquality

    Friend Shared ReadOnly ConditionalCompareObjectEqual As Func(Of Object, Object, Object, Object) = Function(t, v, w) Microsoft.VisualBasic.CompilerServices.Operators.ConditionalCompareObjectEqual(t, v, CBool(w))

    Friend Shared Function Bind(ByVal t As Object, ByVal v As Object, ByVal w As Object, ByVal slot As Func(Of Object, Object, Object, Object)) As Object
        Return slot(t, v, w)
    End Function
End Class

' IIf.
Friend NotInheritable Class ConditionalChoice

    Friend Shared ReadOnly IIfValue As Func(Of Object, Object, Object, Object) = Function(t, v, w) IIf(CBool(t), v, w)

    Friend Shared Function Invoke(ByVal t As Object, ByVal v As Object, ByVal w As Object, ByVal slot As Func(Of Object, Object, Object, Object)) As Object
        Return slot(t, v, w)
    End Function
End Class

' Passing an argument on.
Friend NotInheritable Class ArgumentPasser

    Friend Shared ReadOnly GetObjectValue As Func(Of Object, Object) = Function(t) System.Runtime.CompilerServices.RuntimeHelpers.GetObjectValue(t)

    Friend Shared Function Bind(ByVal t As Object, ByVal slot As Func(Of Object, Object)) As Object
        Return slot(t)
    End Function

    Friend Shared Function Invoke(ByVal t As Object, ByVal slot As Func(Of Object, Object)) As Object
        Return slot(t)
    End Function
End Class

' Colours of a dialog, a label, a form.
Friend NotInheritable Class ColourReader

    Friend Shared ReadOnly Color As Func(Of Object, Color) = Function(t) t.Color
    Friend Shared ReadOnly BackColor As Func(Of Object, Color) = Function(t) t.BackColor
    Friend Shared ReadOnly ForeColor As Func(Of Object, Color) = Function(t) t.ForeColor

    Friend Shared Function Invoke(ByVal t As Object, ByVal slot As Func(Of Object, Color)) As Color
        Return slot(t)
    End Function

    Friend Shared Function GetColor(ByVal t As Object, ByVal slot As Func(Of Object, Color)) As Color
        Return slot(t)
    End Function
End Class

' Colour to an Excel colour value.
Friend NotInheritable Class OleColourConverter

    Friend Shared ReadOnly ToOle As Func(Of Object, Object) = Function(t) ColorTranslator.ToOle(t)

    Friend Shared Function ToColorValue(ByVal t As Object, ByVal slot As Func(Of Object, Object)) As Object
        Return slot(t)
    End Function

    Friend Shared Function Invoke(ByVal t As Object, ByVal slot As Func(Of Object, Object)) As Object
        Return slot(t)
    End Function
End Class

