Namespace EXCEL必备工具箱
    Partial Public Class RIclass
        ''' <summary>
        ''' The image-file formats of the FreeImage library that the DllImports above take and
        ''' return (its FREE_IMAGE_FORMAT numbers); only those this class names.
        ''' </summary>
        Friend Enum ImageFormat2
            FIF_UNKNOWN = -1
            FIF_BMP = 0
            FIF_JPEG = 2
            FIF_PNG = 13
        End Enum
    End Class
End Namespace
