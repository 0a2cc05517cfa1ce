' Event handlers for the form's selection and file-list controls. Two handlers pass a panel, a
' range field and a prompt key to AddinGlobals.选定区域. Others add chosen files to PLlistbox1 or
' remove selected ones, enabling PLR2 whenever the list changes. Each handler routes any exception
' to AddinGlobals.RestoreExcelState and does not rethrow it.
Imports System.IO
Imports System.Data.OleDb
Imports System.Drawing.Imaging
Imports System.Media
Imports System.Runtime.InteropServices
Imports System.CodeDom.Compiler
Imports System.Management
Imports System.CodeDom
Imports Newtonsoft.Json.Linq
Imports Newtonsoft.Json
Imports System.Net.Http
Imports Excel = Microsoft.Office.Interop.Excel
Imports zxing
Imports ExcelExport


Namespace EXCEL必备工具箱
Partial Public Class QrBarcodeForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Range field handed to 选定区域 by the on-enter handler, as _selectionRange is by the click
    ''' handler.
    ''' </summary>
    Private _qrCodeRange As Excel.Range

    Private Sub PickRangeClick(sender As Object, e As EventArgs)
        Try
            AddinGlobals.选定区域(Me, PLtqy, _selectionRange, "台账表_请选择标题行", 4, False)
        Catch ex As Exception
            AddinGlobals.RestoreExcelState()
        End Try
    End Sub


    Private Sub PickRangeOnEnter(sender As Object, e As EventArgs)
        Try
            AddinGlobals.选定区域(Me, PLtJGQY, _qrCodeRange, "台账表_二维码选择标题行", 1, False)
        Catch ex As Exception
            AddinGlobals.RestoreExcelState()
        End Try
    End Sub


    ''' <summary>
    ''' Enables PLR1 only while _isReady is False; once it is True this does nothing.
    ''' </summary>
    Private Sub InitializeOnce(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If _isReady = False Then
            PLR1.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Same guard as InitializeOnce, but enables PLR2.
    ''' </summary>
    Private Sub WaitUntilReady(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If _isReady = False Then
            PLR2.Enabled = True
        End If
    End Sub


    Private Sub AddFilesFromDialog(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            Dim openFileDialog1 As New OpenFileDialog
            openFileDialog1.Multiselect = True '设置对话框，允许选择多个文件
            ' The folder from the last accepted pick is used as the starting folder only if it
            ' still exists.
            Dim lastDirectory As String = AddinGlobals.ReadSetting("")
            If My.Computer.FileSystem.DirectoryExists(lastDirectory) Then
                openFileDialog1.InitialDirectory = lastDirectory
            End If
            openFileDialog1.Filter = ""
            openFileDialog1.Title = ""
            ' The form stays hidden while the dialog is open and is shown again whether the user
            ' accepts or cancels.
            Me.Hide()
            If openFileDialog1.ShowDialog() = DialogResult.OK Then
                For Each fileName As String In openFileDialog1.FileNames
                    ' Skips paths already listed, so choosing a file twice keeps one entry.
                    If Not PLlistbox1.Items.Contains(fileName) Then
                        PLlistbox1.Items.Add(fileName)
                        PLR2.Enabled = True
                    End If
                Next
                ' FileNames(0) exists here because the dialog returned OK, and its folder becomes
                ' the next starting folder.
                AddinGlobals.SaveSetting("", Path.GetDirectoryName(openFileDialog1.FileNames(0)))
            Else
                Me.Show()
            End If
            Me.Show()
        Catch ex As Exception
            AddinGlobals.RestoreExcelState()
        End Try
    End Sub

    Private Sub RemoveSelectedItems(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim i As Integer
        Dim itemText As String
        Try
            itemText = ""
            ' Walks backwards because each removal shrinks SelectedItems; with three selected,
            ' indices 2, 1 and 0 stay valid.
            For i = PLlistbox1.SelectedItems.Count - 1 To 0 Step -1
                itemText = CStr(PLlistbox1.SelectedItems(i))
                PLlistbox1.Items.Remove(itemText)
                PLR2.Enabled = True
            Next
        Catch ex As Exception
            AddinGlobals.RestoreExcelState()
        End Try
    End Sub

    Private Sub HandleFileDrop(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs)
        Try
            ' Allows all effects for file-drop data and only Move for anything else; the list
            ' itself is not changed here.
            If e.Data.GetDataPresent(DataFormats.FileDrop) Then
                e.Effect = DragDropEffects.All
            Else
                e.Effect = DragDropEffects.Move
            End If
        Catch ex As Exception
            AddinGlobals.RestoreExcelState()
        End Try
    End Sub


End Class
End Namespace
