' Converts between .NET Images and OLE IPictureDisp pictures by subclassing AxHost, whose
' protected shared conversion helpers are reachable only from a derived class.
Namespace ActiveXImageHosts
Friend Class PictureAxHost
    Inherits System.Windows.Forms.AxHost

    ''' <summary>
    ''' The private constructor blocks instantiation, so callers use only the shared functions.
    ''' </summary>
    Private Sub New()
        MyBase.New("")
    End Sub

    Public Shared Function ToPictureDisp(ByVal image As System.Drawing.Image) As stdole.IPictureDisp

        Return CType(AxHost.GetIPictureDispFromPicture(image), stdole.IPictureDisp)

    End Function

    Public Shared Function ToImage(ByVal picture As stdole.IPictureDisp) As System.Drawing.Image

        Return AxHost.GetPictureFromIPicture(picture)

    End Function

End Class
End Namespace
