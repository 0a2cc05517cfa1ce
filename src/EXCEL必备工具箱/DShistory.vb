' Shows saved history entries, read from a per-user text file where entries are joined by a "{}"
' separator, and lets the user work with them. The user can copy the selected entry into the
' owning DSuse form's rich text box, add that box's current text, delete one entry, clear all
' entries, or copy an entry into the favorites file. Load fills an owner-drawn, variable-height
' list, and the measure and draw handlers wrap and center each entry. The Wkh flag stays True
' until loading ends, so the selection and add handlers ignore events raised while the list fills.
' Instance must supply the owning DSuse before adding or favoriting works, and closing clears that
' form's DShistoryForm reference.
Imports System.IO
Imports System.Text
Imports ExcelExport
Imports Validation

Namespace EXCEL必备工具箱
Public Class DShistory
    ''' <summary>
    ''' Guard flag that is True until DShistory_Load finishes, so the selection and add handlers do
    ''' nothing before then.
    ''' </summary>
    Private Wkh As Boolean = True
    Private File1 As String = Environ("APPDATA") & "\设置\历史记录.txt"
    Private Filename As String = Environ("APPDATA") & "\设置\收藏列表.txt"
    ''' <summary>
    ''' Separator written after every entry when the history file is saved, and used again to split
    ''' it on load.
    ''' </summary>
    Private Filedict As String = "{}"
    ''' <summary>
    ''' Ratio of horizontal DPI to 96, e.g. 144 DPI gives 1.5, used to scale the padding in
    ''' ListBox1_MeasureItem.
    ''' </summary>
    Private Scale As Double = GetDpiScale()

    Private Function GetDpiScale() As Double
        Using g As Graphics = Graphics.FromHwnd(Me.Handle)
            Return g.DpiX / 96
        End Using
    End Function
    Private DSuse As DSuse = Nothing

    ''' <summary>
    ''' Always returns Nothing; its only effect is storing the owner form used by the add, favorite
    ''' and close handlers.
    ''' </summary>
    Public Function Instance(frm As DSuse)
        Instance = Nothing
        DSuse = frm
    End Function

    Private Sub DShistory_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim arr() As String
        Dim txt As String
        Try
            Me.Location = AddinGlobals.GetFormLocation(Me)
            ListBox1.DrawMode = DrawMode.OwnerDrawVariable
            Me.ListBox1.ScrollAlwaysVisible = True

            If File.Exists(File1) Then
                ' The GB2312 encoding must match the one used when LinkLabel2 rewrites the file.
                txt = File.ReadAllText(File1, Encoding.GetEncoding("GB2312"))
                If txt <> "" Then
                    arr = ExcelHelper.SplitByDelimiter(txt, Filedict)
                    ListBox1.Items.AddRange(arr)
                End If
            End If
            Wkh = False

        Catch ex As Exception
            AddinGlobals.ReportError()
        End Try
    End Sub

    Private Sub ListBox1_MeasureItem(sender As Object, e As System.Windows.Forms.MeasureItemEventArgs) Handles ListBox1.MeasureItem
        If e.Index >= 0 Then
            Try
                Dim txt As String = ListBox1.Items(e.Index).ToString()
                Dim font As Font = ListBox1.Font
                Dim test As SizeF
                Dim sz As Size = ListBox1.Size
                ' Wrapping width is the list width less 4 scaled pixels, e.g. 200 wide at scale
                ' 1.5 gives 194.
                Dim maxw As Integer = CInt(sz.Width - 4 * Scale)

                Using g As Graphics = ListBox1.CreateGraphics()
                    test = g.MeasureString(txt, font, maxw)
                    ' Height is the wrapped text height plus 10 scaled pixels of padding, e.g. a
                    ' measured 32.4 at scale 1.5 gives 32 + 15 = 47.
                    e.ItemHeight = CInt(CInt(test.Height) + Scale * 10)
                End Using

            Catch ex As Exception
                AddinGlobals.ReportError()
            End Try
        End If
    End Sub

    Private Sub ListBox1_DrawItem(sender As Object, e As System.Windows.Forms.DrawItemEventArgs) Handles ListBox1.DrawItem
        Dim txt As String
        Dim brush As System.Drawing.Brush
        Dim sf As StringFormat
        Try
            ' The background is drawn before the index check, so an empty list still gets its area
            ' cleared.
            e.DrawBackground()

            If e.Index < 0 Then
                Exit Sub
            End If

            txt = ListBox1.Items(e.Index).ToString()
            ' White text is used on the selected highlight, black otherwise.
            If (e.State And DrawItemState.Selected) = DrawItemState.Selected Then
                brush = System.Drawing.Brushes.White
            Else
                brush = System.Drawing.Brushes.Black
            End If

            sf = New StringFormat()
            sf.Alignment = StringAlignment.Center
            e.Graphics.DrawString(txt, e.Font, brush, e.Bounds, sf)
            sf.Dispose()
            e.DrawFocusRectangle()

        Catch ex As Exception
            AddinGlobals.ReportError()
        End Try
    End Sub

    Private Sub ListBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListBox1.SelectedIndexChanged
        If Wkh Then
            Exit Sub
        End If
        Try
            Dim index As Integer = ListBox1.SelectedIndex
            If index >= 0 Then
                Me.DSuse.RichTextBox1.Text = CStr(ListBox1.Items(index))
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub LinkLabel1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        If Wkh Then
            Exit Sub
        End If

        Dim a As String
        Try
            ' If the owner is missing or already disposed, a message is shown and this form closes
            ' instead of adding anything.
            If Me.DSuse Is Nothing Then
                MsgBox("请关闭图形界面主窗口，然后再试！", MsgBoxStyle.Information, "EXCEL必备工具箱")
                Me.Close()
                Exit Sub
            ElseIf Me.DSuse.IsDisposed Then
                MsgBox("请关闭图形界面主窗口，然后再试！", MsgBoxStyle.Information, "EXCEL必备工具箱")
                Me.Close()
                Exit Sub
            End If

            a = Me.DSuse.RichTextBox1.Text

            If a = "" Then
                MsgBox("当前内容为空，无法添加！", MsgBoxStyle.Information, "EXCEL必备工具箱")
                Exit Sub
            End If

            ' The match is on the exact string, so an entry that differs only in case or spacing
            ' is still added.
            If Me.ListBox1.Items.Contains(a) Then
                MsgBox("历史记录中已存在该内容！", MsgBoxStyle.Information, "EXCEL必备工具箱")
                Exit Sub
            End If

            ' The new entry goes to the top of the list, and writing it to disk is left to the
            ' owner's AddToHistoryFavorite with the history category.
            Me.ListBox1.Items.Insert(0, a)

            DSuse.AddToHistoryFavorite(a, "历史记录")
        Catch ex As Exception
        End Try
    End Sub

    Private Sub DShistory_FormClosing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        Try
            If Me.DSuse IsNot Nothing Then
                ' Detaching lets the owner know this form is gone, so it can open a fresh one.
                Me.DSuse.DShistoryForm = Nothing
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub LinkLabel4_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel4.LinkClicked
        Me.Close()
    End Sub

    Private Sub LinkLabel2_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        Dim txtstr1 As String

        Try
            Dim n As Integer = Me.ListBox1.SelectedIndex
            If n < 0 Then
                Exit Sub
            End If

            ' After removal, the whole file is rewritten from the remaining items, each followed
            ' by the separator, e.g. "a","b" becomes "a{}b{}"; if no items remain, the file is
            ' deleted instead.
            Me.ListBox1.Items.RemoveAt(n)

            If Me.ListBox1.Items.Count <> 0 Then
                txtstr1 = ""
                For Each radioselect As String In Me.ListBox1.Items
                    txtstr1 = txtstr1 & radioselect & Filedict
                Next

                File.WriteAllText(File1, txtstr1, Encoding.GetEncoding("GB2312"))
            Else
                If File.Exists(File1) Then
                    File.Delete(File1)
                End If
            End If
        Catch ex As Exception
            AddinGlobals.ReportError()
        End Try
    End Sub

    Private Sub LinkLabel5_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel5.LinkClicked
        Dim savefile As String
        Dim splitter As String
        Dim AllHiscontent As String
        Dim favfile As String

        Try
            Dim n As Integer = Me.ListBox1.SelectedIndex
            If n < 0 Then
                Exit Sub
            End If

            savefile = CStr(Me.ListBox1.Items(n))
            ' Entries that are empty or only whitespace are not favorited.
            If Trim(savefile) = "" Then
                Exit Sub
            End If

            favfile = Environ("APPDATA") & "\设置\收藏列表.txt"
            splitter = "{}"
            AllHiscontent = ""

            If File.Exists(favfile) Then
                AllHiscontent = File.ReadAllText(favfile, Encoding.GetEncoding("GB2312"))
            End If

            ' The favorites file is split with the same "{}" separator, and an exact duplicate is
            ' refused before anything is written.
            If AllHiscontent <> "" AndAlso ExcelHelper.SplitByDelimiter(AllHiscontent, splitter).Contains(savefile) Then
                MsgBox("收藏列表中已存在记录“" & savefile & "”，无法保存！", MsgBoxStyle.Information, "EXCEL必备工具箱")
                Exit Sub
            End If

            DSuse.AddToHistoryFavorite(savefile, "收藏列表")
            MsgBox("记录“" & savefile & "”已经成功保存！", MsgBoxStyle.Information, "EXCEL必备工具箱")
        Catch ex As Exception
        End Try
    End Sub

    Private Sub LinkLabel3_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel3.LinkClicked
        Try
            ' Clears both the list and the file, so the history does not come back on the next
            ' load.
            Me.ListBox1.Items.Clear()
            If File.Exists(File1) Then
                File.Delete(File1)
            End If
        Catch ex As Exception
            AddinGlobals.ReportError()
        End Try
    End Sub

End Class
End Namespace
