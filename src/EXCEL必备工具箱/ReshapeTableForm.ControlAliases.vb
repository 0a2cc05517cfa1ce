Namespace EXCEL必备工具箱
    ' Controls the code reads under other names, and the message helper.
    Partial Public Class ReshapeTableForm
        Private ReadOnly Property EW_R1 As RadioButton
            Get
                Return FirstOptionRadio
            End Get
        End Property
        Private ReadOnly Property EW_R2 As RadioButton
            Get
                Return SecondOptionRadio
            End Get
        End Property
        Private ReadOnly Property JdChkBt As CheckBox
            Get
                Return JD_chkBT
            End Get
        End Property
        Private ReadOnly Property JdRHx As RadioButton
            Get
                Return JD_rHX
            End Get
        End Property
        Private ReadOnly Property JdRZx As RadioButton
            Get
                Return JD_rZX
            End Get
        End Property

        Private Function ShowMessage(a As String) As MsgBoxResult
            Return Validation.ExcelHelper.ShowMessage(a)
        End Function
    End Class
End Namespace
