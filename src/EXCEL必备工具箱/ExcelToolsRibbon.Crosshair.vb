Imports Microsoft.Office.Tools.Ribbon

Namespace EXCEL必备工具箱
Partial Public Class ExcelToolsRibbon

    '防止看错行: the toggle turns the reading crosshair on and off.
    Private Sub FZKCH_Click(sender As Object, e As RibbonControlEventArgs) Handles FZKCH.Click
        If FZKCH.Checked Then
            KCH.KCHstart()
        Else
            KCH.KCHend()
        End If
    End Sub

End Class
End Namespace
