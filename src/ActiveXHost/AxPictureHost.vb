Namespace ActiveXHost
''' <summary>
'''   为 Excel 中的 Image 类提供 Image 和 IPictureDisp 互相转换的帮助函数。
''' </summary>
Friend Class AxPictureHost
    Inherits System.Windows.Forms.AxHost
    ''' <summary>
    ''' AxHost is inherited only to reach its protected shared picture converters; the private
    ''' constructor keeps instances from being created, and no control CLSID is needed.
    ''' </summary>
    Private Sub New()
        MyBase.New("")
    End Sub

    '''<summary>
    '''  将 System.Drawing.Image  转换为 stdole.IPictureDisp.
    '''</summary>
    Public Shared Function ToPictureDisp(ByVal image As System.Drawing.Image) As stdole.IPictureDisp
        Return CType(GetIPictureDispFromPicture(image), stdole.IPictureDisp)
    End Function

    '''<summary>
    '''  将 stdole.IPictureDisp 转换为 System.Drawing.Image.
    '''</summary>
    Public Shared Function ToImage(ByVal icon As stdole.IPictureDisp) As System.Drawing.Image
        Return GetPictureFromIPictureDisp(icon)
    End Function
End Class
End Namespace
