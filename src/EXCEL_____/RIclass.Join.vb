Namespace EXCEL必备工具箱
    Partial Public Class RIclass
        ''' <summary>
        ''' The FreeImage library's file-format codes that RepairImage passes to it (FREE_IMAGE_FORMAT).
        ''' </summary>
        Private Enum ImageFormat2 As Integer
            FIF_UNKNOWN = -1
            FIF_BMP = 0
            FIF_JPEG = 2
            FIF_PNG = 13
        End Enum
    End Class
End Namespace
