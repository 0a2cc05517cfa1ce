Namespace EXCEL必备工具箱
Partial Class PictureInfoForm
    Inherits System.Windows.Forms.Form

    Private Shared _instance As PictureInfoForm

    Private Sub SetImageMetadata(ByVal picture As System.Drawing.Image, ByVal value As Byte(), ByVal id As Integer, ByVal type As Short)
        ' PropertyItem has no public constructor, so the first existing item is reused as a
        ' template. The image must carry at least one property item, or this indexing throws.
        Dim item As System.Drawing.Imaging.PropertyItem = picture.PropertyItems(0)
        item.Id = id
        item.Type = type
        item.Value = value
        ' Len must equal the byte count of Value, so it is set after Value is assigned.
        item.Len = item.Value.Length
        picture.SetPropertyItem(item)
    End Sub

    Private Function BuildHeaderBytes(ByVal text As String) As Byte()
        ' Three rationals in order: degrees/1, minutes/1, seconds/denominator, each as two 4-byte
        ' integers from BitConverter.
        Dim result(23) As Byte
        Dim degrees As Integer = 0
        Dim minutes As Integer = 0
        Dim seconds As Integer = 0
        Dim degreeIndex As Integer = 0
        Dim minuteIndex As Integer = 0
        ' Seconds keep seven decimal places. For example, 12.5 seconds is stored as 125000000 over
        ' 10000000. Seconds text of about 214.75 or more overflows CInt and throws.
        Dim denominator As Integer = 10000000

        ' Both marker strings are stripped before parsing. When the text is Nothing, InStr returns
        ' 0 and every field stays zero.
        If text IsNot Nothing Then
            text = text.Replace(ResourceStrings.StringTable.GetString(52404), "")
        End If
        If text IsNot Nothing Then
            text = text.Replace(CStr(GetResourceString(24518)), "")
        End If

        degreeIndex = InStr(text, CStr(GetResourceString(109366)))
        minuteIndex = InStr(text, CStr(GetResourceString(21076)))

        ' Without a degree marker the result is all zero rationals: 0/1, 0/1, 0/10000000.
        If degreeIndex > 0 Then
            ' CInt throws on text before the degree marker that is not numeric.
            degrees = CInt(Strings.Left(text, degreeIndex - 1))
            If minuteIndex > 0 Then
                ' A minute marker placed before the degree marker is ignored, so minutes and
                ' seconds stay zero.
                If minuteIndex > degreeIndex Then
                    minutes = CInt(Mid(text, degreeIndex + 1, minuteIndex - degreeIndex - 1))
                    ' Seconds are read only when the text ends with the seconds marker. Otherwise
                    ' seconds stay zero.
                    If Strings.Right(text, 1) = ResourceStrings.StringTable.GetString(25808) Then
                        ' Takes the text between the minute marker and the final character, which
                        ' drops the trailing seconds marker.
                        Dim secondsText As String = Mid(text, minuteIndex + 1, Len(text) - minuteIndex - 1)
                        seconds = CInt(Fix(denominator * CDbl(secondsText)))
                    End If
                End If
            End If
        End If

        ' Only the seconds numerator depends on the denominator. Degrees and minutes are whole
        ' numbers over 1.
        Array.Copy(BitConverter.GetBytes(degrees), 0, result, 0, 4)
        Array.Copy(BitConverter.GetBytes(1), 0, result, 4, 4)
        Array.Copy(BitConverter.GetBytes(minutes), 0, result, 8, 4)
        Array.Copy(BitConverter.GetBytes(1), 0, result, 12, 4)
        Array.Copy(BitConverter.GetBytes(seconds), 0, result, 16, 4)
        Array.Copy(BitConverter.GetBytes(denominator), 0, result, 20, 4)
        Return result
    End Function

    Friend Shared Function IsInstanceNull() As Boolean
        Return _instance Is Nothing
    End Function

    Friend Shared Function GetInstance() As PictureInfoForm
        Return _instance
    End Function

    ''' <summary>
    ''' These accessors take Object and cast directly, so passing anything other than a PictureInfoForm
    ''' throws InvalidCastException.
    ''' </summary>
    Friend Shared Sub SetPrimaryButton(ByVal form As Object, ByVal value As Object)
        DirectCast(form, PictureInfoForm).Button1 = DirectCast(value, System.Windows.Forms.Button)
    End Sub

    Friend Shared Sub SetOptionsGroup(ByVal form As Object, ByVal value As Object)
        DirectCast(form, PictureInfoForm).GroupBox1 = DirectCast(value, System.Windows.Forms.GroupBox)
    End Sub

    Friend Shared Sub SetRadioFiles(ByVal form As Object, ByVal value As Object)
        DirectCast(form, PictureInfoForm).Radiofiles = DirectCast(value, System.Windows.Forms.RadioButton)
    End Sub

    Friend Shared Sub SetLinkLabel(ByVal form As Object, ByVal value As Object)
        DirectCast(form, PictureInfoForm).LinkLabel1 = DirectCast(value, System.Windows.Forms.LinkLabel)
    End Sub

    Friend Shared Sub SetCountLabel(ByVal form As Object, ByVal value As Object)
        DirectCast(form, PictureInfoForm).Label4 = DirectCast(value, System.Windows.Forms.Label)
    End Sub

    Friend Shared Sub SetStatusLabel(ByVal form As Object, ByVal value As Object)
        DirectCast(form, PictureInfoForm).Label6 = DirectCast(value, System.Windows.Forms.Label)
    End Sub

    Friend Shared Function GetOptionsGroup(ByVal form As Object) As Object
        Return DirectCast(form, PictureInfoForm).GroupBox1
    End Function

    Friend Shared Function GetContentPanel(ByVal form As Object) As Object
        Return DirectCast(form, PictureInfoForm).Panel1
    End Function

    Friend Shared Function GetPrimaryButton(ByVal form As Object) As Object
        Return DirectCast(form, PictureInfoForm).Button1
    End Function

    Friend Shared Function GetResourceString(ByVal id As Integer) As Object
        Return ResourceStrings.StringTable.GetString(id)
    End Function

    Friend Shared Function GetSecondaryButton(ByVal form As Object) As Object
        Return DirectCast(form, PictureInfoForm).Button2
    End Function

    Friend Shared Function GetTertiaryButton(ByVal form As Object) As Object
        Return DirectCast(form, PictureInfoForm).Button3
    End Function

    Friend Shared Function GetProgressBar(ByVal form As Object) As Object
        Return DirectCast(form, PictureInfoForm).ProgressBar1
    End Function

    Friend Shared Function GetHintLabel(ByVal form As Object) As Object
        Return DirectCast(form, PictureInfoForm).Label17
    End Function

    Friend Shared Function GetChildControls(ByVal control As Object) As Object
        Return DirectCast(control, System.Windows.Forms.Control).Controls
    End Function

    Friend Shared Function GetCzmlControl(ByVal form As Object) As Object
        Return DirectCast(form, PictureInfoForm).IncludeImagesCheckBox
    End Function

    Friend Shared Function GetRadioFold(ByVal form As Object) As Object
        Return DirectCast(form, PictureInfoForm).RadioFold
    End Function

    Friend Shared Function GetRadioFiles(ByVal form As Object) As Object
        Return DirectCast(form, PictureInfoForm).Radiofiles
    End Function

    Friend Shared Function GetFourthButton(ByVal form As Object) As Object
        Return DirectCast(form, PictureInfoForm).Button4
    End Function

    Friend Shared Function GetFifthButton(ByVal form As Object) As Object
        Return DirectCast(form, PictureInfoForm).Button5
    End Function

    Friend Shared Function GetTitleLabel(ByVal form As Object) As Object
        Return DirectCast(form, PictureInfoForm).Label1
    End Function

    Friend Shared Function GetDescriptionLabel(ByVal form As Object) As Object
        Return DirectCast(form, PictureInfoForm).Label2
    End Function

    Friend Shared Function GetPathLabel(ByVal form As Object) As Object
        Return DirectCast(form, PictureInfoForm).Label3
    End Function

    Friend Shared Function GetLinkLabel(ByVal form As Object) As Object
        Return DirectCast(form, PictureInfoForm).LinkLabel1
    End Function

    Friend Shared Function GetSizeLabel(ByVal form As Object) As Object
        Return DirectCast(form, PictureInfoForm).Label5
    End Function

    Friend Shared Function GetStatusLabel(ByVal form As Object) As Object
        Return DirectCast(form, PictureInfoForm).Label6
    End Function

    Friend Shared Function GetChildControlCollection(ByVal control As Object) As Object
        Return DirectCast(control, System.Windows.Forms.Control).Controls
    End Function

    Friend Shared Function GetCountLabel(ByVal form As Object) As Object
        Return DirectCast(form, PictureInfoForm).Label4
    End Function

    Friend Shared Function ResolvePath(ByVal key As Object) As Object
        Return ExcelExport.AddinGlobals.ReadSetting(CStr(key))
    End Function

    Friend Shared Function GetDefaultValue() As Object
        Return My.Computer
    End Function

    Friend Shared Sub SetWorkbookValue(ByVal key As Object, ByVal value As Object)
        ExcelExport.AddinGlobals.SaveSetting(CStr(key), CStr(value))
    End Sub

    Friend Shared Sub ResetWorkbookState()
        ExcelExport.AddinGlobals.ReportError()
    End Sub

    Friend Shared Sub SetSplitColumn(ByVal window As Object, ByVal column As Integer)
        DirectCast(window, Microsoft.Office.Interop.Excel.Window).SplitColumn = column
    End Sub
End Class
End Namespace
