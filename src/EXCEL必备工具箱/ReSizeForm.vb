' Rescales a form and all of its nested controls by one factor, and a stored setting decides
' whether positions and sizes, fonts, or both are changed. AutoResizeForm records the form's
' bounds. StoreControls then walks the control tree and saves each layout into the shared
' dictionary, keyed by control name. ScaleControls walks the tree again and multiplies those saved
' values, so storing must finish before scaling begins.
Imports System.Drawing
Imports System.Windows.Forms

Namespace EXCEL必备工具箱
Public Class ReSizeForm
    '函数参数：调整窗体的控件大小
    Private Shared Ctrl_locale As Dictionary(Of String, ControlLayout) = New Dictionary(Of String, ControlLayout)
    Private Shared SC_Screen As String

    Public Shared Sub AutoResizeForm(ByRef mForm As Form, ByVal Scale As Single)
        Dim nTmp As ControlLayout
        SC_Screen = ExcelExport.AddinGlobals.ReadSetting(ResourceStrings.StringTable.GetString(121456))
        ' An empty setting falls back to the mode that scales both bounds and fonts.
        If SC_Screen = "" Then
            SC_Screen = ResourceStrings.StringTable.GetString(121490)
        End If
        Try
            nTmp.Left = mForm.Left
            nTmp.Top = mForm.Top
            ' Right and Bottom hold the width and height, not edge coordinates.
            nTmp.Right = mForm.Width        '窗体宽
            nTmp.Bottom = mForm.Height      '窗体高
            ' The snapshot is taken from the current values on each call, so a second call scales
            ' sizes that were already scaled.
            Ctrl_locale(mForm.Name) = nTmp
            Call StoreControls(mForm)
            If SC_Screen = ResourceStrings.StringTable.GetString(121500) OrElse SC_Screen = ResourceStrings.StringTable.GetString(121490) Then
                mForm.Width = mForm.Width * Scale
                mForm.Height = mForm.Height * Scale
            End If
            Call ScaleControls(mForm, Scale)
        Catch ex As Exception
            ExcelExport.AddinGlobals.ReportError()
        End Try
    End Sub

    Private Shared Sub StoreControls(ByVal a As Control)
        Dim tab1 As TabControl
        Dim c1 As ControlLayout
        For Each c As Control In a.Controls '是循环容器控件，如GroupBox或Panel
            c1.Left = c.Left
            c1.Top = c.Top
            c1.Right = c.Width
            c1.Bottom = c.Height
            ' FontSize keeps the fractional size, so a font of 8.25pt is stored as 8.25 before scaling.
            c1.FontSize = c.Font.Size
            ' A tab control's header size is saved separately because changing Width and Height
            ' does not resize its ItemSize.
            If c.GetType.Name = "TabControl" Then
                tab1 = c
                c1.Width = tab1.ItemSize.Width
                c1.Height = tab1.ItemSize.Height
            End If
            Ctrl_locale(c.Name) = c1
            '如果控件被加入到容器控件中就递归
            If c.Controls.Count > 0 Then
                Call StoreControls(c)
            End If
        Next
    End Sub

    Private Shared Sub ScaleControls(ByVal a As Control, ByVal b As Single)
        Dim nn As ControlLayout
        For Each cr As Control In a.Controls '遍历控件
            nn = Ctrl_locale(cr.Name)
            If SC_Screen = ResourceStrings.StringTable.GetString(121500) OrElse SC_Screen = ResourceStrings.StringTable.GetString(121490) Then
                ' Each value comes from the saved snapshot, so with b = 1.25 a Left of 40 becomes
                ' 50.
                cr.Left = nn.Left * b
                cr.Top = nn.Top * b
                cr.Width = nn.Right * b
                cr.Height = nn.Bottom * b
                If cr.GetType.Name = "TabControl" Then
                    ' Zero header sizes are skipped, which leaves the tab headers unchanged.
                    If nn.Width <> 0 AndAlso nn.Height <> 0 Then
                        CType(cr, TabControl).ItemSize = New Size(CInt(nn.Width * b), CInt(nn.Height * b))
                    End If
                End If
            End If
            If SC_Screen = ResourceStrings.StringTable.GetString(121534) OrElse SC_Screen = ResourceStrings.StringTable.GetString(121490) Then
                ' The font is rebuilt from the saved size, so 8.25 * 1.25 gives 10.3125pt, keeping
                ' the name, style and unit.
                cr.Font = New Font(cr.Font.Name, nn.FontSize * b, cr.Font.Style, cr.Font.Unit) '..设置字体大小
            End If
            ' 递归
            If cr.Controls.Count > 0 Then
                Call ScaleControls(cr, b)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Holds one control's layout before scaling, and Width and Height are filled from a tab
    ''' control's header size.
    ''' </summary>
    Private Structure ControlLayout
        Public Left As Integer
        Public Top As Integer
        Public Right As Integer
        Public Bottom As Integer
        Public FontSize As Single
        Public Width As Integer
        Public Height As Integer
    End Structure
End Class
End Namespace
