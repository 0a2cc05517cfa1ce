' Re-encodes an image file in place with the FreeImage native library, so that its bytes match the
' format its extension implies. RepairImage rejects empty files and maps the lowercased extension
' to a target format. It then copies the original to a backup name and picks the 32- or 64-bit
' bindings from the process pointer size, after checking that the matching DLL exists under a
' configured folder. The chosen SouPicThumb variant detects the real format from the content,
' loads the image, saves it back over the same path in the target format and unloads it. Results
' are strings: empty on success, otherwise a resource message or exception text.
Imports System.IO
Imports System.Runtime.InteropServices

Namespace EXCEL必备工具箱
    Partial Public Class RIclass
        <DllImport("FreeImageX86.dll", EntryPoint:="_FreeImage_GetFileType@8", SetLastError:=True)>
        Private Shared Function FreeImage_GetFileTypeX86(ByVal fileName As String, ByVal size As Integer) As ImageFormat2
        End Function

        <DllImport("FreeImageX86.dll", EntryPoint:="_FreeImage_Load@12", SetLastError:=True)>
        Private Shared Function FreeImage_LoadX86(ByVal format As ImageFormat2, ByVal fileName As String, ByVal flags As Integer) As BitmapHandle
        End Function

        <DllImport("FreeImageX86.dll", EntryPoint:="_FreeImage_Unload@4", SetLastError:=True)>
        Private Shared Function FreeImage_UnloadX86(ByVal dib As BitmapHandle) As Integer
        End Function

        <DllImport("FreeImageX86.dll", EntryPoint:="_FreeImage_Save@16", SetLastError:=True)>
        Private Shared Function FreeImage_SaveX86(ByVal format As ImageFormat2, ByVal dib As BitmapHandle, ByVal fileName As String, ByVal flags As Integer) As Boolean
        End Function

        ''' <summary>
        ''' The x64 exports use plain names because x64 has a single calling convention without name
        ''' decoration.
        ''' </summary>
        <DllImport("FreeImageX64.dll", EntryPoint:="FreeImage_GetFileType", SetLastError:=True)>
        Private Shared Function FreeImage_GetFileTypeX64(ByVal fileName As String, ByVal size As Integer) As ImageFormat2
        End Function

        <DllImport("FreeImageX64.dll", EntryPoint:="FreeImage_Load", SetLastError:=True)>
        Private Shared Function FreeImage_LoadX64(ByVal format As ImageFormat2, ByVal fileName As String, ByVal flags As Integer) As BitmapHandle
        End Function

        <DllImport("FreeImageX64.dll", EntryPoint:="FreeImage_Unload", SetLastError:=True)>
        Private Shared Function FreeImage_UnloadX64(ByVal dib As BitmapHandle) As Integer
        End Function

        <DllImport("FreeImageX64.dll", EntryPoint:="FreeImage_Save", SetLastError:=True)>
        Private Shared Function FreeImage_SaveX64(ByVal format As ImageFormat2, ByVal dib As BitmapHandle, ByVal fileName As String, ByVal flags As Integer) As Boolean
        End Function

        ''' <summary>
        ''' Returns an empty string on success and a resource message for unrecognised content. The
        ''' IOExceptions thrown below for a zero handle or a failed save land in the catch and come
        ''' back as exception text.
        ''' </summary>
        Private Shared Function SouPicThumb(ByVal FMTFN As String, ByVal [TYPE] As ImageFormat2) As String
            Dim ResultD As String
            ResultD = ""
            Try
                ' Passing Nothing for an Integer parameter sends 0, and the format is judged from
                ' the file content, not its extension.
                Dim fif As ImageFormat2 = FreeImage_GetFileTypeX86(FMTFN, Nothing)
                If fif <> ImageFormat2.FIF_UNKNOWN Then
                    Dim MyGDIBack As BitmapHandle = FreeImage_LoadX86(fif, FMTFN, Nothing)
                    If MyGDIBack.IsInvalid Then Throw New IOException(FMTFN)
                    ' Writes over the source path in the requested format rather than the detected
                    ' one. For example, PNG data in a .jpg file is loaded as PNG and saved as
                    ' JPEG.
                    Dim Saved As Boolean = FreeImage_SaveX86([TYPE], MyGDIBack, FMTFN, Nothing)
                    ' Unloading comes before the Saved check, so the native bitmap is freed even
                    ' when saving fails.
                    FreeImage_UnloadX86(MyGDIBack)
                    If Not Saved Then Throw New IOException(FMTFN)
                Else
                    ResultD = ResourceStrings.StringTable.GetString(31226)
                End If
            Catch ex As Exception
                ResultD = ex.ToString
            End Try
            Return ResultD
        End Function

        '保存64位
        Private Shared Function SouPicThumb64(ByVal FMTFN As String, ByVal [TYPE] As ImageFormat2) As String
            Dim ResultD As String
            ResultD = ""
            Try
                Dim fif64 As ImageFormat2 = FreeImage_GetFileTypeX64(FMTFN, Nothing)
                If fif64 <> ImageFormat2.FIF_UNKNOWN Then
                    Dim MyGDIBack64 As BitmapHandle = FreeImage_LoadX64(fif64, FMTFN, Nothing)
                    If MyGDIBack64.IsInvalid Then Throw New IOException(FMTFN)
                    Dim Saved64 As Boolean = FreeImage_SaveX64([TYPE], MyGDIBack64, FMTFN, Nothing)
                    FreeImage_UnloadX64(MyGDIBack64)
                    If Not Saved64 Then Throw New IOException(FMTFN)
                Else
                    ResultD = ResourceStrings.StringTable.GetString(31226)
                End If
            Catch ex As Exception
                ResultD = ex.ToString
            End Try
            Return ResultD
        End Function

        Public Shared Function RepairImage(ByVal FN As String) As String
            Dim RD As String
            Dim Ext As String
            Dim TYPE1 As ImageFormat2
            Dim AppPath As String
            RD = ""
            Try
                ' An empty file returns the string "False". A missing file makes FileInfo.Length
                ' throw, and that ends up as exception text in RD.
                If (New System.IO.FileInfo(FN)).Length = 0 Then
                    Return CStr(False)
                End If

                Ext = LCase(Path.GetExtension(FN))
                If Ext = ResourceStrings.StringTable.GetString(31250) Then
                    Return ResourceStrings.StringTable.GetString(31262)
                End If

                ' An extension matching none of the four entries keeps FIF_UNKNOWN, which skips
                ' both the backup and the native call.
                TYPE1 = ImageFormat2.FIF_UNKNOWN
                If Ext = ResourceStrings.StringTable.GetString(31290) Then
                    TYPE1 = ImageFormat2.FIF_BMP
                ElseIf Ext = ResourceStrings.StringTable.GetString(31302) Then
                    TYPE1 = ImageFormat2.FIF_JPEG
                ElseIf Ext = ResourceStrings.StringTable.GetString(31314) Then
                    TYPE1 = ImageFormat2.FIF_JPEG
                ElseIf Ext = ResourceStrings.StringTable.GetString(31328) Then
                    TYPE1 = ImageFormat2.FIF_PNG
                End If

                If TYPE1 = ImageFormat2.FIF_UNKNOWN Then
                    RD = ResourceStrings.StringTable.GetString(31552)
                Else
                    Try
                        Path.GetExtension(FN)
                        ' The backup's extension is the old extension followed by a resource
                        ' suffix. File.Copy does not overwrite, so an existing backup makes it
                        ' throw; the empty catch keeps the earlier backup and lets the repair
                        ' continue.
                        File.Copy(FN, Path.ChangeExtension(FN, Path.GetExtension(FN) & ResourceStrings.StringTable.GetString(31340)))
                    Catch ex As Exception
                    End Try

                    ' The configured folder is only used to check that the DLL file exists before
                    ' calling into it.
                    AppPath = ExcelExport.AddinGlobals.ReadSetting(ResourceStrings.StringTable.GetString(31352))

                    ' IntPtr.Size is 8 in a 64-bit process and 4 in a 32-bit one, so exactly one
                    ' of these blocks runs. A missing DLL yields a resource message instead of a
                    ' native call.
                    If IntPtr.Size = 8 Then
                        If File.Exists(AppPath & ResourceStrings.StringTable.GetString(31364)) Then
                            RD = SouPicThumb64(FN, TYPE1)
                        Else
                            RD = ResourceStrings.StringTable.GetString(31402)
                        End If
                    End If

                    If IntPtr.Size = 4 Then
                        If File.Exists(AppPath & ResourceStrings.StringTable.GetString(31458)) Then
                            RD = SouPicThumb(FN, TYPE1)
                        Else
                            RD = ResourceStrings.StringTable.GetString(31496)
                        End If
                    End If
                End If
            Catch ex As Exception
                RD = ex.ToString
            End Try
            Return RD
        End Function

        ''' <summary>
        ''' Wraps the native bitmap pointer as its only field, so it marshals as a pointer-sized
        ''' return value. A default instance holds a zero pointer and reports IsInvalid.
        ''' </summary>
        Private Structure BitmapHandle
            Private Ptr As IntPtr
            Public Shared Null As BitmapHandle

            Public ReadOnly Property IsInvalid As Boolean
                Get
                    Return Ptr = IntPtr.Zero
                End Get
            End Property

            Public Sub Reset()
                Ptr = IntPtr.Zero
            End Sub

            Public Overrides Function ToString() As String
                Return Ptr.ToString()
            End Function

            Public Overrides Function GetHashCode() As Integer
                Return Ptr.GetHashCode()
            End Function

            ''' <summary>
            ''' Returns 1 for Nothing, throws ArgumentException for any object that is not a
            ''' BitmapHandle, and otherwise defers to EqualsHandle.
            ''' </summary>
            Public Function EqualsObject(ByVal obj As Object) As Integer
                If obj Is Nothing Then
                    Return 1
                End If
                If Not TypeOf obj Is BitmapHandle Then
                    Throw New ArgumentException(ResourceStrings.StringTable.GetString(711862))
                End If
                Return EqualsHandle(CType(obj, BitmapHandle))
            End Function

            Public Function EqualsHandle(ByVal other As BitmapHandle) As Integer
                ' Orders handles by their pointer values widened to Int64. It returns a negative,
                ' zero or positive number in the manner of CompareTo, not a Boolean.
                Return Ptr.ToInt64().CompareTo(other.Ptr.ToInt64())
            End Function
        End Structure
    End Class
End Namespace
