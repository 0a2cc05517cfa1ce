Imports System.Management

Namespace App.Utilities
Partial Friend Module AddInState

	Private Sub ClickCommandBarControl()
		If IsAddinActive Then Exit Sub
		ExcelApp.SendKeys(GetStringResource(664830))
		ExecuteCommand(ExcelApp.CommandBars.FindControl(, 3627))
	End Sub

	Private Sub LogMessage(ByVal valueName As String, ByVal value As Integer)
		My.Computer.Registry.SetValue(TextResources.StringTable.GetString(210296) & ExcelVersion & CStr(GetStringResource(465798)), valueName, value)
	End Sub

	Public Function GetManagementInfo() As String
		Try
			Dim baseboardSearcher As New ManagementObjectSearcher(CStr(GetStringResource(665178)))

			Dim serialNumber As String = ""

			For Each baseboard As ManagementObject In baseboardSearcher.Get()
				serialNumber = serialNumber & CStr(GetStringResource(10182)) & Trim(baseboard(TextResources.StringTable.GetString(665318)).ToString())
			Next

			Return Replace(Trim(serialNumber), CStr(GetStringResource(10490)), "")
		Catch ex As Exception
			Return ""
		End Try
	End Function

	Private Function GetWmiPropertyList() As String

		Try
			Dim objdiskDrive As ManagementObjectSearcher = New ManagementObjectSearcher(TextResources.StringTable.GetString(665342))
			Dim strHDid As String = ""
			For Each obj As ManagementObject In objdiskDrive.Get()
				strHDid = Trim(obj(CStr(GetStringResource(665404))).ToString())
			Next
			Return strHDid
		Catch ex As Exception
			Return ""
		End Try

	End Function

	Public Sub DownloadUpdate()

		Try
			Dim origin As String
			Dim response As System.Net.HttpWebResponse
			Dim needDown As Boolean
			Dim desPath As String
			Dim path As System.IO.FileInfo
			Dim down As EXCEL必备工具箱.Download

			If NetworkTools.Connection.IsAvailable() Then
				Threading.Thread.Sleep(100)

				origin = CStr(GetStringResource(585602))
				Dim request As System.Net.HttpWebRequest = CType(System.Net.WebRequest.Create(origin), System.Net.HttpWebRequest)
				request.Method = CStr(GetStringResource(666308))
				request.Timeout = 5000
				response = CType(request.GetResponse(), System.Net.HttpWebResponse)

				needDown = True
				desPath = My.Computer.FileSystem.SpecialDirectories.Temp & TextResources.StringTable.GetString(237036)
				path = Nothing

				If My.Computer.FileSystem.FileExists(desPath) Then
					path = My.Computer.FileSystem.GetFileInfo(desPath)
					If response.ContentLength = path.Length Then
						If response.LastModified = path.LastWriteTime Then
							needDown = False
						End If
					End If
				End If

				If needDown Then
					If path IsNot Nothing Then
						My.Computer.FileSystem.DeleteFile(desPath)
					End If

					down = New EXCEL必备工具箱.Download()
					down.Url = origin
					down.LastModified = response.LastModified
					Try
						down.Show()
					Catch ex As Exception
						Call ShowDownloadError()
					End Try
				Else
					Process.Start(desPath)
				End If
				response.Close()
			Else
				MsgBox(TextResources.StringTable.GetString(666320), MsgBoxStyle.Information, GetStringResource(4056))
			End If

		Catch ex As Exception
			If Err.Number <> 5 Then
				Call ShowDownloadError()
			End If
		End Try
	End Sub

	Public Function GetDownloadPercent() As Integer
		Try
			Dim a As Integer = GetLoadProgress(False)
			If a <= 96 Then
				a = 100
			Else
				a = CInt(a / 96 * 100)
			End If
			Return a
		Catch ex As Exception
			Call ReportError()
		End Try
		Return 100
	End Function

End Module

End Namespace
