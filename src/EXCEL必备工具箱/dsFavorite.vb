' Keeps a list of saved text entries, loaded from the file at lujing and split on fenge, and lets
' the user copy one into the linked DSuse form's RichTextBox1. Instance must be called before use,
' because selecting, using and adding all read DSuseForm. Deleting an entry rewrites the file from
' the remaining items, and clearing the list deletes the file. Adding inserts the DSuse text at
' the top of the list and hands it to DSuse.AddToHistoryFavorite. Closing clears the owner's
' DSFavoriteForm reference.
Imports System.ComponentModel
Imports System.IO
Imports System.Text
Imports ExcelExport
Imports Validation

Namespace EXCEL必备工具箱
Public Class dsFavorite
    ''' <summary>
    ''' Checked by the selection, use and add handlers, which do nothing while it is True; Load sets
    ''' it to False.
    ''' </summary>
    Private withbao As Boolean
    Private chutishi As String
    Private lujing As String
    Private fenge As String
    Private FormWidth As Double

    ''' <summary>
    ''' Set only by Instance. Its RichTextBox1 receives the chosen entry and supplies the text to
    ''' add.
    ''' </summary>
    Private DSuseForm As DSuse

    Public Sub New()
        InitializeComponent()
        ' Load switches the list to OwnerDrawVariable, which raises MeasureItem for each item, so
        ' the handler is attached at construction.
        AddHandler ListBox1.MeasureItem, AddressOf ListBox1_MeasureItem
    End Sub

    ''' <summary>
    ''' Always returns Nothing, so callers use it only to link the owner form.
    ''' </summary>
    Function Instance(ByVal frm As DSuse)
        Instance = Nothing
        DSuseForm = frm
    End Function


    ''' <summary>
    ''' 加载事件
    ''' </summary>
    Private Sub dsFavorite_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Try
            Me.Location = AddinGlobals.GetFormLocation(Me)
            ListBox1.DrawMode = DrawMode.OwnerDrawVariable
            ListBox1.ScrollAlwaysVisible = True
            ' A missing file or empty content leaves the list empty, with no error.
            If File.Exists(lujing) Then
                Dim content As String = File.ReadAllText(lujing, Encoding.GetEncoding(""))
                If content <> "" Then
                    Dim itemsArray As String() = ExcelHelper.SplitByDelimiter(content, fenge)
                    ' 将itemsArray中的元素添加到ListBox的Items集合中
                    ListBox1.Items.AddRange(itemsArray)
                End If
            End If
            withbao = False
        Catch ex As Exception
            AddinGlobals.ReportError()
        End Try
    End Sub

    ''' <summary>
    ''' listbox1 自定义高亮
    ''' </summary>
    Private Sub ListBox1_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles ListBox1.DrawItem
        Try
            ' Drawing the background first paints the selection highlight under the text. For
            ' index -1, raised when the list is empty, only the background is drawn.
            e.DrawBackground()
            ' 检查是否选中了列表项
            If e.Index >= 0 Then
                ' 绘制项目文本
                Dim itemText As String = ListBox1.Items(e.Index).ToString()

                Dim textBrush As Brush
                ' 检查是否选中了列表项
                If (e.State And DrawItemState.Selected) = DrawItemState.Selected Then
                    ' 设置选中项的文字颜色
                    textBrush = Brushes.White
                Else
                    textBrush = Brushes.Black
                End If

                ' 设置文本居中对齐
                Dim textFormat As New StringFormat()
                ' Center alignment is horizontal only, within the item's bounds.
                textFormat.Alignment = StringAlignment.Center

                ' 绘制文本
                e.Graphics.DrawString(itemText, e.Font, textBrush, e.Bounds, textFormat)
                e.DrawFocusRectangle()
            End If
        Catch ex As Exception
            AddinGlobals.ReportError()
        End Try
    End Sub

    ''' <summary>
    ''' 选中收藏项后填入文本框
    ''' </summary>
    Private Sub ListBox1_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ListBox1.SelectedIndexChanged
        ' Uses the same guard and copy as LinkLabelUse, but any failure here is ignored silently
        ' rather than reported.
        If Not withbao Then
            Try
                Dim index As Integer = ListBox1.SelectedIndex
                If index >= 0 Then
                    ' Replaces the owner's text rather than appending to it.
                    DSuseForm.RichTextBox1.Text = CStr(ListBox1.Items(index))
                End If
            Catch ex As Exception
            End Try
        End If
    End Sub

    ''' <summary>
    ''' 关闭窗口
    ''' </summary>
    Private Sub LinkLabel4_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles LinkLabel4.LinkClicked
        Me.Close()
    End Sub

    ''' <summary>
    ''' 将选中的收藏项填入文本框
    ''' </summary>
    Private Sub LinkLabelUse_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs)
        If Not withbao Then
            Try
                Dim index As Integer = ListBox1.SelectedIndex
                If index >= 0 Then
                    DSuseForm.RichTextBox1.Text = CStr(ListBox1.Items(index))
                End If
            Catch ex As Exception
                AddinGlobals.ReportError()
            End Try
        End If
    End Sub

    ''' <summary>
    ''' 删除选中的收藏项
    ''' </summary>
    Private Sub LinkLabel2_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        Try
            Dim index As Integer = ListBox1.SelectedIndex
            If index >= 0 Then
                ' The item is removed before the file content is rebuilt, so it is left out of the
                ' saved text.
                ListBox1.Items.RemoveAt(index)
                If ListBox1.Items.Count <> 0 Then
                    Dim content As String = ""
                    For Each item As String In ListBox1.Items
                        ' Every item is followed by fenge, including the last one. For example,
                        ' items "A" and "B" with fenge "|" give "A|B|".
                        content = content & item & fenge
                    Next
                    File.WriteAllText(lujing, content, Encoding.GetEncoding(""))
                ElseIf File.Exists(lujing) Then
                    File.Delete(lujing)
                End If
            End If
        Catch ex As Exception
            AddinGlobals.ReportError()
        End Try
    End Sub

    ''' <summary>
    ''' 清空全部收藏项
    ''' </summary>
    Private Sub LinkLabel3_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles LinkLabel3.LinkClicked
        Try
            ' Clears immediately with no confirmation. The file is deleted only if it exists.
            ListBox1.Items.Clear()
            If File.Exists(lujing) Then
                File.Delete(lujing)
            End If
        Catch ex As Exception
            AddinGlobals.ReportError()
        End Try
    End Sub

    ''' <summary>
    ''' 窗体关闭
    ''' </summary>
    Private Sub dsFavorite_FormClosing(ByVal sender As Object, ByVal e As CancelEventArgs) Handles Me.FormClosing
        Try
            ' 检查DSuseForm是否为null
            If DSuseForm IsNot Nothing Then
                ' Lets the owner drop its reference to this form once it closes.
                DSuseForm.DSFavoriteForm = Nothing
            End If
        Catch ex As Exception
        End Try
    End Sub


    ''' <summary>
    ''' 将文本框内容加入收藏
    ''' </summary>
    Private Sub LinkLabel1_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        If Not withbao Then
            Try
                ' A missing owner and a disposed owner are handled the same way: show the message
                ' and close this form.
                If DSuseForm Is Nothing Then
                    MsgBox("没有找到可以将内容填入的窗口", MsgBoxStyle.Information, "")
                    Me.Close()
                ElseIf DSuseForm.IsDisposed Then
                    MsgBox("没有找到可以将内容填入的窗口", MsgBoxStyle.Information, "")
                    Me.Close()
                Else
                    Dim content As String = DSuseForm.RichTextBox1.Text
                    ' Empty text and exact duplicates (the string match is case-sensitive) are
                    ' both rejected with a message, and nothing is added.
                    If content = "" Then
                        MsgBox("", MsgBoxStyle.Information, "")
                    ElseIf ListBox1.Items.Contains(content) Then
                        MsgBox("", MsgBoxStyle.Information, "")
                    Else
                        ' New entries go to the top of the list. This handler does not write to
                        ' lujing itself; saving is left to DSuse.AddToHistoryFavorite.
                        ListBox1.Items.Insert(0, content)
                        DSuse.AddToHistoryFavorite(content, "")
                    End If
                End If
            Catch ex As Exception
            End Try
        End If
    End Sub
End Class
End Namespace
