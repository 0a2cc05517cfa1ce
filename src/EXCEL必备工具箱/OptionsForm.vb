' A dialog form that, as it loads, either shows or closes the BatchCellToolsForm it was handed,
' depending on that form's chk_PLnotClosing checkbox. Instance must be called before the form
' loads, so that OptionsForm_Load has an owner to read. Its buttons close the dialog or open help.
Imports Microsoft.Office.Interop
Imports Microsoft.Office.Interop.Excel
Imports Microsoft.Office.Interop.Word
Imports Microsoft.Office.Core
Imports Microsoft.VisualBasic
Imports Microsoft.Office.Tools.Excel
Imports System.Drawing
Imports Newtonsoft.Json
Imports System.Net.Http
Imports Ionic.Zip

Imports Microsoft.Office.Core.MsoTriState
Imports Excel = Microsoft.Office.Interop.Excel
Namespace EXCEL必备工具箱
Partial Public Class OptionsForm

    Public Sub New()
        InitializeComponent()
        ' AddHandler Button1.Click, AddressOf Button1_Click -- the run handler is lost (no file holds
        ' Button1_Click), so Button1 stays unattached.
    End Sub

    Private ownerToolbox As BatchCellToolsForm
    ''' <summary>
    ''' Stores Frm by reference and always returns Nothing, so callers get nothing useful from the
    ''' result.
    ''' </summary>
    Public Function Instance(ByRef Frm As BatchCellToolsForm) As Object
        ownerToolbox = Frm
        Return Nothing
    End Function
    Private Sub ApplyFormIcon(a As Object, b As EventArgs) Handles MyBase.Load
        Me.Icon = AppContext.ErrorReporter.GetFormIcon(Me)
    End Sub
    Private Sub Button3_Click(a As Object, b As EventArgs) Handles Button3.Click
        Me.Close()
    End Sub
    Private Sub OptionsForm_Load(a As Object, b As EventArgs) Handles MyBase.Load
        ' With the box checked, the owner stays open and is shown again; otherwise loading this
        ' dialog closes the owner.
        If ownerToolbox.chk_PLnotClosing.Checked Then
            ownerToolbox.Show()
        Else
            ownerToolbox.Close()
        End If
    End Sub
    Private Sub Button2_Click(a As Object, b As EventArgs) Handles Button2.Click
        AppContext.AddinGlobals.ShowHelp(Me)
    End Sub
End Class
End Namespace
