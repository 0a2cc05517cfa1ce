' Builds an XML tree from a worksheet range of level/name rows, then writes the distinct
' parent–child pairs back to a cell the user picks. The values in _dataRange are copied once and
' the range is then cleared. Each row becomes an element attached under the most recent element
' one level above it, so rows must appear in depth-first order. The tree is then flattened into an
' object array and written out with a header row and formatting.
Imports System.Xml
Imports Microsoft.Office.Interop.Excel
Imports ExcelExport
Imports ResourceStrings
Imports SheetExport

Namespace EXCEL必备工具箱
    Partial Public Class BomConverterForm
        Inherits System.Windows.Forms.Form

        ''' <summary>
        ''' Source range set before GenerateBomSheet runs; it is released right after its values are
        ''' copied.
        ''' </summary>
        Private _dataRange As Microsoft.Office.Interop.Excel.Range

        Private Sub GenerateBomSheet(rootName As String)
            Dim xmlRoot As XmlElement, node As XmlElement
            Try
                Dim xml As New XmlDocument()
                Dim sheetData As Object(,) = _dataRange.Value

                Dim n As Boolean
                ' Exactly two columns means level and name only; any other width also reads
                ' columns 3 and 4 as extra attributes.
                n = IIf(_dataRange.Columns.Count = 2, True, False)
                _dataRange = Nothing

                Dim nodeName As String = ""
                Dim xpath As String = ""
                Dim level As Integer = 0

                xmlRoot = xml.CreateElement(rootName)
                ' The root carries level 0, so rows at level 1 find it as their parent.
                xmlRoot.SetAttribute(StringTable.GetString(21254), "0")
                xmlRoot.SetAttribute(StringTable.GetString(21278), "1")
                xmlRoot.SetAttribute(StringTable.GetString(21288), "1")
                xml.AppendChild(xmlRoot)
                xmlRoot = Nothing

                ' Starts at 2 to skip the first row as headers; indexes into the Value array are
                ' 1-based.
                For rowNumber = 2 To UBound(sheetData, 1)
                    nodeName = CStr(Validation.ExcelHelper.ReadCellValue(sheetData(rowNumber, 2), False, False))
                    level = CInt(Validation.ExcelHelper.ReadCellValue(sheetData(rowNumber, 1), False, False))

                    node = xml.CreateElement(nodeName)
                    node.SetAttribute(StringTable.GetString(21254), CStr(level))
                    If Not n Then
                        node.SetAttribute(StringTable.GetString(21278), CStr(Validation.ExcelHelper.ReadCellValue(sheetData(rowNumber, 3), False, False)))
                        node.SetAttribute(StringTable.GetString(21288), CStr(Validation.ExcelHelper.ReadCellValue(sheetData(rowNumber, 4), False, False)))
                    End If

                    ' Looks up the parent using level minus one and takes the last match, the most
                    ' recent ancestor row. For example, a level-3 row that follows rows at levels
                    ' 1 and 2 attaches to that level-2 element.
                    xpath = StringTable.GetString(21460) & (level - 1) & StringTable.GetString(21486)
                    Dim parentNodes As XmlNodeList = xml.SelectNodes(xpath)
                    CType(parentNodes.Item(parentNodes.Count - 1), XmlElement).AppendChild(node)
                    node = Nothing
                Next

                Dim ColName As XmlNodeList = xml.SelectNodes(StringTable.GetString(21332))

                ' Column upper bound 1 or 2 gives two or three output columns, matching the input
                ' layout.
                Dim a(ColName.Count - 1, CInt(IIf(n, 1, 2))) As Object
                Dim rowIndex As Integer = 0
                Dim key As String = ""
                Dim keys As New List(Of String)

                For Each parentNode As XmlNode In ColName
                    If parentNode.ChildNodes.Count > 0 Then
                        For Each childNode As XmlNode In parentNode.ChildNodes
                            ' The key joins parent and child names, plus the child's second
                            ' attribute (the column 3 value) in the wide layout, so each repeated
                            ' pair is written only once.
                            key = parentNode.Name & StringTable.GetString(21492) & childNode.Name & StringTable.GetString(21504)
                            If Not n Then
                                key &= childNode.Attributes(1).Value
                            End If

                            If Not keys.Contains(key) Then
                                a(rowIndex, 0) = Validation.ExcelHelper.ReadCellValue(parentNode.Name, True, False)
                                a(rowIndex, 1) = Validation.ExcelHelper.ReadCellValue(childNode.Name, True, False)
                                If Not n Then
                                    a(rowIndex, 2) = childNode.Attributes(1).Value
                                End If
                                keys.Add(key)
                                rowIndex += 1
                            End If
                        Next
                    End If
                Next

                Dim startCell As Range = Nothing
                ' A Nothing result means no target cell was chosen, so nothing is written.
                AddinGlobals.选定区域(Me, Nothing, startCell, StringTable.GetString(20956), 1, False)
                If startCell Is Nothing Then
                    Exit Sub
                End If

                AddinGlobals.ExcelApp.ScreenUpdating = False
                ExcelSheetExporter.PrepareTargetRange(startCell, 0)

                startCell.Value = StringTable.GetString(21516)
                startCell.Offset(0, 1).Value = StringTable.GetString(21526)
                If Not n Then
                    startCell.Offset(0, 2).Value = StringTable.GetString(21360)
                End If

                ' Only rowIndex rows are written, so any unfilled array rows are left out.
                startCell.Offset(1, 0).Resize(rowIndex, IIf(n, 2, 3)).Value = a
                ' The resize adds one row for the header so the formatting below covers both
                ' header and data.
                startCell = startCell.Resize(rowIndex + 1, IIf(n, 2, 3))

                startCell.EntireRow.RowHeight = 22
                startCell.Font.Name = Validation.ExcelHelper.FindInstalledFont()
                startCell.HorizontalAlignment = Microsoft.Office.Core.XlConstants.xlCenter
                startCell.Borders.LineStyle = XlLineStyle.xlContinuous
                AddinGlobals.ExcelApp.ScreenUpdating = True

                ExcelSheetExporter.RecordUsage(StringTable.GetString(21536))
                If Not AddinGlobals.IsInitialized Then
                    Me.Close()
                End If
                MsgBox(StringTable.GetString(21560), MsgBoxStyle.Information, StringTable.GetString(380))
            Catch ex As Exception
                ' Any failure restores Excel's state through AddinGlobals and shows no message.
                AddinGlobals.RestoreExcelState()
            End Try
        End Sub

    End Class
End Namespace
