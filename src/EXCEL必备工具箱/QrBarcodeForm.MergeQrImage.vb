' Partial form code for a QR and barcode tool. A closing flag and a helper that locks the input
' controls while a progress bar shows support long-running work. Two image helpers do the drawing:
' one fits a bitmap centered on a fixed-size white canvas, and the other stamps a white-framed,
' rounded logo onto the center of a QR image.
Namespace EXCEL必备工具箱
Partial Public Class QrBarcodeForm
    Inherits System.Windows.Forms.Form


    Private Sub HandleFormClosing(sender As Object, e As FormClosingEventArgs)

        ' Only records that closing has begun; it does not cancel the close.
        _isClosing = True
    End Sub
    ''' <summary>
    ''' Passing True disables the inputs and shows the progress bar. The default False reverses
    ''' both.
    ''' </summary>
    Private Sub SetControlsEnabled(Optional show As Boolean = False)

        TabControl1.Enabled = Not show
        PLGroupBox.Enabled = Not show
        ProgressBar1.Visible = show
        PLR1.Enabled = Not show
        PLR2.Enabled = Not show
        PLbJGQY.Enabled = Not show
        PLListBox1.Enabled = Not show
        CreateQrButton.Enabled = Not show
    End Sub

#Region "缩放，合图出图片"
    ''' <summary>
    ''' Scales down only when the source exceeds the box, keeping aspect ratio, and never enlarges.
    ''' For example, 400x200 into 100x100 gives 40000 &gt; 20000, so the width fills at 100 and the
    ''' height is 50, drawn at (0,25). The passed bitmap is disposed, so callers must not use it
    ''' afterwards.
    ''' </summary>
    Function GetThumbnail(b As System.Drawing.Bitmap, destHeight As Integer, destWidth As Integer) As System.Drawing.Bitmap
        Dim imgSource As System.Drawing.Image = b
        Dim thumbHeight As Integer
        Dim thumbWidth As Integer

        Dim imageHeight As Integer = imgSource.Height   '原图片高
        Dim imageWidth As Integer = imgSource.Width        '原图片宽

        If (imageHeight > destHeight) Or (imageWidth > destWidth) Then
            ' Compares the aspect ratios by cross-multiplying, which avoids floating-point
            ' division. The side that hits its limit first is the one pinned to the box.
            If (imageWidth * destHeight) <= (imageHeight * destWidth) Then
                thumbHeight = destHeight
                thumbWidth = CType(((imageWidth * destHeight) / imageHeight), Integer)
            Else
                thumbWidth = destWidth
                thumbHeight = CType(((imageHeight * destWidth) / imageWidth), Integer)
            End If
        Else
            thumbWidth = imageWidth
            thumbHeight = imageHeight
        End If

        ' The canvas is always the full destination size. Any unused margin stays white from the
        ' Clear call.
        Dim thumb As System.Drawing.Bitmap = New System.Drawing.Bitmap(destWidth, destHeight)
        Dim g As System.Drawing.Graphics = System.Drawing.Graphics.FromImage(thumb)

        '//调整
        g.Clear(System.Drawing.Color.FromArgb(255, 255, 255))
        g.CompositingQuality = Drawing.Drawing2D.CompositingQuality.HighQuality
        g.SmoothingMode = Drawing.Drawing2D.SmoothingMode.HighQuality
        g.InterpolationMode = Drawing.Drawing2D.InterpolationMode.HighQualityBicubic
        g.DrawImage(imgSource, New System.Drawing.Rectangle(CType(((destWidth - thumbWidth) / 2), Integer), CType(((destHeight - thumbHeight) / 2), Integer), thumbWidth, thumbHeight), 0, 0, imgSource.Width, imgSource.Height, GraphicsUnit.Pixel)
        g.Dispose()

        '//调整质量
        Dim eps As New System.Drawing.Imaging.EncoderParameters()
        Dim qua(1) As Long
        qua(0) = 100
        Dim epp As New System.Drawing.Imaging.EncoderParameter(System.Drawing.Imaging.Encoder.Quality, qua)
        eps.Param(0) = epp

        ' Disposes the caller's bitmap, since imgSource refers to the same object.
        imgSource.Dispose()

        Return thumb


    End Function
    Function MergeQrImg(qrImg As Bitmap, headerImg As Bitmap, Optional n As Double = 0.23) As Bitmap
        '二维码图片增加logo的功能
        Dim s As Integer = 10 '/白框的宽 20
        Dim hRes As Single = qrImg.HorizontalResolution
        Dim vRes As Single = qrImg.VerticalResolution
        '//图标的宽度，0.02173913 即 1/46
        Dim L As Single = (10 * qrImg.Width - 46 * s) * 0.02173913F
        Dim bmp As Image = ScaleImage(headerImg, L / headerImg.Width)
        ' Adds s to the logo width, which leaves a white frame 5 pixels wide on each side. For a
        ' 90-pixel logo the frame is 100.
        Dim imgSize As Integer = bmp.Width + s
        Dim dish As New Bitmap(imgSize, imgSize)
        dish.MakeTransparent()
        Dim dg As Graphics = Graphics.FromImage(dish)
        dg.InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic
        dg.SmoothingMode = Drawing2D.SmoothingMode.HighQuality
        dg.Clear(System.Drawing.Color.FromArgb(255, 255, 255))

        Dim p As Pen = New Pen(System.Drawing.Color.Transparent) '//透明区域大小
        Dim bgRec As New Rectangle(0, 0, imgSize - 1, imgSize - 1)
        Dim bgPath As Drawing2D.GraphicsPath = GetRoundedRectPath(bgRec, 7)
        dg.DrawPath(p, bgPath)
        dg.FillPath(System.Drawing.Brushes.Transparent, bgPath)
        p.Dispose()
        bgPath.Dispose()

        ' Makes a square canvas. The scaled logo is painted through a texture brush clipped to a
        ' rounded path, with a silver edge.
        Dim headerImg20 As Bitmap = New Bitmap(bmp.Width, bmp.Width)
        Dim g As Graphics = Graphics.FromImage(headerImg20)
        g.InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic
        g.SmoothingMode = Drawing2D.SmoothingMode.HighQuality
        g.Clear(System.Drawing.Color.FromArgb(255, 255, 255))

        Dim L1 As Pen = New Pen(System.Drawing.Color.Silver) '//边的颜色
        Dim bgRec1 As New Rectangle(0, 0, bmp.Width - 1, bmp.Width - 1)
        Dim bgPath1 As Drawing2D.GraphicsPath = GetRoundedRectPath(bgRec1, 7)
        g.DrawPath(L1, bgPath1)
        Dim lbxType8 As New Drawing.TextureBrush(bmp)
        g.FillPath(lbxType8, bgPath1)
        g.Dispose()
        lbxType8.Dispose()
        L1.Dispose()
        bgPath1.Dispose()

        '//中间的图标
        Dim center As New PointF(CSng((imgSize - bmp.Width) / 2), CSng((imgSize - bmp.Height) / 2))
        dg.DrawImage(headerImg20, center.X, center.Y, bmp.Width, bmp.Height)
        dg.Dispose()
        headerImg20.Dispose()
        bmp.Dispose()


        Dim b As Bitmap = New System.Drawing.Bitmap(qrImg.Width, qrImg.Height)
        b.MakeTransparent()
        ' Copying the QR's DPI to both bitmaps makes DrawImage with a point draw each image at its
        ' pixel size, not rescaled by resolution.
        b.SetResolution(hRes, vRes)
        dish.SetResolution(hRes, vRes)
        Dim g2 As Graphics = Graphics.FromImage(b)

        g2.Clear(System.Drawing.Color.FromArgb(255, 255, 255))

        g2.DrawImage(qrImg, 0, 0) '//原

        ' Centers the frame. A 460 QR and 100 frame put it at (180,180).
        g2.DrawImage(dish, New PointF(CSng((qrImg.Width - dish.Width) / 2), CSng((qrImg.Height - dish.Height) / 2)))
        g2.Dispose()
        dish.Dispose()
        Return b
    End Function

#End Region
End Class
End Namespace
