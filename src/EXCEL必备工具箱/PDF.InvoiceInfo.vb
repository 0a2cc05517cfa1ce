' Part of a Windows Forms form: it declares several labels and tab pages, a text-cleanup helper,
' and a structure that holds one invoice record. ParseInput returns a cleaned copy of its input
' and does not touch the form's controls or the structure.
Imports Microsoft.Office.Interop.Excel
Imports System.IO
Imports IOPath = System.IO.Path
Imports System.Runtime.InteropServices.Marshal
Imports System.Diagnostics.Process
Imports Microsoft.Web.WebView2.Core
Imports Newtonsoft.Json
Imports Microsoft.VisualStudio.Tools.Applications.Runtime
Imports Ionic.Zip.ZipFile
Imports Ionic.Zip
Imports System.Text
Imports Ionic.Zlib
Imports ZXing
Imports ZXing.Common
Imports System.Drawing.Imaging
Imports System.Security.Cryptography
Imports System.Net.Mime.MediaTypeNames
Imports System.Net.Http
Imports Microsoft.Office
Imports Microsoft.Office.Core
Imports System.Management
Imports Microsoft.Web.WebView2.WinForms
Imports OpenMcdf
Imports Microsoft.Office.Tools.Excel
Imports itextsharp

Namespace EXCEL必备工具箱
Partial Public Class PDF
    Inherits System.Windows.Forms.Form

    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    ''' <summary>
    ''' PathLabel and Label10 are Public rather than Friend, so code outside this assembly can reach
    ''' them through a form instance.
    ''' </summary>
    Public WithEvents PathLabel As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Public WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents TabPage5 As System.Windows.Forms.TabPage
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents TabPage6 As System.Windows.Forms.TabPage
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label

    ''' <summary>
    ''' Removes every occurrence of two resource strings, then trims at most one trailing suffix,
    ''' trying three candidates in order.
    ''' </summary>
    Private Function ParseInput(ByVal text As String) As String
        Dim result As String
        result = text
        Try
            ' VB treats Nothing as equal to "", so both empty and Nothing input are returned
            ' unchanged without any lookups.
            If result <> "" Then
                result = result.Replace(ResourceStrings.StringTable.GetString(91068), "")
                result = result.Replace(ResourceStrings.StringTable.GetString(91076), "")
                ' Only the first matching suffix is cut, and the checks run after the
                ' replacements. The cut keeps Len(result) minus the suffix length, so a
                ' 10-character result ending in a 2-character suffix keeps its first 8 characters.
                If result.EndsWith(ResourceStrings.StringTable.GetString(91086)) Then
                    result = Strings.Left(result, Len(result) - Len(ResourceStrings.StringTable.GetString(91086)))
                ElseIf result.EndsWith(ResourceStrings.StringTable.GetString(91096)) Then
                    result = Strings.Left(result, Len(result) - Len(ResourceStrings.StringTable.GetString(91096)))
                ElseIf result.EndsWith(ResourceStrings.StringTable.GetString(91104)) Then
                    result = Strings.Left(result, Len(result) - Len(ResourceStrings.StringTable.GetString(91104)))
                End If
            End If
        Catch ex As Exception
        End Try
        Return result
    End Function

    ''' <summary>
    ''' Holds one invoice record. As a structure it is copied on assignment. Every field is a String
    ''' except 价税合计, a Decimal that defaults to 0 and can be summed without parsing.
    ''' </summary>
    Public Structure FPinfo
        Public Filename As String
        Public ML As String
        Public Type As String
        Public NO As String
        Public 发票号码 As String
        Public 开票日期 As String
        Public 购买方名称 As String
        Public 购买方统一社会信用代码 As String
        Public 销售方名称 As String
        Public 销售方统一社会信用代码 As String
        Public 价税合计 As Decimal
        Public 备注 As String
    End Structure

End Class
End Namespace
