Namespace EXCEL必备工具箱
    ' The text window that TextExtractForm fills through tbDuzhe and shows. It holds only
    ' the member its caller uses.
    Public Class SummaryForm
        Inherits Form

        Friend WithEvents tbDuzhe As New TextBox With {.Multiline = True, .Dock = DockStyle.Fill}

        Public Sub New()
            Controls.Add(tbDuzhe)
        End Sub
    End Class
End Namespace
