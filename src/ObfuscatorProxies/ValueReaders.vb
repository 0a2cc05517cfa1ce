' Obfuscator proxies: each slot stands for one plain member access, and the class's methods run the slot
' they are handed, so `X.Bind(target, value, X.Slot)` does what `target.Member = value` did.

' Checked state of option and check boxes.
Friend NotInheritable Class ObjectComparer

    Friend Shared ReadOnly VideoGlyph As Func(Of Object, Object) = Function(t) t.Checked
    Friend Shared ReadOnly DocumentGlyph As Func(Of Object, Object) = Function(t) t.Checked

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
End Class

' Checked and disposed state; bringing a control to the front.
Friend NotInheritable Class CheckedStateHelper

    Friend Shared ReadOnly VideoGlyph As Func(Of Object, Object) = Function(t) t.Checked
    Friend Shared ReadOnly DocumentGlyph As Func(Of Object, Object) = Function(t) t.Checked
    Friend Shared ReadOnly ImageGlyph As Func(Of Object, Object) = Function(t) t.IsDisposed
    Friend Shared ReadOnly PrimaryAccessor As Func(Of Object, Object) = Function(t) t.Checked
    Friend Shared ReadOnly SecondaryAccessor As Func(Of Object, Object) = Function(t) t.Checked
    Friend Shared ReadOnly AudioGlyph As Func(Of Object, Object) = Function(t) t.BringToFront()

    Friend Shared Function Bind(ByVal t As Object, ByVal slot As Func(Of Object, Object)) As Object
        Return slot(t)
    End Function

    Friend Shared Function Evaluate(ByVal t As Object, ByVal slot As Func(Of Object, Object)) As Object
        Return slot(t)
    End Function

    Friend Shared Function GetChecked(ByVal t As Object, ByVal slot As Func(Of Object, Object)) As Object
        Return slot(t)
    End Function

    Friend Shared Function IsChecked(ByVal t As Object, ByVal slot As Func(Of Object, Object)) As Object
        Return slot(t)
    End Function
End Class

' Text of controls; lower case.
Friend NotInheritable Class SharedHolder13

    Friend Shared ReadOnly Instance02 As Func(Of Object, Object) = Function(t) LCase(CStr(t))
    Friend Shared ReadOnly Instance05 As Func(Of Object, Object) = Function(t) t.Text
    Friend Shared ReadOnly Instance07 As Func(Of Object, Object) = Function(t) t.Text
    Friend Shared ReadOnly Instance08 As Func(Of Object, Object) = Function(t) LCase(CStr(t))

    Friend Shared Function Invoke(ByVal t As Object, ByVal slot As Func(Of Object, Object)) As Object
        Return slot(t)
    End Function
End Class

' Path parts, environment values and trimmed text.
Friend NotInheritable Class SharedHolder14

    Friend Shared ReadOnly Instance01 As Func(Of Object, Object) = Function(t) Environ(CStr(t))
    Friend Shared ReadOnly Instance02 As Func(Of Object, Object) = Function(t) Trim(CStr(t))
    Friend Shared ReadOnly Instance03 As Func(Of Object, Object) = Function(t) IO.Path.GetFileName(t)
    Friend Shared ReadOnly Instance04 As Func(Of Object, Object) = Function(t) IO.Path.GetExtension(t)
    Friend Shared ReadOnly Instance05 As Func(Of Object, Object) = Function(t) IO.Path.GetFileNameWithoutExtension(t)
    Friend Shared ReadOnly Instance06 As Func(Of Object, Object) = Function(t) IO.Path.GetDirectoryName(t)
    Friend Shared ReadOnly Instance08 As Func(Of Object, Object) = Function(t) Trim(CStr(t))
    Friend Shared ReadOnly Target As Func(Of Object, Object) = Function(t) Trim(CStr(t))
    Friend Shared ReadOnly Operation As Func(Of Object, Object) = Function(t) Trim(CStr(t))

    Friend Shared Function GetMessageText(ByVal t As Object, ByVal slot As Func(Of Object, Object)) As Object
        Return slot(t)
    End Function
End Class

' Text of a control; trimmed text.
Friend NotInheritable Class StringOperations

    Friend Shared ReadOnly Instance07 As Func(Of Object, Object) = Function(t) t.Text
    Friend Shared ReadOnly Instance02 As Func(Of Object, Object) = Function(t) Trim(CStr(t))
    Friend Shared ReadOnly Instance06 As Func(Of Object, Object) = Function(t) Trim(CStr(t))
    Friend Shared ReadOnly Instance08 As Func(Of Object, Object) = Function(t) Trim(CStr(t))

    Friend Shared Function Bind(ByVal t As Object, ByVal slot As Func(Of Object, Object)) As Object
        Return slot(t)
    End Function

    Friend Shared Function Transform(ByVal t As Object, ByVal slot As Func(Of Object, Object)) As Object
        Return slot(t)
    End Function
End Class

' Number from text.
Friend NotInheritable Class StaticHolder722

    Friend Shared ReadOnly Instance01 As Func(Of Object, Double) = Function(t) Val(t)

    Friend Shared Function Invoke(ByVal t As Object, ByVal slot As Func(Of Object, Double)) As Double
        Return slot(t)
    End Function

    Friend Shared Function Bind(ByVal t As Object, ByVal slot As Func(Of Object, Double)) As Double
        Return slot(t)
    End Function
End Class

' Empty-text test.
Friend NotInheritable Class SharedHolder08

    Friend Shared ReadOnly Instance01 As Func(Of Object, Object) = Function(t) String.IsNullOrEmpty(CStr(t))

    Friend Shared Function Invoke(ByVal t As Object, ByVal slot As Func(Of Object, Object)) As Object
        Return slot(t)
    End Function
End Class

' Empty-text test.
Friend NotInheritable Class SharedHolder041

    Friend Shared ReadOnly Instance04 As Func(Of Object, Object) = Function(t) String.IsNullOrEmpty(CStr(t))

    Friend Shared Function Evaluate(ByVal t As Object, ByVal slot As Func(Of Object, Object)) As Object
        Return slot(t)
    End Function
End Class

' Bounds of a screen, client area of a control.
Friend NotInheritable Class StaticHolder2

    Friend Shared ReadOnly Slot5 As Func(Of Object, Object) = Function(t) t.Bounds
    Friend Shared ReadOnly Slot6 As Func(Of Object, Object) = Function(t) t.ClientRectangle

    Friend Shared Function Invoke(ByVal t As Object, ByVal slot As Func(Of Object, Object)) As Object
        Return slot(t)
    End Function
End Class

' Graphics of a control.
Friend NotInheritable Class StaticHolder18

    Friend Shared ReadOnly Slot1 As Func(Of Object, Object) = Function(t) t.CreateGraphics()

    Friend Shared Function Invoke(ByVal t As Object, ByVal slot As Func(Of Object, Object)) As Object
        Return slot(t)
    End Function
End Class

' Graphics of an image.
Friend NotInheritable Class SharedHolder72

    Friend Shared ReadOnly Instance01 As Func(Of Object, Object) = Function(t) Graphics.FromImage(t)

    Friend Shared Function Invoke(ByVal t As Object, ByVal slot As Func(Of Object, Object)) As Object
        Return slot(t)
    End Function
End Class

' Loading an image.
Friend NotInheritable Class SharedHolder117

    Friend Shared ReadOnly Instance01 As Func(Of Object, Object) = Function(t) Image.FromFile(CStr(t))

    Friend Shared Function Invoke(ByVal t As Object, ByVal slot As Func(Of Object, Object)) As Object
        Return slot(t)
    End Function
End Class

' The screens.
Friend NotInheritable Class StaticHolder97

    Friend Shared ReadOnly Slot1 As Func(Of Object) = Function() Screen.AllScreens

    Friend Shared Function Invoke(ByVal slot As Func(Of Object)) As Object
        Return slot()
    End Function
End Class

' Width and height of a rectangle.
Friend NotInheritable Class RectangleAccessor

    Friend Shared ReadOnly Slot8 As Func(Of Object, Integer) = Function(t) t.Width
    Friend Shared ReadOnly UtcZone As Func(Of Object, Integer) = Function(t) t.Height

    Friend Shared Function Invoke(ByVal t As Object, ByVal slot As Func(Of Object, Integer)) As Integer
        Return slot(t)
    End Function
End Class

' Selected index, value and count.
Friend NotInheritable Class ControlPropertyHelper

    Friend Shared ReadOnly Accessor As Func(Of Object, Object) = Function(t) t.SelectedIndex
    Friend Shared ReadOnly ReadSlot As Func(Of Object, Object) = Function(t) t.SelectedIndex
    Friend Shared ReadOnly SelectedIndexGetter As Func(Of Object, Object) = Function(t) t.SelectedIndex
    Friend Shared ReadOnly Instance As Func(Of Object, Object) = Function(t) t.Value
    Friend Shared ReadOnly ValueGetter As Func(Of Object, Object) = Function(t) t.Value
    Friend Shared ReadOnly Instance01 As Func(Of Object, Object) = Function(t) t.Value
    Friend Shared ReadOnly Slot As Func(Of Object, Object) = Function(t) t.Count

    Friend Shared Function GetValue(ByVal t As Object, ByVal slot As Func(Of Object, Object)) As Object
        Return slot(t)
    End Function

    Friend Shared Function Invoke(ByVal t As Object, ByVal slot As Func(Of Object, Object)) As Object
        Return slot(t)
    End Function

    Friend Shared Function Read(ByVal t As Object, ByVal slot As Func(Of Object, Object)) As Object
        Return slot(t)
    End Function

    Friend Shared Function Bind(ByVal t As Object, ByVal slot As Func(Of Object, Object)) As Object
        Return slot(t)
    End Function
End Class

' Value of a scroll bar.
Friend NotInheritable Class StaticHolder1042

    Friend Shared ReadOnly Instance03 As Func(Of Object, Object) = Function(t) t.Value

    Friend Shared Function Invoke(ByVal t As Object, ByVal slot As Func(Of Object, Object)) As Object
        Return slot(t)
    End Function
End Class

' Number to text.
Friend NotInheritable Class NumberFormatter3

    Friend Shared ReadOnly Instance As Func(Of Object, Object) = Function(t) CStr(t)
    Friend Shared ReadOnly ToStringMethod As Func(Of Object, Object) = Function(t) CStr(t)
    Friend Shared ReadOnly ConvertSlot As Func(Of Object, Object) = Function(t) CStr(t)
    Friend Shared ReadOnly Converter As Func(Of Object, Object) = Function(t) CStr(t)

    Friend Shared Function Invoke(ByVal t As Object, ByVal slot As Func(Of Object, Object)) As Object
        Return slot(t)
    End Function

    Friend Shared Function Convert(ByVal t As Object, ByVal slot As Func(Of Object, Object)) As Object
        Return slot(t)
    End Function

    Friend Shared Function Bind(ByVal t As Object, ByVal slot As Func(Of Object, Object)) As Object
        Return slot(t)
    End Function
End Class

' Value to text.
Friend NotInheritable Class SharedHolder69

    Friend Shared ReadOnly Instance01 As Func(Of Object, Object) = Function(t) CStr(t)

    Friend Shared Function ToText(ByVal t As Object, ByVal slot As Func(Of Object, Object)) As Object
        Return slot(t)
    End Function

    Friend Shared Function Invoke(ByVal t As Object, ByVal slot As Func(Of Object, Object)) As Object
        Return slot(t)
    End Function
End Class

' Integer to text.
Friend NotInheritable Class IntegerMath

    Friend Shared ReadOnly Instance01 As Func(Of Object, Object) = Function(t) CStr(t)

    Friend Shared Function Bind(ByVal t As Object, ByVal slot As Func(Of Object, Object)) As Object
        Return slot(t)
    End Function
End Class

' Value to text.
Friend NotInheritable Class ReferenceHelper

    Friend Shared ReadOnly WorkerPool As Func(Of Object, Object) = Function(t) CStr(t)

    Friend Shared Function Invoke(ByVal t As Object, ByVal slot As Func(Of Object, Object)) As Object
        Return slot(t)
    End Function
End Class

' Text and value of a control.
Friend NotInheritable Class ObjectMemberAccessor

    Friend Shared ReadOnly TextMember As Func(Of Object, Object) = Function(t) t.Text
    Friend Shared ReadOnly Instance01 As Func(Of Object, Object) = Function(t) t.Value

    Friend Shared Function GetValue(ByVal t As Object, ByVal slot As Func(Of Object, Object)) As Object
        Return slot(t)
    End Function

    Friend Shared Function Invoke(ByVal t As Object, ByVal slot As Func(Of Object, Object)) As Object
        Return slot(t)
    End Function
End Class

' The folder picked in a dialog.
Friend NotInheritable Class ControlAccessor

    Friend Shared ReadOnly EsEsCode As Func(Of Object, Object) = Function(t) t.SelectedPath

    Friend Shared Function Invoke(ByVal t As Object, ByVal slot As Func(Of Object, Object)) As Object
        Return slot(t)
    End Function
End Class

' The file system of My.Computer.
Friend NotInheritable Class SharedHolder39

    Friend Shared ReadOnly Instance01 As Func(Of Object, Object) = Function(t) t.FileSystem

    Friend Shared Function GetResource(ByVal t As Object, ByVal slot As Func(Of Object, Object)) As Object
        Return slot(t)
    End Function
End Class

' Pattern, substring and folder tests.
Friend NotInheritable Class SharedHolder80

    Friend Shared ReadOnly Instance03 As Func(Of Object, Object, Object) = Function(t, v) t Like v
    Friend Shared ReadOnly Instance04 As Func(Of Object, Object, Object) = Function(t, v) CStr(t).Contains(CStr(v))
    Friend Shared ReadOnly Instance05 As Func(Of Object, Object, Object) = Function(t, v) t.DirectoryExists(v)
    Friend Shared ReadOnly Instance07 As Func(Of Object, Object, Object) = Function(t, v) CStr(t).Contains(CStr(v))

    Friend Shared Function HasFormat(ByVal t As Object, ByVal v As Object, ByVal slot As Func(Of Object, Object, Object)) As Object
        Return slot(t, v)
    End Function
End Class

' Pattern test.
Friend NotInheritable Class DataFormatChecker

    Friend Shared ReadOnly Instance04 As Func(Of Object, Object, Object) = Function(t, v) t Like v

    Friend Shared Function HasFormat(ByVal t As Object, ByVal v As Object, ByVal slot As Func(Of Object, Object, Object)) As Object
        Return slot(t, v)
    End Function
End Class

' List membership.
Friend NotInheritable Class StaticHolder05

    Friend Shared ReadOnly Instance02 As Func(Of Object, Object, Object) = Function(t, v) t.Contains(v)

    Friend Shared Function ContainsItem(ByVal t As Object, ByVal v As Object, ByVal slot As Func(Of Object, Object, Object)) As Object
        Return slot(t, v)
    End Function
End Class

' Showing a dialog.
Friend NotInheritable Class SharedHolder067

    Friend Shared ReadOnly Instance01 As Func(Of Object, Object) = Function(t) t.ShowDialog()
    Friend Shared ReadOnly Instance02 As Func(Of Object, Object) = Function(t) t.ShowDialog()

    Friend Shared Function ShowDialog(ByVal t As Object, ByVal slot As Func(Of Object, Object)) As Object
        Return slot(t)
    End Function
End Class

' Message box.
Friend NotInheritable Class SharedHolder29

    Friend Shared ReadOnly Instance01 As Func(Of Object, Object, Object, Object) = Function(t, v, w) MsgBox(t, v, w)

    Friend Shared Function Invoke(ByVal t As Object, ByVal v As Object, ByVal w As Object, ByVal slot As Func(Of Object, Object, Object, Object)) As Object
        Return slot(t, v, w)
    End Function

    Friend Shared Function Show(ByVal t As Object, ByVal v As Object, ByVal w As Object, ByVal slot As Func(Of Object, Object, Object, Object)) As Object
        Return slot(t, v, w)
    End Function
End Class

' Left part of a text.
Friend NotInheritable Class StringSlicer

    Friend Shared ReadOnly Target As Func(Of Object, Object, Object) = Function(t, v) Left(CStr(t), CInt(v))
    Friend Shared ReadOnly LeftTarget As Func(Of Object, Object, Object) = Function(t, v) Left(CStr(t), CInt(v))

    Friend Shared Function Invoke(ByVal t As Object, ByVal v As Object, ByVal slot As Func(Of Object, Object, Object)) As Object
        Return slot(t, v)
    End Function

    Friend Shared Function Slice(ByVal t As Object, ByVal v As Object, ByVal slot As Func(Of Object, Object, Object)) As Object
        Return slot(t, v)
    End Function
End Class

' Length, number and character code of a text.
Friend NotInheritable Class StringLengthHelper

    Friend Shared ReadOnly NameOrder As Func(Of Object, Object) = Function(t) Len(t)
    Friend Shared ReadOnly DateOrder As Func(Of Object, Object) = Function(t) Val(t)
    Friend Shared ReadOnly PriorityOrder As Func(Of Object, Object) = Function(t) AscW(CStr(t))

    Friend Shared Function GetLength(ByVal t As Object, ByVal slot As Func(Of Object, Object)) As Object
        Return slot(t)
    End Function

    Friend Shared Function Invoke(ByVal t As Object, ByVal slot As Func(Of Object, Object)) As Object
        Return slot(t)
    End Function
End Class

' Formatting a text.
Friend NotInheritable Class StringFormatter

    Friend Shared ReadOnly Instance01 As Func(Of Object, Object, Object) = Function(t, v) String.Format(CStr(t), v)

    Friend Shared Function Invoke(ByVal t As Object, ByVal v As Object, ByVal slot As Func(Of Object, Object, Object)) As Object
        Return slot(t, v)
    End Function
End Class

' Joining texts.
Friend NotInheritable Class StringJoiner

    Friend Shared ReadOnly PngCodec As Func(Of Object, Object) = Function(t) String.Concat(DirectCast(t, String()))

    Friend Shared Function Invoke(ByVal t As Object, ByVal slot As Func(Of Object, Object)) As Object
        Return slot(t)
    End Function
End Class

' Replacing in a text.
Friend NotInheritable Class SharedHolder043

    Friend Shared ReadOnly Instance01 As Func(Of Object, Object, Object, Object) = Function(t, v, w) CStr(t).Replace(CStr(v), CStr(w))

    Friend Shared Function Invoke(ByVal t As Object, ByVal v As Object, ByVal w As Object, ByVal slot As Func(Of Object, Object, Object, Object)) As Object
        Return slot(t, v, w)
    End Function
End Class

' Regular-expression replace.
Friend NotInheritable Class StaticHolder93

    Friend Shared ReadOnly Slot2 As Func(Of Object, Object, Object, Object) = Function(t, v, w) System.Text.RegularExpressions.Regex.Replace(CStr(t), CStr(v), w)

    Friend Shared Function Invoke(ByVal t As Object, ByVal v As Object, ByVal w As Object, ByVal slot As Func(Of Object, Object, Object, Object)) As Object
        Return slot(t, v, w)
    End Function
End Class

' Joining a text, changing a file extension.
Friend NotInheritable Class StaticHolder982

    Friend Shared ReadOnly Instance01 As Func(Of Object, Object, Object) = Function(t, v) CStr(t) & CStr(v)
    Friend Shared ReadOnly Instance03 As Func(Of Object, Object, Object) = Function(t, v) IO.Path.ChangeExtension(CStr(t), CStr(v))

    Friend Shared Function Invoke(ByVal t As Object, ByVal v As Object, ByVal slot As Func(Of Object, Object, Object)) As Object
        Return slot(t, v)
    End Function
End Class

' Splitting a text.
Friend NotInheritable Class StaticHolder782

    Friend Shared ReadOnly Instance01 As Func(Of Object, Object, Object) = Function(t, v) CStr(t).Split(DirectCast(v, Char()))

    Friend Shared Function Bind(ByVal t As Object, ByVal v As Object, ByVal slot As Func(Of Object, Object, Object)) As Object
        Return slot(t, v)
    End Function
End Class

' Late-bound member read.
Friend NotInheritable Class StaticHolder592

    Friend Shared ReadOnly Instance01 As Func(Of Object, Object, Object, Object, Object, Object, Object, Object) = Function(t, v, w, x, y, z, u) Microsoft.VisualBasic.CompilerServices.NewLateBinding.LateGet(t, DirectCast(v, Type), CStr(w), DirectCast(x, Object()), DirectCast(y, String()), DirectCast(z, Type()), DirectCast(u, Boolean()))

    Friend Shared Function Invoke(ByVal t As Object, ByVal v As Object, ByVal w As Object, ByVal x As Object, ByVal y As Object, ByVal z As Object, ByVal u As Object, ByVal slot As Func(Of Object, Object, Object, Object, Object, Object, Object, Object)) As Object
        Return slot(t, v, w, x, y, z, u)
    End Function
End Class

' Value to Integer.
Friend NotInheritable Class StaticHolder130

    Friend Shared ReadOnly Handler As Func(Of Object, Object) = Function(t) CInt(t)

    Friend Shared Function Invoke(ByVal t As Object, ByVal slot As Func(Of Object, Object)) As Object
        Return slot(t)
    End Function
End Class

' Late-bound equality test.
Friend NotInheritable Class SharedHolder108

    Friend Shared ReadOnly Instance01 As Func(Of Object, Object, Object, Object) = Function(t, v, w) Microsoft.VisualBasic.CompilerServices.Operators.ConditionalCompareObjectEqual(t, v, CBool(w))

    Friend Shared Function Bind(ByVal t As Object, ByVal v As Object, ByVal w As Object, ByVal slot As Func(Of Object, Object, Object, Object)) As Object
        Return slot(t, v, w)
    End Function
End Class

' Late-bound equality test.
Friend NotInheritable Class StringOperationsHelper

    Friend Shared ReadOnly Instance01 As Func(Of Object, Object, Object, Object) = Function(t, v, w) Microsoft.VisualBasic.CompilerServices.Operators.ConditionalCompareObjectEqual(t, v, CBool(w))

    Friend Shared Function Bind(ByVal t As Object, ByVal v As Object, ByVal w As Object, ByVal slot As Func(Of Object, Object, Object, Object)) As Object
        Return slot(t, v, w)
    End Function
End Class

' IIf.
Friend NotInheritable Class StaticHolder11

    Friend Shared ReadOnly Slot1 As Func(Of Object, Object, Object, Object) = Function(t, v, w) IIf(CBool(t), v, w)

    Friend Shared Function Invoke(ByVal t As Object, ByVal v As Object, ByVal w As Object, ByVal slot As Func(Of Object, Object, Object, Object)) As Object
        Return slot(t, v, w)
    End Function
End Class

' Width of a form, selected tab.
Friend NotInheritable Class MessageSender

    Friend Shared ReadOnly WidthTarget As Func(Of Object, Integer) = Function(t) t.Width
    Friend Shared ReadOnly Instance01 As Func(Of Object, Integer) = Function(t) t.SelectedIndex

    Friend Shared Function Bind(ByVal t As Object, ByVal slot As Func(Of Object, Integer)) As Integer
        Return slot(t)
    End Function
End Class

' Location of a form.
Friend NotInheritable Class PointHelper

    Friend Shared ReadOnly LocationTarget As Func(Of Object, Object) = Function(t) t.Location

    Friend Shared Function Bind(ByVal t As Object, ByVal slot As Func(Of Object, Object)) As Object
        Return slot(t)
    End Function
End Class

' Coordinates of a point.
Friend NotInheritable Class StaticHolder80

    Friend Shared ReadOnly Slot1 As Func(Of Object, Integer) = Function(t) t.X
    Friend Shared ReadOnly Slot2 As Func(Of Object, Integer) = Function(t) t.Y

    Friend Shared Function Bind(ByVal t As Object, ByVal slot As Func(Of Object, Integer)) As Integer
        Return slot(t)
    End Function
End Class

' Length of a file.
Friend NotInheritable Class FileLengthProvider

    Friend Shared ReadOnly Instance01 As Func(Of Object, Object) = Function(t) t.Length

    Friend Shared Function Invoke(ByVal t As Object, ByVal slot As Func(Of Object, Object)) As Object
        Return slot(t)
    End Function
End Class

' Passing an argument on.
Friend NotInheritable Class ComHelper

    Friend Shared ReadOnly Instance01 As Func(Of Object, Object) = Function(t) System.Runtime.CompilerServices.RuntimeHelpers.GetObjectValue(t)

    Friend Shared Function Bind(ByVal t As Object, ByVal slot As Func(Of Object, Object)) As Object
        Return slot(t)
    End Function
End Class

' Passing an argument on.
Friend NotInheritable Class StaticHolder81

    Friend Shared ReadOnly Instance As Func(Of Object, Object) = Function(t) System.Runtime.CompilerServices.RuntimeHelpers.GetObjectValue(t)

    Friend Shared Function Invoke(ByVal t As Object, ByVal slot As Func(Of Object, Object)) As Object
        Return slot(t)
    End Function
End Class

' Number from text.
Friend NotInheritable Class NumberConverter

    Friend Shared ReadOnly Instance01 As Func(Of Object, Object) = Function(t) Val(t)

    Friend Shared Function Bind(ByVal t As Object, ByVal slot As Func(Of Object, Object)) As Object
        Return slot(t)
    End Function

    Friend Shared Function Invoke(ByVal t As Object, ByVal slot As Func(Of Object, Object)) As Object
        Return slot(t)
    End Function
End Class

' Integer part.
Friend NotInheritable Class IntConverter

    Friend Shared ReadOnly PenTool As Func(Of Object, Object) = Function(t) Int(t)

    Friend Shared Function Bind(ByVal t As Object, ByVal slot As Func(Of Object, Object)) As Object
        Return slot(t)
    End Function
End Class

' Colours of a dialog, a label, a form.
Friend NotInheritable Class ColorFactory2

    Friend Shared ReadOnly BarIndicator As Func(Of Object, Color) = Function(t) t.Color
    Friend Shared ReadOnly SpinnerIndicator As Func(Of Object, Color) = Function(t) t.BackColor
    Friend Shared ReadOnly Handler As Func(Of Object, Color) = Function(t) t.ForeColor

    Friend Shared Function Invoke(ByVal t As Object, ByVal slot As Func(Of Object, Color)) As Color
        Return slot(t)
    End Function

    Friend Shared Function GetColor(ByVal t As Object, ByVal slot As Func(Of Object, Color)) As Color
        Return slot(t)
    End Function
End Class

' Colour to an Excel colour value.
Friend NotInheritable Class StaticHolder25

    Friend Shared ReadOnly Slot1 As Func(Of Object, Object) = Function(t) ColorTranslator.ToOle(t)

    Friend Shared Function ToColorValue(ByVal t As Object, ByVal slot As Func(Of Object, Object)) As Object
        Return slot(t)
    End Function
End Class

' Colour to an Excel colour value.
Friend NotInheritable Class SharedHolder082

    Friend Shared ReadOnly Instance01 As Func(Of Object, Object) = Function(t) ColorTranslator.ToOle(t)

    Friend Shared Function Invoke(ByVal t As Object, ByVal slot As Func(Of Object, Object)) As Object
        Return slot(t)
    End Function
End Class

' Image formats.
Friend NotInheritable Class SharedHolder123

    Friend Shared ReadOnly Instance01 As Func(Of Object) = Function() Imaging.ImageFormat.Bmp
    Friend Shared ReadOnly Instance02 As Func(Of Object) = Function() Imaging.ImageFormat.Jpeg
    Friend Shared ReadOnly Instance03 As Func(Of Object) = Function() Imaging.ImageFormat.Gif
    Friend Shared ReadOnly Instance04 As Func(Of Object) = Function() Imaging.ImageFormat.Png
    Friend Shared ReadOnly Instance05 As Func(Of Object) = Function() Imaging.ImageFormat.Tiff

    Friend Shared Function Invoke(ByVal slot As Func(Of Object)) As Object
        Return slot()
    End Function
End Class

' A system pen.
Friend NotInheritable Class ResourceColorGetter

    Friend Shared ReadOnly DefaultRetryPolicy As Func(Of Object) = Function() SystemPens.Highlight

    Friend Shared Function Invoke(ByVal slot As Func(Of Object)) As Object
        Return slot()
    End Function
End Class
