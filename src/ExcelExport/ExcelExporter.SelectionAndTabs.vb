' Lets an add-in form hand the user over to Excel's range picker, and paints owner-drawn tab
' headers. 选定区域 hides the calling form and builds a prompt from looked-up text. It then reshapes
' the picked range according to RangeType and returns it through the ByRef Rng and TextBox.
' DrawTabItem fills and labels one tab for each draw event. Both methods send failures to
' AddinGlobals.RestoreExcelState.
Imports Microsoft.Office.Interop
Imports System.Drawing
Imports System.Windows.Forms

Namespace ExcelExport
Partial Module ExcelExporter

    ''' <summary>
    ''' Rng and MyTextBox change only when the result passes the type check below, so they keep
    ''' their old values otherwise. TS is ByVal, so the appended suffix never reaches the caller.
    ''' </summary>
    Public Sub 选定区域(ByRef ThisForm As Form, ByRef MyTextBox As TextBox, ByRef Rng As Excel.Range, ByVal TS As String,
                         Optional RangeType As Integer = 4, Optional IsXD As Boolean = True)
        Try
            Dim Res As Object
            If ThisForm IsNot Nothing Then
                ThisForm.Hide()
            End If
            Res = Nothing

            ' RangeType chooses both this prompt suffix and the matching reshaping below. Values
            ' outside 1 to 4 add no suffix and leave the pick as Excel returned it.
            Select Case RangeType
                Case 1
                    TS = TS & GetString(697098)
                Case 2
                    TS = TS & GetString(697124)
                Case 3
                    TS = TS & GetString(697144)
                Case 4
                    TS = TS & GetString(11234)
            End Select

            ' Type 8 asks Excel's InputBox for a range reference.
            Res = ExcelApp.InputBox(TS, GetString(512), , , , , , 8)

            ' Nothing is assigned unless the result's type name equals the looked-up string.
            If TypeName(Res) = GetString(19422) Then
                Select Case RangeType
                    Case 1
                        Res = CallByName(Res, GetString(107668), CallType.Get, 1)
                    Case 2
                        Res = CallByName(CallByName(Res, GetString(48358), CallType.Get, 1), GetString(188262), CallType.Get, 1)
                    Case 3
                        Res = CallByName(CallByName(Res, GetString(48358), CallType.Get, 1), GetString(127636), CallType.Get, 1)
                    Case 4
                        Dim curRng As Excel.Range
                        ' Each merged cell touched by the pick adds its whole merge area. A pick
                        ' that cuts through a merged block therefore grows to cover all of it.
                        For Each curRng In CallByName(Res, GetString(48358), CallType.Get)
                            If curRng.MergeCells Then
                                Res = ExcelApp.Union(Res, curRng.MergeArea)
                            End If
                        Next
                End Select

                If MyTextBox IsNot Nothing Then
                    ' With IsXD the property is read with two False arguments, otherwise with
                    ' none.
                    MyTextBox.Text = CStr(IIf(IsXD, CallByName(Res, GetString(188582), CallType.Get, False, False), CallByName(Res, GetString(188582), CallType.Get)))
                End If
                Rng = Res
            End If
        Catch ex As Exception
            AddinGlobals.RestoreExcelState()
        Finally
            ' This runs even after an error, so the form hidden above is shown again.
            If ThisForm IsNot Nothing Then
                ThisForm.Show()
            End If
        End Try
    End Sub

    Public Sub DrawTabItem(ByRef ThisForm As Form, ByRef MyTabControl As TabControl, ByVal e As DrawItemEventArgs)
        Dim BackBrush As SolidBrush = Nothing
        Dim ForeBrush As SolidBrush = Nothing
        Dim Format As StringFormat = Nothing
        Try
            Dim TabRect As Rectangle

            ' The selected tab gets the highlight colour with white text. The other tabs take the
            ' form's background with black text.
            If e.Index = MyTabControl.SelectedIndex Then
                BackBrush = New SolidBrush(SystemColors.Highlight)
                ForeBrush = New SolidBrush(Color.White)
            Else
                BackBrush = New SolidBrush(ThisForm.BackColor)
                ForeBrush = New SolidBrush(Color.Black)
            End If

            Format = New StringFormat()
            Format.Alignment = StringAlignment.Center
            Format.LineAlignment = StringAlignment.Center

            TabRect = MyTabControl.GetTabRect(e.Index)
            e.Graphics.FillRectangle(BackBrush, TabRect)
            e.Graphics.DrawString(MyTabControl.TabPages(e.Index).Text, ThisForm.Font, ForeBrush, RectangleF.op_Implicit(TabRect), Format)
        Catch ex As Exception
            AddinGlobals.RestoreExcelState()
        Finally
            ' The brushes and format are created on every tab repaint, so they are released here,
            ' even on error.
            If BackBrush IsNot Nothing Then BackBrush.Dispose()
            If ForeBrush IsNot Nothing Then ForeBrush.Dispose()
            If Format IsNot Nothing Then Format.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Every prompt and property name in this module is resolved through this index lookup on the
    ''' current string table.
    ''' </summary>
    Friend Function GetString(ByVal Index As Integer) As String
        Return StringTable.Current.GetText(Index)
    End Function

    Public Structure ConfigData
        Public Title As String
        Public Path As String
        Public Description As String
    End Structure

    Public Structure ProfileItem
        Public Name As String
        Public Value As String
    End Structure
End Module
End Namespace
