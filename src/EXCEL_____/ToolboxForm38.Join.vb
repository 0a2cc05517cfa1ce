Namespace EXCEL必备工具箱
Partial Public Class ToolboxForm38

    Friend Shared Function GetGroupBox1(ByVal form As Object) As Object
        Return DirectCast(form, ToolboxForm38).GroupBox1
    End Function

    Friend Shared Function GetGroupBox2(ByVal form As Object) As Object
        Return DirectCast(form, ToolboxForm38).GroupBox2
    End Function

    Friend Shared Function GetGroupBox3(ByVal form As Object) As Object
        Return DirectCast(form, ToolboxForm38).GroupBox3
    End Function

    Friend Shared Function GetProgressBar1(ByVal form As Object) As Object
        Return DirectCast(form, ToolboxForm38).ProgressBar1
    End Function

    Friend Shared Function GetSJYControl(ByVal form As Object) As Object
        Return DirectCast(form, ToolboxForm38).DataTextBox
    End Function

    Friend Shared Function GetMHControl(ByVal form As Object) As Object
        Return DirectCast(form, ToolboxForm38).SecondCheckBox
    End Function

    Friend Shared Function GetBSControl(ByVal form As Object) As Object
        Return DirectCast(form, ToolboxForm38).ThirdCheckBox
    End Function

    Friend Shared Function GetZMLControl(ByVal form As Object) As Object
        Return DirectCast(form, ToolboxForm38).OptionCheckBox2
    End Function

    Friend Shared Function GetComboBox(ByVal form As Object) As Object
        Return DirectCast(form, ToolboxForm38).TypeComboBox
    End Function

    Friend Shared Function GetRadioButton1(ByVal form As Object) As Object
        Return DirectCast(form, ToolboxForm38).RadioButton1
    End Function

    Friend Shared Function GetFS2(ByVal form As Object) As Object
        Return DirectCast(form, ToolboxForm38).SecondRadio
    End Function

    Friend Shared Function GetGroup1(ByVal form As Object) As Object
        Return DirectCast(form, ToolboxForm38).group1
    End Function

    Friend Shared Function GetGroup2(ByVal form As Object) As Object
        Return DirectCast(form, ToolboxForm38).group2
    End Function

End Class
End Namespace
