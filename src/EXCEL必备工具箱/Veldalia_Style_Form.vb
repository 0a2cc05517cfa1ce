' Builds the designer layout when constructed, then on load sets its window icon from the add-in's
' shared GetFormIcon helper.
Namespace EXCEL必备工具箱
Public Class Veldalia_Style_Form

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub Veldalia_Style_Form_Load(sender As Object, e As System.EventArgs) Handles Me.Load
        Me.Icon = AddInContext.AddinGlobals.GetFormIcon(Me)
    End Sub
End Class
End Namespace
