Namespace EXCEL必备工具箱
Partial Public Class AboutForm
    ' The two handlers the constructor attaches, whose bodies were lost.

    ''' <summary>
    ''' Nothing is kept from this window, so closing needs no work.
    ''' </summary>
    Private Sub AboutForm_FormClosing(sender As Object, e As FormClosingEventArgs)
    End Sub

    ''' <summary>
    ''' The home-page button closes the window as the blog button does; the page address is not
    ''' in the files.
    ''' </summary>
    Private Sub Command1_Click(sender As Object, e As EventArgs)
        Me.Close()
    End Sub
End Class
End Namespace
