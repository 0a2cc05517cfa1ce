' Converts between .NET images and COM IPictureDisp objects by reaching AxHost's protected shared
' conversion helpers through a subclass.
Namespace PictureAxHostNamespace
    Friend Class PictureAxHost
        Inherits System.Windows.Forms.AxHost

        ''' <summary>
        ''' Private, so the class serves only through its shared conversion functions and is never
        ''' created.
        ''' </summary>
        Private Sub New()
            MyBase.New("")
            dZtp23F8KiCg07fPRXE.HYC2o9FnwceaC7OVG5s.umnG07TzEW6Rq()
        End Sub

        Public Shared Function ImageToPictureDisp(ByVal image As System.Drawing.Image) As stdole.IPictureDisp
            Return DirectCast(GetIPictureDispFromPicture(image), stdole.IPictureDisp)
        End Function

        Public Shared Function PictureDispToImage(ByVal pictureDisp As stdole.IPictureDisp) As System.Drawing.Image
            Return GetPictureFromIPicture(pictureDisp)
        End Function

        Shared Sub New()
            StringDecoding.StringTableDecoder.Initialize()
            YBG33KFZsPG6pYJPjKn.gdT0f0Fby6YUMVwVwys.kLjw4iIsCLsZtxc4lksN0j()
        End Sub
    End Class
End Namespace
