Namespace EXCEL必备工具箱
Partial Public Class CopyMatchingFilesForm

    Friend Shared Function GetGroupBox1(ByVal form As Object) As Object
        Return DirectCast(form, CopyMatchingFilesForm).GroupBox1
    End Function

    Friend Shared Function GetGroupBox2(ByVal form As Object) As Object
        Return DirectCast(form, CopyMatchingFilesForm).GroupBox2
    End Function

    Friend Shared Function GetGroupBox3(ByVal form As Object) As Object
        Return DirectCast(form, CopyMatchingFilesForm).GroupBox3
    End Function

    Friend Shared Function GetProgressBar1(ByVal form As Object) As Object
        Return DirectCast(form, CopyMatchingFilesForm).ProgressBar1
    End Function

    Friend Shared Function GetSJYControl(ByVal form As Object) As Object
        Return DirectCast(form, CopyMatchingFilesForm).DataTextBox
    End Function

    Friend Shared Function GetMHControl(ByVal form As Object) As Object
        Return DirectCast(form, CopyMatchingFilesForm).SecondCheckBox
    End Function

    Friend Shared Function GetBSControl(ByVal form As Object) As Object
        Return DirectCast(form, CopyMatchingFilesForm).ThirdCheckBox
    End Function

    Friend Shared Function GetZMLControl(ByVal form As Object) As Object
        Return DirectCast(form, CopyMatchingFilesForm).OptionCheckBox2
    End Function

    Friend Shared Function GetComboBox(ByVal form As Object) As Object
        Return DirectCast(form, CopyMatchingFilesForm).TypeComboBox
    End Function

    Friend Shared Function GetRadioButton1(ByVal form As Object) As Object
        Return DirectCast(form, CopyMatchingFilesForm).RadioButton1
    End Function

    Friend Shared Function GetFS2(ByVal form As Object) As Object
        Return DirectCast(form, CopyMatchingFilesForm).SecondRadio
    End Function

    Friend Shared Function GetGroup1(ByVal form As Object) As Object
        Return DirectCast(form, CopyMatchingFilesForm).group1
    End Function

    Friend Shared Function GetGroup2(ByVal form As Object) As Object
        Return DirectCast(form, CopyMatchingFilesForm).group2
    End Function

End Class
End Namespace
