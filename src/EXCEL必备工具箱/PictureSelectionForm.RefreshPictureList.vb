Imports Excel = Microsoft.Office.Interop.Excel

Namespace EXCEL必备工具箱
Partial Class PictureSelectionForm

    Private Function GetPicListBox(ByVal f As PictureSelectionForm) As CheckedListBox
        Return f.PicListBox
    End Function

    Private Function GetListItems(ByVal lb As CheckedListBox) As CheckedListBox.ObjectCollection
        Return lb.Items
    End Function

    Private Function GetControls(ByVal c As Control) As Control.ControlCollection
        Return c.Controls
    End Function

    ''' <summary>
    ''' The group of picture check boxes.
    ''' </summary>
    Private Function GetPreviewGroupBox(ByVal f As PictureSelectionForm) As GroupBox
        Return f.GroupLB
    End Function

    Private Function GetTargetCheckBox2(ByVal f As PictureSelectionForm) As CheckBox
        Return f.SecondCheckBox
    End Function

    Private Function GetLinkedCheckBox(ByVal f As PictureSelectionForm) As CheckBox
        Return f.ZhbCheckBox
    End Function

    ''' <summary>
    ''' The number of pictures in the list.
    ''' </summary>
    Private Function CountPictures() As Integer
        Return PicListBox.Items.Count
    End Function

    ''' <summary>
    ''' Refills the list with the active sheet's pictures; checked ones stay checked when asked.
    ''' </summary>
    Private Sub 刷新(ByVal keepChecked As Boolean)
        Dim checkedNames As New List(Of String)
        For Each item As Object In PicListBox.CheckedItems
            checkedNames.Add(CStr(item))
        Next
        PicListBox.Items.Clear()
        If AddinGlobals.ExcelApp.Workbooks.Count = 0 Then Exit Sub
        Dim ws As Excel.Worksheet = AddinGlobals.ExcelApp.ActiveSheet
        For Each shp As Excel.Shape In ws.Shapes
            If shp.Type = Microsoft.Office.Core.MsoShapeType.msoPicture Then
                PicListBox.Items.Add(shp.Name, keepChecked AndAlso checkedNames.Contains(shp.Name))
            End If
        Next
    End Sub
End Class
End Namespace
