' Text, counting and conversion helpers for an Excel add-in, all written as independent functions
' of one module with no shared state. They cover a notice when no workbook was found, cell counts
' over multi-area ranges, locating the n-th match of a substring, picking a file path that does
' not exist yet, splitting on a delimiter, downloading a URL as text, and turning a flat array
' into a one-column matrix. Each function catches its own exceptions and returns whatever default
' or partial result it had reached. User-facing text comes from numbered string resource lookups.
Imports VB = Microsoft.VisualBasic
Imports System.Text
Imports System.IO.Compression
Imports System.IO
Imports System.Management
Imports System.Drawing.Imaging
Imports System.Runtime.InteropServices
Imports Microsoft.Office.Interop
Imports ZXing
Imports System.Net
Imports System.Net.Security
Imports System.Security.Cryptography.X509Certificates
Imports System.Security.AccessControl
Imports System.Security.Principal
Imports System.Reflection
Imports Microsoft.Office.Interop.Excel

Imports DataTable = System.Data.DataTable
Namespace ExcelTools
Partial Module ExcelHelpers


  ''' <summary>
  ''' Shows an information box only when oWbk is Nothing, and the result stays False on every path,
  ''' so callers learn nothing from the return value.
  ''' </summary>
  Public Function ShowWorkbookMismatch(ByRef oWbk As Excel.Workbook, ByVal selectWbStr As String, ByVal selectShtStr As String) As Boolean
    Dim result As Boolean = False
    Dim wbFlag As Boolean = False
    Try
      If oWbk Is Nothing Then
        ' When the trimmed sheet and workbook selections are equal, one extra literal is inserted
        ' into the message.
        wbFlag = CBool(IIf(Trim(selectShtStr) = Trim(selectWbStr), True, False))
        MsgBox(GetStringResource(27320) & IIf(wbFlag, StringResources.LiteralTable.GetString(27338), "") & GetStringResource(8798) & StringResources.LiteralTable.GetString(8798) & GetStringResource(27412) & selectShtStr, MsgBoxStyle.Information, StringResources.LiteralTable.GetString(888))
      End If
    Catch ex As Exception
      Cleanup()
    End Try
    Return result
  End Function
  ''' <summary>
  ''' Sums rows times columns for each area, so a Nothing range gives 0. Overlapping areas are
  ''' counted once per area: A1:B2 plus B2 gives 4 + 1 = 5.
  ''' </summary>
  Function CountRangeCells(ByRef x As Excel.Range) As Long
    Dim totalCount As Long = 0
    Dim areaIndex As Integer
    Dim areaNumber As Integer
    Dim rowNumbers As Long = 0
    Dim colNumbers As Long = 0
    Try
      If Not x Is Nothing Then
        areaNumber = x.Areas.Count

        For areaIndex = 1 To areaNumber
          rowNumbers = x.Areas(areaIndex).Rows.Count
          colNumbers = x.Areas(areaIndex).Columns.Count
          totalCount += rowNumbers * colNumbers
        Next
      End If
    Catch ex As Exception
      ExcelHost.AddinGlobals.ReportError()
    End Try
    Return totalCount
  End Function

  ''' <summary>
  ''' Returns the 1-based position of the occurs-th match of finds in str. It returns 0 when occurs
  ''' is not positive or nothing matches, and the original length when fewer than occurs matches
  ''' exist.
  ''' </summary>
  Public Function CountMatches(ByVal str As String, ByVal finds As String, ByVal occurs As Integer) As Integer
    Dim k As Integer = 0
    Dim y As Integer = 0
    Dim i As Integer = 0
    Dim strLen As Integer = Len(str)
    Try
      If occurs > 0 Then

        While str.Contains(finds)

          y = InStr(str, finds)
          i += 1

          If i = 1 Then
            k = y
          Else
            ' y is relative to the already-cut string, so the removed prefix length is added back.
            ' For "a,b,c" with "," and occurs 2, k goes 2, then 2 + 2 - 1 + 1 = 4.
            k += y - 1 + Len(finds)
          End If

          If occurs = i Then
            Exit While
          End If

          ' Drops everything through the current match so the next InStr finds the following
          ' occurrence.
          str = Right(str, Len(str) - (y - 1) - Len(finds))
        End While

        If i > 0 Then
          If occurs > i Then
            k = strLen
          End If
        End If
      Else
        Return 0
      End If
    Catch ex As Exception
      Cleanup()
    End Try
    Return k
  End Function

  ''' <summary>
  ''' Returns a path in the same folder and with the same extension that names no existing file. It
  ''' truncates over-long names and then repeatedly bumps a trailing number or appends a suffix. It
  ''' returns "" when the folder and extension leave too little room.
  ''' </summary>
  Public Function NormalizeText(ByVal str As String, Optional ByVal type As Boolean = False) As String
    Dim result As String = ""
    Try
      Dim lStr As String = Path.GetDirectoryName(str)
      If Right(lStr, 1) <> StringResources.LiteralTable.GetString(12898) Then
        lStr = lStr & StringResources.LiteralTable.GetString(12898)
      End If
      Dim temp As String = Path.GetFileNameWithoutExtension(str)
      Dim extStr As String = Path.GetExtension(str)
      Dim k As Integer = 255 - Len(lStr) - Len(extStr)
      If k - 4 > 0 Then
        If Len(str) > 255 Then
          ' The base name is cut to k - 4 characters, so the rebuilt path is 255 - 4 = 251
          ' characters long.
          temp = Mid(temp, 1, k - 4)
          str = lStr & temp & extStr
        End If
        Dim nameStr As String = ""
        Dim numStr As String = ""
        Dim newNum As String = ""
        Dim numPos As Integer = 0
        Dim isNum As Boolean
        Dim sepPos As Integer
        Dim charPos As Integer
        While File.Exists(str)
          nameStr = Path.GetFileNameWithoutExtension(str)
          If IsNumeric(Right(nameStr, 1)) Then
            isNum = True
            If type Then
              ' With type set, a trailing number only counts if it follows the last separator
              ' resource and everything after that separator is numeric.
              sepPos = InStrRev(nameStr, CStr(GetStringResource(23030)))
              If sepPos = 0 Then
                isNum = False
              End If
              If sepPos > 0 Then
                If sepPos < Len(nameStr) Then
                  numStr = Right(nameStr, Len(nameStr) - sepPos)
                  If Not IsNumeric(numStr) Then
                    isNum = False
                  End If
                End If
              End If
            End If
            If isNum Then
              numPos = 0
              charPos = Len(nameStr)
              ' Walks left over the trailing digit run; numPos stays 0 when the whole name is
              ' digits, so headStr is empty.
              While charPos >= 1
                If IsNumeric(Mid(nameStr, charPos, 1)) Then
                  charPos -= 1
                Else
                  numPos = charPos
                  Exit While
                End If
              End While
              Dim headStr As String = Left(nameStr, numPos)
              numStr = Right(nameStr, Len(nameStr) - numPos)
              newNum = Format(Val(numStr) + 1)
              ' Keeps the digit width: "file007" yields numStr "007" and newNum "8", so two copies
              ' of the pad resource are put before the 8.
              If Len(numStr) > Len(newNum) Then
                newNum = StrDup(Len(numStr) - Len(newNum), CStr(GetStringResource(27436))) & newNum
              End If
              temp = headStr & newNum
            Else
              ' A non-numeric candidate gets the suffix appended to temp, which accumulates across
              ' loop passes.
              temp = temp & CStr(GetStringResource(27428))
            End If
          Else
            temp = temp & StringResources.LiteralTable.GetString(27428)
          End If
          str = lStr & temp & extStr
        End While
        result = str
      Else
        Return ""
      End If
    Catch ex As Exception
      ExcelHost.AddinGlobals.ReportError()
    End Try
    Return result
  End Function

  ''' <summary>
  ''' Empty segments between or before delimiters are kept, and a trailing empty segment is not:
  ''' "a,,b," split on "," gives "a", "", "b". An empty delimiter yields an empty array.
  ''' </summary>
  Public Function SplitText(ByVal str1 As String, ByVal str2 As String) As String()
    Dim rr As New List(Of String)
    Dim str As String = str2
    Dim pos As Integer = 0
    Try
      If str <> "" Then
        While str1.Contains(str)
          pos = InStr(str1, str)
          rr.Add(Left(str1, pos - 1))
          str1 = Right(str1, Len(str1) - (pos - 1) - Len(str))
        End While
        If str1 <> "" Then
          rr.Add(str1)
        End If
      End If
    Catch ex As Exception
      ExcelHost.AddinGlobals.ReportError()
    End Try

    Return rr.ToArray
  End Function

  ''' <summary>
  ''' Sends a browser-style User-Agent and reads the whole response through a StreamReader. On
  ''' failure it returns "" or whatever had been read.
  ''' </summary>
  Public Function DownloadText(ByVal url As String) As String

    Dim rText As String = ""

    Try
      Using wClient As New WebClient()
      wClient.Headers("User-Agent") = "Mozilla/5.0 (Windows NT 6.1; Win64; x64) AppleWebKit/537.36 (KHTML, like Gecko) Chrome/56.0.2924.67 Safari/537.36"
      Dim sStream = wClient.OpenRead(url)
      Using sReader As New StreamReader(sStream)
        rText = sReader.ReadToEnd()
      End Using
      sStream = Nothing
      wClient.Dispose()
      End Using

    Catch ex As System.Exception

      ExcelHost.AddinGlobals.ReportError()

    End Try

    Return rText

  End Function
  ''' <summary>
  ''' Builds an n-by-1 array, the shape Excel's Range.Value uses for a single column. An empty input
  ''' gives zero rows, and Nothing gives Nothing.
  ''' </summary>
  Public Function ToObjectMatrix(ByRef values As Object()) As Object(,)
    Dim oDataArr As Object(,) = Nothing
    Dim i As Integer
    Try
      If Not values Is Nothing Then
        oDataArr = New Object(values.Count - 1, 0) {}
        i = values.Count - 1
        For vIndex As Integer = 0 To i
          oDataArr(vIndex, 0) = values(vIndex)
        Next
      End If

    Catch ex As Exception
      ExcelHost.AddinGlobals.ReportError()
    End Try
    Return oDataArr

  End Function

End Module
End Namespace
