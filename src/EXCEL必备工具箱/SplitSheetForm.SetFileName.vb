Imports Newtonsoft.Json.Linq
Imports System.IO.Compression
Imports System.IO
Imports Newtonsoft.Json
Imports System.Runtime.InteropServices
Imports System.Net.Http
Imports Excel = Microsoft.Office.Interop.Excel
Imports ExcelExport

Namespace EXCEL必备工具箱
Partial Public Class SplitSheetForm
    Inherits Form

    Private Sub OpenDetailsLinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs)
        new_OpenNewWindow(New FileNameForm)
    End Sub
    ''' <summary>
    ''' Builds an output name from the saved template, keeping FN's folder and extension; on any
    ''' exception it falls back to FN unchanged.
    ''' </summary>
    Public Shared Function SetFileName(FN As String, SheetName As String, WBname As String, XH As Integer, FGBZ As String, Optional TestString As String = "") As String
        Dim sString As String
        Dim sFolder As String
        Dim sExt As String
        Dim yF As Date
        Dim sDate As String, sTime As String
        Try

            sString = AddinGlobals.ReadSetting("")
            If TestString <> "" Then
                sString = TestString
            End If
            ' With no saved template and no TestString, the name is left exactly as given.
            If sString = "" Then
                Return FN
            End If

            sExt = Path.GetExtension(FN)
            sFolder = Path.GetDirectoryName(FN)
            If Not sFolder.EndsWith("") Then
                sFolder = sFolder & ""
            End If

            ' Tokens are replaced in this order, so text inserted earlier that contains a later
            ' token is substituted again.
            sString = sString.Replace("~1", SheetName)  '表名
            sString = sString.Replace("~2", WBname)     '工作簿名
            sString = sString.Replace("~5", CStr(XH))   '标号
            sString = sString.Replace("~0", FGBZ)       '分隔标志

            ' Now is read once so the date and time parts come from the same instant.
            yF = Now
            sDate = Format(yF.Year, "") & Format(yF.Month, "") & Format(yF.Day, "")
            sTime = Format(yF.Hour, "") & Format(yF.Minute, "") & Format(yF.Second, "")
            sString = sString.Replace("", sDate)
            sString = sString.Replace("", sTime)

            sString = sString.Replace("", "")
            sString = sString.Replace("", "")
            sString = sString.Replace("", "")
            sString = sString.Replace("", "")
            sString = sString.Replace("", "")
            sString = sString.Replace("", "")
            sString = sString.Replace("", "")
            sString = sString.Replace("", "")
            sString = sString.Replace("", "")

            ' The cap counts the extension but not the folder: a 252-character name plus ".xlsx"
            ' is cut to 250 characters before ".xlsx" is added, so the extension stays whole.
            If Len(sString) + Len(sExt) > 255 Then
                sString = Strings.Left(sString, 255 - Len(sExt))
            End If
            sString = sString & sExt
            Return sFolder & sString
        Catch ex As Exception
            AddinGlobals.ReportError()
            Return FN
        End Try

    End Function
    Private Sub InitializeForm(sender As Object, e As EventArgs)
        AddinGlobals.SetTopMost(Me)
    End Sub
    Private Sub HandleFormLoad2(sender As Object, e As EventArgs)
        放到最后(Me)
    End Sub

End Class
End Namespace
